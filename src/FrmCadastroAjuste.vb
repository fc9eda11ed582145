Imports Modulos

''' <summary>
''' One register for two tables of the same shape (id, descricao): the adjustments (ajuste) and the
''' adjustment types (ajuste_tipo). The table and its search settings are chosen when it is created.
''' </summary>
Public Class FrmCadastroAjuste

    ''' <summary>
    ''' The default is the ajuste register. The constructor switches the table and all three search
    ''' arrays together, so the table searched and the columns shown always belong to the same
    ''' register.
    ''' </summary>
    Private tabela As String = "ajuste"
    Private pesqP6(,) As String = ajustePesqP6
    Private pesqP7() As String = ajustePesqP7
    Private pesqP8() As String = ajustePesqP8

    ''' <summary>
    ''' Passing True opens the adjustment-type register instead; the default False gives the
    ''' adjustment register.
    ''' </summary>
    Public Sub New(Optional ByVal tipoAjuste As Boolean = False)
        ' Chamada necessária para o Windows Form Designer.
        InitializeComponent()

        If tipoAjuste Then
            tabela = "ajuste_tipo"
            pesqP6 = ajusteTipoPesqP6
            pesqP7 = ajusteTipoPesqP7
            pesqP8 = ajusteTipoPesqP8
            Me.Text = "Cadastro Tipos de Ajuste"
        End If
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
        ' Clearing the whole form also empties txtCodigoPrincipal, so the next save inserts. The
        ' id box is re-enabled so a new id can be typed.
        Call classPrincipal.LimparForm(Me)
        txtCodigo.Enabled = True
    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Call Salvar()
    End Sub

    Private Sub btExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExcluir.Click
        Call Excluir()
    End Sub

    Private Sub btPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        Call Pesquisar()
    End Sub

    Private Sub Salvar()
        ' The id is typed by the user, not generated, so both the id and the description are
        ' required.
        If txtCodigo.Text.Length = 0 OrElse txtDescricao.Text.Length = 0 Then
            MsgBox("Código e descrição são obrigatórios.", MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        Dim sql As String
        ' A filled txtCodigoPrincipal means a loaded record, so only the description is updated.
        ' The id cannot change because Localizar and Salvar lock the id box.
        If txtCodigoPrincipal.Text.Length > 0 Then
            sql = "update " & tabela & " set descricao=@p1 where id=@p0"
        Else
            Dim rs As New ADODB.Recordset
            ' Before inserting, this checks that the typed id is free. For example, typing 5 when
            ' id 5 exists stops with a message and focuses the box.
            If classMySQL.Consultar("select id from " & tabela & " where id=@p0", rs, True, True, {Val(txtCodigo.Text)}) AndAlso rs.RecordCount > 0 Then
                MsgBox("Código já existe na base de dados.", MsgBoxStyle.Critical, "Fiscal.Net")
                txtCodigo.Focus()
                Exit Sub
            End If
            sql = "insert into " & tabela & " set id=@p0, descricao=@p1"
        End If

        ' Val turns the id text into a number for @p0, and @p1 is the description in both the
        ' update and the insert.
        If classMySQL.Executar(sql, True, True, 0, {Val(txtCodigo.Text), txtDescricao.Text}) = False Then
            MsgBox("Problemas ao salvar o registro.", MsgBoxStyle.Exclamation, "Processo cancelado")
            Exit Sub
        End If

        MsgBox("Registro salvo com sucesso.", MsgBoxStyle.Information, "Confirmação")
        ' After a save the form treats the record as loaded: later saves update it, and the id box
        ' stays locked.
        txtCodigoPrincipal.Text = txtCodigo.Text
        txtCodigo.Enabled = False
    End Sub

    Private Sub Excluir()
        If txtCodigoPrincipal.Text.Length = 0 Then
            MsgBox("É necessário informar um registro antes de excluir.", MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        If MsgBox("Deseja realmente excluir esse registro?", vbQuestion + vbYesNo, "Excluir Registro") = vbNo Then
            Exit Sub
        End If

        classMySQL.Executar("delete from " & tabela & " where id=@p0", True, True, 0, {Val(txtCodigoPrincipal.Text)})
        ' Clearing afterwards returns the form to insert mode with the id box enabled.
        Call classPrincipal.LimparForm(Me)
        txtCodigo.Enabled = True
        MsgBox("Registro excluído com sucesso.", MsgBoxStyle.Information, "Confirmação")
    End Sub

    Private Sub Pesquisar()
        With New Apoio.UI.frmPesquisaSimples
            .p1FormOrigem = Me
            .p2MetodoOrigem = "Localizar"
            .p3Tabela = tabela
            .p5OrdemListagem = "`id`"
            .p6Colunas = pesqP6
            .p7ColunasLista = pesqP7
            .p8ColunasFiltro = pesqP8
            .Show(Me)
        End With
    End Sub

    Private Sub txtCodigo_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.Enter AndAlso txtCodigo.Text.Length > 0 Then
            ' The text is converted implicitly to the Double parameter of Localizar.
            Call Localizar(txtCodigo.Text)
        ElseIf e.KeyCode = Keys.F3 Then
            Call Pesquisar()
        End If
    End Sub

    Private Sub txtCodigo_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        Call classPrincipal.SomenteInteger(e.KeyChar, txtCodigo, False)
    End Sub

    ''' <summary>The search dialog calls this method by its name.</summary>
    Public Sub Localizar(ByVal id As Double)
        Dim rs As New ADODB.Recordset
        Call classPrincipal.LimparForm(Me)
        txtCodigo.Enabled = True
        ' The form is cleared and the id box enabled first, so an id that is not found leaves an
        ' empty form ready for a new record.
        If classMySQL.Consultar("select * from " & tabela & " where id=@p0", rs, True, True, {id}) AndAlso rs.RecordCount > 0 Then
            txtCodigo.Text = rs.Fields("id").Value
            ' Copying the id into txtCodigoPrincipal marks the record as loaded, which Salvar and
            ' Excluir rely on.
            txtCodigoPrincipal.Text = txtCodigo.Text
            txtDescricao.Text = rs.Fields("descricao").Value & ""
            txtCodigo.Enabled = False
        End If
    End Sub

End Class
