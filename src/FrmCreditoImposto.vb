' A Windows Forms screen that records monthly tax credits in the MySQL table credito_imposto
' through ADODB recordsets. On load it creates the table if it is missing, then fills the grid
' with every record, newest first. The user picks a tax through a search form that calls back
' localizarImposto, or types an id and presses Enter. salvar validates the inputs, inserts a row,
' then reloads the grid and clears the fields. excluir deletes the row selected in the grid, using
' the id in its first column, then also reloads and clears.
Imports Modulos
Imports System
Imports ADODB
Imports System.Data

Public Class FrmCreditoImposto

#Region " Menu Principal "
    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub


    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click
        salvar()
    End Sub

    Private Sub btExcluir_Click(sender As Object, e As EventArgs) Handles btExcluir.Click
        excluir()
    End Sub

    Private Sub btnPesqFornecedor_Click(sender As Object, e As EventArgs) Handles btnPesqFornecedor.Click
        PesquisarImposto()
    End Sub

    Private Sub txtValor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValor.KeyPress
        classPrincipal.SomenteDouble(e.KeyChar, txtValor, False)
    End Sub

#End Region

#Region "Pesquisar Imposto"

    Private Sub PesquisarImposto()
        Dim fi As New Apoio.UI.frmPesquisaSimples
        fi.p1FormOrigem = Me
        ' The search form receives this method's name as a string, not as a delegate, so renaming
        ' localizarImposto or changing its signature is not caught by the compiler.
        fi.p2MetodoOrigem = "localizarImposto"
        fi.p3Tabela = "impostos"
        fi.p5OrdemListagem = "`id`"
        fi.p6Colunas = modVariavelPesq.impostosPesqP6
        fi.p7ColunasLista = modVariavelPesq.impostosPesqP7
        fi.p8ColunasFiltro = modVariavelPesq.impostosPesqP8
        fi.Show(Me)
    End Sub

    ''' <summary>
    ''' Reached both from the search form and from Enter in the id box. It is the only place that
    ''' fills txtImposto, and VerificarCampos requires that field before a save.
    ''' </summary>
    Sub localizarImposto(ByVal id As Integer)
        Dim sSQL As String = "select * from impostos where id = " & id
        Dim rst As New Recordset
        ' The fields are overwritten when the id exists, and an unknown id clears the previous
        ' tax description.
        If classMySQL.Consultar(sSQL, rst, True, True) Then
            If rst.RecordCount > 0 Then
                txtIdImposto.Text = rst.Fields("id").Value
                txtImposto.Text = rst.Fields("descricao").Value
            Else
                txtImposto.Text = ""
            End If
            rst.Close()
        End If
    End Sub

    Private Sub txtIdImposto_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtIdImposto.KeyDown
        If Me.txtIdImposto.Text <> "" And e.KeyCode = Keys.Enter Then
            ' The text is converted implicitly to the Integer parameter, and KeyPress limits
            ' typing to integer characters.
            localizarImposto(Me.txtIdImposto.Text)
        End If
    End Sub

    Private Sub txtIdImposto_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtIdImposto.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, txtIdImposto, False)
    End Sub

#End Region

#Region "Metodos para a manipulação dos Imposto"

    Private Sub salvar()

        Dim strPergunta As String = ""
        Dim ComandoSQL As String
        Dim anoMes As Integer
        Dim idImposto As Integer
        Dim valorCredito As Double

        ' VerificarCampos passes back a single message, not a list of errors.
        If VerificarCampos(strPergunta) = False Then
            MsgBox(strPergunta, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        ' The period is typed as MMYYYY and stored as YYYYMM, so numeric order follows time order.
        ' Example: "032024" gives Mid(3,4)="2024" and Mid(1,2)="03", which makes 202403.
        anoMes = CType(Mid(txtMesAno.Text, 3, 4) & Mid(txtMesAno.Text, 1, 2), Integer)
        idImposto = Integer.Parse(txtIdImposto.Text.Trim)
        ' CDbl reads the text with the current culture, which matches the "0,00" default set by
        ' limparCampos.
        valorCredito = CDbl(txtValor.Text.Trim)

        ComandoSQL = "INSERT INTO `credito_imposto` SET "
        ComandoSQL = ComandoSQL & "`ano_mes`=" & anoMes.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
        ' The "R" format with the invariant culture always writes a dot as the decimal separator
        ' in the SQL, whatever the UI culture is.
        ComandoSQL = ComandoSQL & "`valor`=" & valorCredito.ToString("R", System.Globalization.CultureInfo.InvariantCulture) & ","
        ComandoSQL = ComandoSQL & "`id_tipo_credito`=" & idImposto.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
        ' Backslashes and single quotes are doubled so the description stays a single MySQL string
        ' literal.
        ComandoSQL = ComandoSQL & "`tipo_credito`='" & Replace(Replace(txtImposto.Text.Trim, "\", "\\"), "'", "''") & "',"
        ComandoSQL = ComandoSQL & "`cod_usuario`='" & classPrincipal.usuario.id & "',"
        ComandoSQL = ComandoSQL & "`Data_inclusao`= CURRENT_TIMESTAMP "

        ' If the insert fails, the method returns before limparCampos, so the user's inputs stay
        ' on screen.
        If Not classMySQL.Executar(ComandoSQL, True, True, 0) Then Return

        MsgBox("Registro salvo com sucesso.", MsgBoxStyle.Information, "Sucesso ao salvar")

        carregarLista()
        limparCampos()
    End Sub

    ''' <summary>
    ''' Returns False if any check fails. Each failure overwrites mensagem, so only the last failing
    ''' field's text is shown: tax first, then value, then period.
    ''' </summary>
    Private Function VerificarCampos(ByRef mensagem As String) As Boolean
        Dim Tudook As Boolean = True
        Dim idLido As Integer

        If txtMesAno.Text.Length <= 0 Then
            Tudook = False
            mensagem = "O Campo competência é obrigátorio." & vbCrLf
        ElseIf txtMesAno.Text.Length <> 6 OrElse Not IsNumeric(txtMesAno.Text) OrElse CInt(Mid(txtMesAno.Text, 1, 2)) < 1 OrElse CInt(Mid(txtMesAno.Text, 1, 2)) > 12 Then
            Tudook = False
            mensagem = "O Campo competência é inválido." & vbCrLf
        End If

        If txtValor.Text.Length <= 0 Then
            Tudook = False
            mensagem = "O Campo valor é obrigátorio." & vbCrLf
        ElseIf Not IsNumeric(txtValor.Text) Then
            Tudook = False
            mensagem = "O Campo valor é inválido." & vbCrLf
        End If

        If txtIdImposto.Text.Length <= 0 Then
            Tudook = False
            mensagem = "O Campo Descrição do imposto é obrigátorio." & vbCrLf
        ElseIf Not Integer.TryParse(txtIdImposto.Text.Trim, idLido) Then
            Tudook = False
            mensagem = "O Campo Descrição do imposto é inválido." & vbCrLf
        Else
            ' The id alone is not enough. The description must also have been filled, which only
            ' localizarImposto does.
            If txtImposto.Text.Length <= 0 Then
                Tudook = False
                mensagem = "O Campo Descrição do imposto é obrigátorio." & vbCrLf
            End If
        End If

        Return Tudook
    End Function

    Private Sub limparCampos()
        txtMesAno.Text = ""
        txtValor.Text = "0,00"
        txtIdImposto.Text = ""
        txtImposto.Text = ""
    End Sub

    Private Sub excluir()
        Dim varID As String
        ' The id is read from column 0, which carregarLista fills with the record id, for the
        ' grid's current row.
        If dgvBloco1.Rows.Count > 0 Then
            varID = dgvBloco1.Item(0, dgvBloco1.CurrentRow.Index).Value
            Dim ComandoSQL As String
            ComandoSQL = "DELETE FROM `credito_imposto` WHERE `id`=" & varID
            ' OrElse checks for an empty id first, so the DELETE runs only when an id was read.
            If String.IsNullOrEmpty(varID) OrElse Not classMySQL.Executar(ComandoSQL, True, True, 0) Then Exit Sub
            MsgBox("Registro excluído com sucesso.", MsgBoxStyle.Information, "Confirmação")
            carregarLista()
            limparCampos()
        Else
            MsgBox("Não existe itens para exclusão !", MsgBoxStyle.Information, "Atenção")
            Exit Sub
        End If
    End Sub

    Private Sub carregarLista()
        Dim sSQL As String
        Dim rst As New Recordset
        Dim aBox As New Apoio.UI.frmAguarde
        Dim vData As String

        ' The form stays disabled while the waiting box is shown and is re-enabled after loading.
        Me.Enabled = False
        aBox.Show(Me)

        dgvBloco1.Rows.Clear()

        sSQL = "SELECT * FROM `credito_imposto` ORDER BY `id` desc"
        If classMySQL.Consultar(sSQL, rst, True, True) Then
            While Not rst.EOF
                ' ano_mes is stored as YYYYMM and shown as MM/YYYY. Example: 202403 becomes
                ' "03/2024".
                vData = Mid(rst.Fields("ano_mes").Value(), 5, 2) & "/" & Mid(rst.Fields("ano_mes").Value(), 1, 4)
                ' The column order is id, period, tax id, description, value. excluir depends on
                ' the id being in column 0.
                dgvBloco1.Rows.Add(rst.Fields("id").Value, vData, rst.Fields("id_tipo_credito").Value _
                                , rst.Fields("tipo_credito").Value _
                                , Format(rst.Fields("valor").Value, "Standard"))
                rst.MoveNext()
            End While
            dgvBloco1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            rst.Close()
        End If

        Me.Enabled = True
        aBox.Close()

    End Sub
#End Region

#Region " Load do Form - Dim's Globais do Form"

    ''' <summary>
    ''' The table must exist before carregarLista queries it, so verificarTabela runs first.
    ''' </summary>
    Private Sub FrmCreditoImposto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        verificarTabela()
        carregarLista()
    End Sub

    Private Sub verificarTabela()
        If ExisteTabela("credito_imposto") = False Then
            If CriarTabelaEntrada("credito_imposto") = False Then
                MsgBox("Problema na criação da tabela credito_imposto !", MsgBoxStyle.Information, "Atenção")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks up the table in information_schema, in the given schema or by default in
    ''' classPrincipal.strBancoDados. It returns False when the table is absent, when the query
    ''' fails (blnResultado stays False) or when an exception is raised.
    ''' </summary>
    Function ExisteTabela(varNomeTabela, Optional varNomeBanco = "") As Boolean
        Dim YEsTabela As New Recordset
        Dim blnResultado As Boolean
        Dim ComandoSQL

        Try
            ComandoSQL = "Select * "
            ComandoSQL = ComandoSQL + "From information_schema.tables "
            ComandoSQL = ComandoSQL + "Where 1 = 1 "
            ComandoSQL = ComandoSQL + ("And table_name = '" & varNomeTabela & "'")

            If varNomeBanco <> "" Then
                ComandoSQL = ComandoSQL + ("And TABLE_SCHEMA = '" & varNomeBanco & "' ")
            Else
                ComandoSQL = ComandoSQL + ("And TABLE_SCHEMA = '" + classPrincipal.strBancoDados + "' ")
            End If

            If classMySQL.Consultar(ComandoSQL, YEsTabela, True, True) Then
                If YEsTabela.RecordCount = 0 Then
                    blnResultado = False
                Else
                    blnResultado = True
                End If
            End If
            Return blnResultado
        Catch x As Exception
            ExisteTabela = False
        End Try
    End Function

    ''' <summary>
    ''' Builds the CREATE TABLE statement with the given name. It returns False if Executar reports
    ''' failure or if an exception is raised.
    ''' </summary>
    Function CriarTabelaEntrada(ByVal varNomeTabela) As Boolean
        Try
            Dim instrucao As String
            instrucao = "CREATE TABLE " & varNomeTabela & " "
            instrucao = instrucao + "("
            instrucao = instrucao + "id int(11) NOT NULL AUTO_INCREMENT, "
            instrucao = instrucao + "ano_mes int(6), "
            ' The column keeps two decimals, so the round-trip value written by salvar is rounded
            ' when stored. MySQL column names are case-insensitive, so Valor matches `valor` in
            ' the insert.
            instrucao = instrucao + "Valor Double(15,2), "
            instrucao = instrucao + "id_tipo_credito int(11), "
            instrucao = instrucao + "tipo_credito Varchar(30), "
            instrucao = instrucao + "cod_usuario int(11), "
            instrucao = instrucao + "Data_inclusao datetime, "
            instrucao = instrucao + "PRIMARY KEY (id)"
            instrucao = instrucao + ")"

            If Not classMySQL.Executar(instrucao, True, True, 0) Then Return False

            Return True
        Catch x As Exception
            Return False
        End Try
    End Function

#End Region

End Class
