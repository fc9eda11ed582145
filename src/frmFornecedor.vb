' Maintains supplier records in the MySQL table fornecedor, and their contacts in
' fornecedor_telefone, through a Windows form. The group, category and two accounting lookups open
' frmPesquisaSimples, which reports the chosen id back by calling a public Localizar… method named
' as a string, so those methods must stay public and keep their names. Localizar loads a record
' into the controls and marks it as existing by filling txtCodigoPrincipal. Salvar reads that same
' box to choose between update and insert, and contact operations need it filled first. Combo
' items carry their id as a two-digit "NN - text" prefix, which both loading and saving parse.
Imports Modulos
Public Class frmFornecedor

    ''' <summary>
    ''' Set False at the start of every Salvar call and True only after the statement runs and the
    ''' form records the new code. btnAdicionarContato reads it right after calling Salvar to learn
    ''' whether it may go on.
    ''' </summary>
    Public salvarFornecedor As Boolean

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The three combos are filled here, before any record can be loaded, because Localizar selects
    ''' entries by searching for their "NN - " prefix and would find nothing in an empty list.
    ''' </summary>
    Private Sub frmFornecedor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CarregaTipoEndereco()
        Call CarregaEstados()
        Call CarregaTipoTelefone()
    End Sub

    ''' <summary>
    ''' Fills cmbTipoEndereco with one "NN - descricao" entry per row of tipo_endereco, in id order;
    ''' id 3 with description Comercial becomes "03 - Comercial". The list is cleared first so
    ''' reloading never duplicates entries, and a failed or empty query leaves it empty.
    ''' </summary>
    Private Sub CarregaTipoEndereco()
        Dim _sql As String
        Dim rs As New ADODB.Recordset

        _sql = "select `id`,`descricao` from `tipo_endereco` order by `id`"

        cmbTipoEndereco.Items.Clear()
        If classMySQL.Consultar(_sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                While Not rs.EOF()
                    cmbTipoEndereco.Items.Add(Format(rs.Fields("id").Value, "00") & " - " & rs.Fields("descricao").Value)
                    rs.MoveNext()
                End While
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as CarregaTipoEndereco, over estado, showing the sigla column after the
    ''' two-digit id.
    ''' </summary>
    Private Sub CarregaEstados()
        Dim _sql As String
        Dim rs As New ADODB.Recordset

        _sql = "select `id`,`sigla` from `estado` order by `id`"

        cmbEstado.Items.Clear()
        If classMySQL.Consultar(_sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                While Not rs.EOF()
                    cmbEstado.Items.Add(Format(rs.Fields("id").Value, "00") & " - " & rs.Fields("sigla").Value)
                    rs.MoveNext()
                End While
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern over tipo_telefone for CmbTipoFone; btnAdicionarContato later splits these
    ''' entries back into id and description.
    ''' </summary>
    Private Sub CarregaTipoTelefone()
        Dim _sql As String
        Dim rs As New ADODB.Recordset

        _sql = "select `id`,`descricao` from `tipo_telefone` order by `id`"

        CmbTipoFone.Items.Clear()
        If classMySQL.Consultar(_sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                While Not rs.EOF()
                    CmbTipoFone.Items.Add(Format(rs.Fields("id").Value, "00") & " - " & rs.Fields("descricao").Value)
                    rs.MoveNext()
                End While
            End If
        End If
    End Sub

    Private Sub btPesqGrupo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqGrupo.Click
        PesquisaSimplesGrupo()
    End Sub

    Private Sub btPesquisaCategoria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisaCategoria.Click
        PesquisaSimplesCategoria()
    End Sub

    ''' <summary>
    ''' Clearing both boxes makes Salvar skip the group columns, since it writes them only when
    ''' txtCodigoGrupo has text; on an update the stored group is then left unchanged.
    ''' </summary>
    Private Sub btLimparGrupo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimparGrupo.Click
        txtCodigoGrupo.Text = ""
        txtGrupo.Text = ""
    End Sub

    ''' <summary>
    ''' As with the group, an empty category code makes Salvar leave id_Categoria and
    ''' descricao_categoria out of the statement.
    ''' </summary>
    Private Sub btLimpaCategoria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimpaCategoria.Click
        txtCodigoCategoria.Text = ""
        txtCategoria.Text = ""
    End Sub

    ''' <summary>
    ''' Opens the non-modal search over categoria, owned by this form, with column lists from
    ''' categoriaPesqP6 to P8. The selected id arrives later through LocalizarCategoria, whose name
    ''' is passed as text.
    ''' </summary>
    Private Sub PesquisaSimplesCategoria()
        Dim fPesquisa As New Apoio.UI.frmPesquisaSimples()
        fPesquisa.p1FormOrigem = Me
        fPesquisa.p2MetodoOrigem = "LocalizarCategoria"
        fPesquisa.p3Tabela = "categoria"
        fPesquisa.p5OrdemListagem = "`id`,`descricao`"
        fPesquisa.p6Colunas = categoriaPesqP6
        fPesquisa.p7ColunasLista = categoriaPesqP7
        fPesquisa.p8ColunasFiltro = categoriaPesqP8
        fPesquisa.Show(Me)
    End Sub

    ''' <summary>
    ''' Fills the category boxes from the chosen id, padding the code to five digits (12 becomes
    ''' "00012"). When the id is not found, both boxes keep whatever they held before. Appending ""
    ''' turns a Null description into an empty string.
    ''' </summary>
    Public Sub LocalizarCategoria(ByVal id As Double)
        Dim _sql As String
        Dim rs As New ADODB.Recordset

        _sql = "select `descricao` from `categoria` where `id`=" & id
        If classMySQL.Consultar(_sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                txtCodigoCategoria.Text = Format(id, "00000")
                txtCategoria.Text = rs.Fields("descricao").Value & ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of PesquisaSimplesCategoria for the grupo table, reporting back through
    ''' LocalizarGrupo.
    ''' </summary>
    Private Sub PesquisaSimplesGrupo()
        Dim fPesquisa As New Apoio.UI.frmPesquisaSimples()
        fPesquisa.p1FormOrigem = Me
        fPesquisa.p2MetodoOrigem = "LocalizarGrupo"
        fPesquisa.p3Tabela = "grupo"
        fPesquisa.p5OrdemListagem = "`id`,`descricao`"
        fPesquisa.p6Colunas = grupoPesqP6
        fPesquisa.p7ColunasLista = grupoPesqP7
        fPesquisa.p8ColunasFiltro = grupoPesqP8
        fPesquisa.Show(Me)
    End Sub

    ''' <summary>
    ''' Same as LocalizarCategoria but for grupo and its two boxes; an unknown id leaves them
    ''' untouched.
    ''' </summary>
    Public Sub LocalizarGrupo(ByVal id As Double)
        Dim _sql As String
        Dim rs As New ADODB.Recordset

        _sql = "select `descricao` from `grupo` where `id`=" & id
        If classMySQL.Consultar(_sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                txtCodigoGrupo.Text = Format(id, "00000")
                txtGrupo.Text = rs.Fields("descricao").Value & ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both account buttons share PesquisarConta and the filter ativo=1. Only the callback name
    ''' differs, and it decides whether the accounting boxes or the advance boxes get filled.
    ''' </summary>
    Private Sub btPesqContabil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqContabil.Click
        PesquisarConta(Me, "LocalizarConta", "ativo=1")
    End Sub

    Private Sub btPesquisaAdiantamento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisaAdiantamento.Click
        PesquisarConta(Me, "LocalizarAdiantamento", "ativo=1")
    End Sub

    ''' <summary>
    ''' Unlike the group and category lookups, this one blanks the three boxes before querying, so
    ''' an id that is not found leaves them empty rather than showing the previous account.
    ''' conta_impressao goes to the first description box and the trimmed descricao to the second;
    ''' Salvar stores them as descricaoContabil1 and descricaoContabil2.
    ''' </summary>
    Public Sub LocalizarConta(ByVal id As Double)
        Dim _sql As String
        Dim rs As New ADODB.Recordset

        _sql = "select conta_impressao,descricao from ctb.plano_contas where id=" & id
        txtCodigoContabil.Text = ""
        txtDescrContabil.Text = ""
        txtDescrContabil2.Text = ""
        If classMySQL.Consultar(_sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                txtCodigoContabil.Text = Format(id, "00000")
                txtDescrContabil.Text = rs.Fields("conta_impressao").Value.ToString
                txtDescrContabil2.Text = Trim(rs.Fields("descricao").Value.ToString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same logic as LocalizarConta, filling the advance boxes that Salvar stores as
    ''' id_adiantamento, descricaoAdiantamento1 and descricaoAdiantamento2.
    ''' </summary>
    Public Sub LocalizarAdiantamento(ByVal id As Double)
        Dim _sql As String
        Dim rs As New ADODB.Recordset

        _sql = "select conta_impressao,descricao from ctb.plano_contas where id=" & id

        txtCodigoAdiantamento.Text = ""
        txtDescrAdiantamanento.Text = ""
        txtDescrAdiantamanento2.Text = ""
        If classMySQL.Consultar(_sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                txtCodigoAdiantamento.Text = Format(id, "00000")
                txtDescrAdiantamanento.Text = rs.Fields("conta_impressao").Value.ToString
                txtDescrAdiantamanento2.Text = Trim(rs.Fields("descricao").Value.ToString)
            End If
        End If
    End Sub

    Private Sub btNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
        classPrincipal.LimparForm(Me)
    End Sub

    Private Sub btSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalvar.Click
        Call Salvar()
    End Sub

    Private Sub btExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExcluir.Click
        Call Excluir()
    End Sub

    Private Sub btPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        Call PesquisaSimples()
    End Sub

    Private Sub btImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImportar.Click
        Call Importar()
    End Sub

    ''' <summary>
    ''' Builds one MySQL "insert ... set" or "update ... set" statement column by column. Optional
    ''' columns are appended only when their control has text, so on an update an emptied field
    ''' leaves the stored value unchanged. ativo and avalia_nfe are written on every save from their
    ''' checkboxes. Each quoted text value except the formatted date passes through TextoSql.
    ''' </summary>
    Private Sub Salvar()
        Dim _sql As String = ""
        Dim msgRetorno As String = ""

        salvarFornecedor = False
        If Not VerificarCampos(msgRetorno) Then
            MsgBox(msgRetorno, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        ' Assumes txtCNPJ holds the 14 bare digits: 11222333000144 becomes 11.222.333/0001-44 by
        ' slicing at positions 1, 3, 6, 9 and 13.
        Dim cnpjFormat As String

        cnpjFormat = Mid(txtCNPJ.Text, 1, 2) & "." & Mid(txtCNPJ.Text, 3, 3) & "." & Mid(txtCNPJ.Text, 6, 3) & _
                     "/" & Mid(txtCNPJ.Text, 9, 4) & "-" & Mid(txtCNPJ.Text, 13, 2)

        ' A filled txtCodigoPrincipal means the record was loaded or already saved, so it is
        ' updated. Otherwise a new row is inserted with the id typed in txtCodigo, where Val and
        ' then CLng turn "00042" into 42.
        If txtCodigoPrincipal.Text.Trim <> "" Then
            _sql = "update fornecedor set "
        Else
            _sql = "insert into fornecedor set "
            _sql = _sql & "id=" & CLng(Val(txtCodigo.Text)) & ","
        End If

        _sql = _sql & "razao_social='" & TextoSql(txtRazaoSocial.Text.Trim) & "',"
        _sql = _sql & "cnpj='" & TextoSql(txtCNPJ.Text) & "',"
        _sql = _sql & "cnpj_formatado='" & TextoSql(cnpjFormat) & "',"
        ' The date is written as yyyy-MM-dd, the literal form MySQL reads for date columns,
        ' whatever the Windows culture.
        _sql = _sql & "data_cadastro='" & Format(txtDataInscricao.Value, "yyyy-MM-dd") & "',"
        If txtFantasia.Text.Length > 0 Then
            _sql = _sql & "fantasia='" & TextoSql(txtFantasia.Text.Trim) & "',"
        End If
        If txtSigla.Text.Length > 0 Then
            _sql = _sql & "sigla='" & TextoSql(txtSigla.Text.Trim) & "',"
        End If

        If txtDescrLogra.Text.Length > 0 Then
            _sql = _sql & "descricao_logradouro='" & TextoSql(txtDescrLogra.Text) & "',"
        End If

        If txtNumero.Text.Length > 0 Then
            _sql = _sql & "numero='" & TextoSql(txtNumero.Text) & "',"
        End If

        If txtComplemento.Text.Length > 0 Then
            _sql = _sql & "complemento='" & TextoSql(txtComplemento.Text) & "',"
        End If

        If txtBairro.Text.Length > 0 Then
            _sql = _sql & "descricao_bairro='" & TextoSql(txtBairro.Text) & "',"
        End If

        If txtCEP.Text.Length > 0 Then
            _sql = _sql & "cep='" & TextoSql(txtCEP.Text) & "',"
        End If

        If txtCidade.Text.Length > 0 Then
            _sql = _sql & "descricao_cidade='" & TextoSql(txtCidade.Text) & "',"
        End If

        ' The selected item "NN - text" is split in two. Left 2 gives the numeric id, written
        ' unquoted, and Mid from position 6 skips "NN - " to give the text. So "25 - SP" writes
        ' id_estado=25 and descricao_Estado='SP'.
        If cmbEstado.Text.Length > 0 Then
            _sql = _sql & "id_estado=" & Strings.Left(cmbEstado.SelectedItem, 2) & ","
            _sql = _sql & "descricao_Estado='" & TextoSql(Mid(cmbEstado.SelectedItem, 6)) & "',"
        End If

        If cmbTipoEndereco.Text.Length > 0 Then
            _sql = _sql & "tipo_endereco=" & Strings.Left(cmbTipoEndereco.SelectedItem, 2) & ","
            _sql = _sql & "descricao_TipoEndereco='" & TextoSql(Mid(cmbTipoEndereco.SelectedItem, 6)) & "',"
        End If
        If txtSite.Text.Length > 0 Then
            _sql = _sql & "site='" & TextoSql(txtSite.Text) & "',"
        End If
        If txtTipoICMS.Text.Length > 0 Then
            _sql = _sql & "tipo_icms='" & TextoSql(txtTipoICMS.Text) & "',"
        End If

        If chkAtivo.Checked Then
            _sql = _sql & "ativo=1,"
        Else
            _sql = _sql & "ativo=0,"
        End If
        If txtInscrEstadual.Text.Length > 0 Then
            _sql = _sql & "inscricao_estadual='" & TextoSql(txtInscrEstadual.Text) & "',"
        End If
        If txtInscrMunicipal.Text.Length > 0 Then
            _sql = _sql & "inscricao_municipal='" & TextoSql(txtInscrMunicipal.Text) & "',"
        End If
        If txtIdentEstrangeira.Text.Length > 0 Then
            _sql = _sql & "identificacaoEstrangeira='" & TextoSql(txtIdentEstrangeira.Text) & "',"
        End If
        ' The code box holds digits such as "00012" and is written unquoted, which MySQL reads as
        ' the number 12.
        If txtCodigoGrupo.Text.Length > 0 Then
            _sql = _sql & "id_grupo=" & txtCodigoGrupo.Text & ","
            _sql = _sql & "descricao_grupo='" & TextoSql(txtGrupo.Text) & "',"
        End If

        If txtCodigoCategoria.Text.Length > 0 Then
            _sql = _sql & "id_Categoria=" & txtCodigoCategoria.Text & ","
            _sql = _sql & "descricao_categoria='" & TextoSql(txtCategoria.Text) & "',"
        End If
        If ChkAvaliar.Checked Then
            _sql = _sql & "avalia_nfe=1,"
        Else
            _sql = _sql & "avalia_nfe=0,"
        End If
        If txtOrgao.Text.Length > 0 Then
            _sql = _sql & "tipo_orgao='" & TextoSql(txtOrgao.Text) & "',"
        End If
        If txtPeriodica.Text.Length > 0 Then
            _sql = _sql & "avaliacao_periodica='" & TextoSql(txtPeriodica.Text) & "',"
        End If
        If txtConta.Text.Length > 0 Then
            _sql = _sql & "conta='" & TextoSql(txtConta.Text) & "',"
        End If
        ' Undoes a comma-decimal display such as the Standard format Localizar uses under a
        ' Brazilian culture. "1.234,50" loses the dot to give "1234,50", the comma becomes a point
        ' giving "1234.50", and Val reads 1234.5. The invariant culture then writes it back with a
        ' point, so the SQL is the same on any machine.
        If txtNota.Text.Length > 0 Then
            _sql = _sql & "nota=" & Val(Replace(Replace(txtNota.Text, ".", ""), ",", ".")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
        End If
        If txtObservacao.Text.Length > 0 Then
            _sql = _sql & "observacao='" & TextoSql(txtObservacao.Text) & "',"
        End If
        If txtTipoFornecedor.Text.Length > 0 Then
            _sql = _sql & "tipo_fornecedor='" & TextoSql(txtTipoFornecedor.Text) & "',"
        End If

        If txtCodigoContabil.Text.Length > 0 Then
            _sql = _sql & "id_contaContabil=" & txtCodigoContabil.Text & ","
            _sql = _sql & "descricaoContabil1='" & TextoSql(txtDescrContabil.Text) & "',"
            _sql = _sql & "descricaoContabil2='" & TextoSql(txtDescrContabil2.Text) & "',"
        End If
        If txtCodigoAdiantamento.Text.Length > 0 Then
            _sql = _sql & "id_adiantamento=" & txtCodigoAdiantamento.Text & ","
            _sql = _sql & "descricaoAdiantamento1='" & TextoSql(txtDescrAdiantamanento.Text) & "',"
            _sql = _sql & "descricaoAdiantamento2='" & TextoSql(txtDescrAdiantamanento2.Text) & "',"
        End If

        ' Every appended piece ends in a comma, so the last comma is cut before the where clause
        ' or the end of the statement; without this the statement would not parse.
        If Strings.Right(_sql, 1) = "," Then _sql = Strings.Left(_sql, (Len(_sql) - 1))

        ' The where clause is added only for updates, using the same test as the choice between
        ' update and insert; an insert has none.
        If txtCodigoPrincipal.Text.Length > 0 Then
            _sql = _sql & " where `id`=" & txtCodigoPrincipal.Text
        End If

        ' On failure the method leaves with salvarFornecedor still False, and no message is shown
        ' here.
        If Not classMySQL.Executar(_sql, True, True, 0) Then
            Exit Sub
        End If

        ' After a first insert the code is padded to five digits, "42" becoming "00042", and
        ' copied into txtCodigoPrincipal. The next save then updates this row, and contacts can be
        ' attached.
        If txtCodigoPrincipal.Text.Length <= 0 Then
            txtCodigoPrincipal.Text = txtCodigo.Text.PadLeft(5, "0"c)
            txtCodigo.Text = txtCodigoPrincipal.Text
        End If
        salvarFornecedor = True
        MsgBox("Fornecedor salvo com sucesso.", MsgBoxStyle.Information, "Sucesso ao salvar")
    End Sub

    ''' <summary>
    ''' Prepares text for a single-quoted MySQL literal. Backslashes are doubled first, since MySQL
    ''' reads a backslash as an escape by default, then each quote is doubled, so O'Neil\ becomes
    ''' O''Neil\\.
    ''' </summary>
    Private Function TextoSql(ByVal valor As String) As String
        Return valor.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Collects every missing required field rather than stopping at the first: with both code and
    ''' name empty, it returns False and two lines of text. The caller passes an empty string, which
    ''' the first check replaces and the second appends to.
    ''' </summary>
    Private Function VerificarCampos(ByRef mensagem As String) As Boolean
        Dim resultado As Boolean = True

        'Valida código 
        If txtCodigo.Text = "" Then
            resultado = False
            mensagem = "O Campo código é obrigátorio" & vbCrLf
        End If

        'valida Razão Social 
        If txtRazaoSocial.Text = "" Then
            resultado = False
            mensagem = mensagem & "O Campo Razão Social é obrigátorio" & vbCrLf
        End If

        Return resultado
    End Function

    ''' <summary>
    ''' Enter loads the supplier whose code is typed, converting the text to the Double that
    ''' Localizar expects; F3 opens the supplier search instead.
    ''' </summary>
    Private Sub txtCodigo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtCodigo.Text.Length > 0 Then Localizar(txtCodigo.Text)
        ElseIf e.KeyCode = Keys.F3 Then
            PesquisaSimples()
        End If
    End Sub

    ''' <summary>
    ''' Keystroke filtering for the code box, and for the nota box below, is handed to
    ''' classPrincipal.SomenteInteger.
    ''' </summary>
    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtCodigo.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, txtCodigo, False)
    End Sub

    Private Sub txtNota_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtNota.KeyPress
        classPrincipal.SomenteInteger(e.KeyChar, txtNota, False)
    End Sub

    ''' <summary>
    ''' The supplier row is deleted first and its contacts only if that succeeded, so a failed
    ''' delete leaves both tables as they were. The result of the contact delete is not checked
    ''' before the form is passed to classPrincipal.LimparForm.
    ''' </summary>
    Private Sub Excluir()
        If txtCodigoPrincipal.Text.Length <= 0 Then
            MsgBox("É necessário informar um fornecedor antes de excluir.", MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        If MsgBox("Deseja realmente excluir esse fornecedor?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Excluir Fornecedor") = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim _sql As String
        _sql = "delete from fornecedor where id=" & txtCodigoPrincipal.Text
        If Not classMySQL.Executar(_sql, True, True, 0) Then Exit Sub

        _sql = "delete from fornecedor_telefone where id_fornecedor=" & txtCodigoPrincipal.Text
        classMySQL.Executar(_sql, True, True, 0)

        classPrincipal.LimparForm(Me)

        MsgBox("Forncedor excluído com sucesso.", MsgBoxStyle.Information, "Confirmação")
    End Sub

    ''' <summary>
    ''' Opens the supplier search ordered by id; the picked id comes back through the public
    ''' Localizar.
    ''' </summary>
    Private Sub PesquisaSimples()
        Dim fPesquisa As New Apoio.UI.frmPesquisaSimples()
        fPesquisa.p1FormOrigem = Me
        fPesquisa.p2MetodoOrigem = "Localizar"
        fPesquisa.p3Tabela = "fornecedor"
        fPesquisa.p5OrdemListagem = "`id`"
        fPesquisa.p6Colunas = fornecedorPesqP6
        fPesquisa.p7ColunasLista = fornecedorPesqP7
        fPesquisa.p8ColunasFiltro = fornecedorPesqP8
        fPesquisa.Show(Me)
    End Sub

    ''' <summary>
    ''' Loads one supplier. The form is passed to classPrincipal.LimparForm before querying, and
    ''' fields that are Null in the row are skipped, so their controls keep whatever that call left.
    ''' Both code boxes get the five-digit id, which also switches Salvar into update mode.
    ''' </summary>
    Public Sub Localizar(ByVal id As Double)
        Dim _sql As String
        Dim rs As New ADODB.Recordset

        _sql = "select * from fornecedor where id=" & id

        classPrincipal.LimparForm(Me)

        If classMySQL.Consultar(_sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                txtCodigoPrincipal.Text = Format(id, "00000")
                txtCodigo.Text = Format(id, "00000")
                txtRazaoSocial.Text = rs.Fields("razao_social").Value & ""
                txtSigla.Text = rs.Fields("sigla").Value & ""
                txtCNPJ.Text = rs.Fields("cnpj").Value & ""

                If Not IsDBNull(rs.Fields("fantasia").Value) Then
                    txtFantasia.Text = rs.Fields("fantasia").Value & ""
                End If
                If Not IsDBNull(rs.Fields("tipo_endereco").Value) Then
                    ' Reselects the combo entry by its prefix: tipo_endereco 3 searches for "03 -
                    ' " with FindString. A value absent from the list gives -1, which leaves
                    ' nothing selected.
                    cmbTipoEndereco.SelectedIndex = cmbTipoEndereco.FindString(Format(rs.Fields("tipo_endereco").Value, "00") & " - ")
                End If
                If Not IsDBNull(rs.Fields("descricao_logradouro").Value) Then
                    txtDescrLogra.Text = rs.Fields("descricao_logradouro").Value & ""
                End If
                If Not IsDBNull(rs.Fields("numero").Value) Then
                    txtNumero.Text = rs.Fields("numero").Value & ""
                End If
                If Not IsDBNull(rs.Fields("complemento").Value) Then
                    txtComplemento.Text = rs.Fields("complemento").Value & ""
                End If
                If Not IsDBNull(rs.Fields("descricao_bairro").Value) Then
                    txtBairro.Text = rs.Fields("descricao_bairro").Value & ""
                End If
                If Not IsDBNull(rs.Fields("cep").Value) Then
                    txtCEP.Text = rs.Fields("cep").Value & ""
                End If
                If Not IsDBNull(rs.Fields("descricao_cidade").Value) Then
                    txtCidade.Text = rs.Fields("descricao_cidade").Value & ""
                End If
                If Not IsDBNull(rs.Fields("id_estado").Value) Then
                    cmbEstado.SelectedIndex = cmbEstado.FindString(Format(rs.Fields("id_estado").Value, "00") & " - ")
                End If
                If Not IsDBNull(rs.Fields("Site").Value) Then
                    txtSite.Text = rs.Fields("Site").Value & ""
                End If
                If Not IsDBNull(rs.Fields("tipo_icms").Value) Then
                    txtTipoICMS.Text = rs.Fields("tipo_icms").Value & ""
                End If
                If Not IsDBNull(rs.Fields("ativo").Value) Then
                    ' Sets the box only when the stored value is 1; it is never unchecked here.
                    If rs.Fields("ativo").Value = 1 Then chkAtivo.Checked = True
                End If
                If Not IsDBNull(rs.Fields("inscricao_estadual").Value) Then
                    txtInscrEstadual.Text = rs.Fields("inscricao_estadual").Value & ""
                End If
                If Not IsDBNull(rs.Fields("inscricao_municipal").Value) Then
                    txtInscrMunicipal.Text = rs.Fields("inscricao_municipal").Value & ""
                End If
                If Not IsDBNull(rs.Fields("identificacaoEstrangeira").Value) Then
                    txtIdentEstrangeira.Text = rs.Fields("identificacaoEstrangeira").Value & ""
                End If
                If Not IsDBNull(rs.Fields("id_grupo").Value) Then
                    txtCodigoGrupo.Text = rs.Fields("id_grupo").Value
                    txtGrupo.Text = rs.Fields("descricao_grupo").Value.ToString
                End If
                If Not IsDBNull(rs.Fields("id_Categoria").Value) Then
                    txtCodigoCategoria.Text = rs.Fields("id_Categoria").Value
                    txtCategoria.Text = rs.Fields("descricao_categoria").Value.ToString
                End If
                If Not IsDBNull(rs.Fields("data_cadastro").Value) Then
                    txtDataInscricao.Value = rs.Fields("data_cadastro").Value
                End If
                If Not IsDBNull(rs.Fields("tipo_orgao").Value) Then
                    txtOrgao.Text = rs.Fields("tipo_orgao").Value & ""
                End If
                If Not IsDBNull(rs.Fields("avaliacao_periodica").Value) Then
                    txtPeriodica.Text = rs.Fields("avaliacao_periodica").Value & ""
                End If
                If Not IsDBNull(rs.Fields("conta").Value) Then
                    txtConta.Text = rs.Fields("conta").Value & ""
                End If
                If Not IsDBNull(rs.Fields("nota").Value) Then
                    ' The Standard format shows two decimals with grouping in the current culture;
                    ' Salvar strips that format back to a plain number.
                    txtNota.Text = Format(rs.Fields("nota").Value, "Standard")
                End If
                If Not IsDBNull(rs.Fields("observacao").Value) Then
                    txtObservacao.Text = rs.Fields("observacao").Value & ""
                End If
                If Not IsDBNull(rs.Fields("tipo_fornecedor").Value) Then
                    txtTipoFornecedor.Text = rs.Fields("tipo_fornecedor").Value & ""
                End If

                If Not IsDBNull(rs.Fields("id_contaContabil").Value) Then
                    txtCodigoContabil.Text = rs.Fields("id_contaContabil").Value
                    txtDescrContabil.Text = rs.Fields("descricaoContabil1").Value.ToString
                    txtDescrContabil2.Text = rs.Fields("descricaoContabil2").Value.ToString
                End If
                If Not IsDBNull(rs.Fields("id_adiantamento").Value) Then
                    txtCodigoAdiantamento.Text = rs.Fields("id_adiantamento").Value
                    txtDescrAdiantamanento.Text = rs.Fields("descricaoAdiantamento1").Value.ToString
                    txtDescrAdiantamanento2.Text = rs.Fields("descricaoAdiantamento2").Value.ToString
                End If
            End If
            ' Runs whenever the query succeeds, even when no supplier had that id, so the contact
            ' list is refreshed for the requested id.
            Call LocalizarFornecedor(id)
        End If
    End Sub

    ''' <summary>
    ''' Refills the contact list with one row per fornecedor_telefone entry of the supplier. Each
    ''' row holds the five-digit id, the responsible person, "type id- description", the phone and
    ''' the email, in the same column order btnAdicionarContato uses. btnRemoverContador later reads
    ''' the first column back as the contact id.
    ''' </summary>
    Private Sub LocalizarFornecedor(ByVal id As Integer)
        Dim li As New ListViewItem
        Dim _sql As String
        Dim rs As New ADODB.Recordset

        _sql = "SELECT * "
        _sql = _sql & "FROM fornecedor_telefone "
        _sql = _sql & "WHERE id_fornecedor = " & id

        lv.Items.Clear()
        If classMySQL.Consultar(_sql, rs, True, True) Then
            While Not rs.EOF
                li = lv.Items.Add(Format(rs.Fields("id").Value, "00000"))
                li.SubItems.Add(rs.Fields("responsavel").Value)
                li.SubItems.Add(rs.Fields("id_tipo_telefone").Value & "- " & rs.Fields("descricaoTipoTelefone").Value)
                li.SubItems.Add(rs.Fields("telefone").Value)
                li.SubItems.Add(rs.Fields("email").Value & "")
                rs.MoveNext()
            End While
        End If
    End Sub

    ''' <summary>
    ''' Replaces the whole supplier table with the contents of a fixed-width UTF-8 text file. While
    ''' it runs, a frmAguarde window is shown and this form is disabled. The Finally block undoes
    ''' both whatever happens, including an early Exit Sub or a conversion error.
    ''' </summary>
    Private Sub Importar()
        Dim _sql As String = ""

        ofd.Title = "Abir arquivo texto de Fornecedores"
        ofd.Filter = "Arquivos Textos (*.txt)|*.txt"
        If ofd.ShowDialog(Me) <> DialogResult.OK Then Exit Sub

        ' After the dialog is confirmed, the File.Exists test below decides whether the table is replaced.
        Dim arquivo As String = ofd.FileName

        Dim form As New Apoio.UI.frmAguarde
        form.Show(Me)
        Me.Enabled = False

        Try
        If IO.File.Exists(arquivo) Then

            ' All suppliers are deleted before the file is read, so a file that fails partway
            ' leaves only the rows inserted up to that point.
            _sql = "delete from fornecedor"
            classMySQL.Executar(_sql, True, True, 0)

            _sql = "analyze table fornecedor"
            classMySQL.Executar(_sql, True, True, 0)

            Using leitor As New IO.StreamReader(arquivo, System.Text.Encoding.UTF8)

            Dim id As Double = 0, sigla As Integer = 0, razao As String = ""
            Dim linha As String = "", i As String = ""

            Do Until leitor.EndOfStream

                linha = leitor.ReadLine()

                ' The first empty line ends the import; lines after it are not read.
                If linha <> "" Then

                    ' Columns are fixed: 1 to 4 hold the id, 5 to 10 the sigla and 11 onward the
                    ' company name. A line "0007000123Acme" gives id 7, sigla 123 and razao_social
                    ' 'Acme'. Mid returns text, which implicit conversion turns into the Double
                    ' and the Integer, raising an error on a non-numeric slice.
                    id = Mid(linha, 1, 4)
                    sigla = Mid(linha, 5, 6)
                    razao = Mid(linha, 11)

                    i = "insert into fornecedor set "
                    i = i & "id=" & id & ","
                    i = i & "sigla=" & sigla & ","
                    i = i & "razao_social='" & TextoSql(razao) & "'"
                    ' A failed insert leaves the sub at once; the Finally block still runs, but
                    ' the success message is skipped.
                    If Not classMySQL.Executar(i, True, True, 0) Then Exit Sub
                Else
                    Exit Do
                End If
            Loop
            End Using

        End If

        Finally
        Me.Enabled = True
        form.Close()
        End Try

        MsgBox("Importação realizada com sucesso.", MsgBoxStyle.Information, "Importação")
    End Sub

    ''' <summary>
    ''' Emptying the code makes Salvar skip id_contaContabil and both of its descriptions.
    ''' </summary>
    Private Sub btLimparContabil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimparContabil.Click
        txtCodigoContabil.Text = ""
        txtDescrContabil.Text = ""
        txtDescrContabil2.Text = ""
    End Sub

    ''' <summary>
    ''' Emptying the code makes Salvar skip id_adiantamento and both of its descriptions.
    ''' </summary>
    Private Sub btLimparAdiantamento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimparAdiantamento.Click
        txtCodigoAdiantamento.Text = ""
        txtDescrAdiantamanento.Text = ""
        txtDescrAdiantamanento2.Text = ""
    End Sub

    ''' <summary>
    ''' Contacts need a saved supplier id. For a new supplier the user may save on the spot, and the
    ''' method continues only if salvarFornecedor shows that Salvar reached its end, which also
    ''' filled txtCodigoPrincipal.
    ''' </summary>
    Private Sub btnAdicionarContato_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdicionarContato.Click
        Dim _sql As String
        Dim li As New ListViewItem

        If txtCodigoPrincipal.Text.Length <= 0 Then
            If MsgBox("É necessário salvar a Fornecedor antes de continuar." & vbCrLf & "Deseja salvar agora?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Salvar Emrpesa") = MsgBoxResult.Yes Then
                Call Salvar()
                If Not salvarFornecedor Then Return
            Else
                Exit Sub
            End If
        End If

        If txtResponsavel.Text.Length <= 0 Then
            MsgBox("Responsável é obrigatório.", MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        If CmbTipoFone.Text.Length <= 0 Then
            MsgBox("Tipo de Telefone é obrigatório.", MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        If txtFone.Text.Length <= 0 Then
            MsgBox("Telefone é obrigatório.", MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        _sql = "insert into fornecedor_telefone set "
        ' The supplier id is written as the text of txtCodigoPrincipal, such as 00042, which MySQL
        ' reads as 42.
        _sql = _sql & "id_fornecedor=" & txtCodigoPrincipal.Text & ","

        If CmbTipoFone.Text.Length > 0 Then
            _sql = _sql & "`id_tipo_telefone`=" & Strings.Left(CmbTipoFone.SelectedItem, 2) & ","
            _sql = _sql & "`descricaoTipoTelefone`='" & TextoSql(Mid(CmbTipoFone.SelectedItem, 6)) & "',"
        End If

        If txtEmail.Text.Length > 0 Then
            _sql = _sql & "`email`='" & TextoSql(txtEmail.Text) & "',"
        End If
        _sql = _sql & "`telefone`='" & TextoSql(txtFone.Text) & "',"
        _sql = _sql & "`responsavel`='" & TextoSql(txtResponsavel.Text) & "'"
        classMySQL.Executar(_sql, True, True, 0)

        ' The new row's id comes from getLastInsertID for fornecedor_telefone, so the list item
        ' carries the id that removal will need. The type column shows the combo text "NN -
        ' description".
        li = lv.Items.Add(Format(getLastInsertID("fornecedor_telefone"), "00000"))
        li.SubItems.Add(txtResponsavel.Text)
        li.SubItems.Add(CmbTipoFone.Text)
        li.SubItems.Add(txtFone.Text)
        li.SubItems.Add(txtEmail.Text)

        ' The inputs are cleared so the next contact starts empty, while the supplier stays
        ' loaded.
        txtResponsavel.Text = ""
        CmbTipoFone.Text = ""
        txtFone.Text = ""
        txtEmail.Text = ""

    End Sub

    ''' <summary>
    ''' After one confirmation, each selected row is deleted from the database through DelContato
    ''' and then removed from the list.
    ''' </summary>
    Private Sub btnRemoverContador_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoverContador.Click

        If lv.SelectedItems.Count > 0 Then
            If MsgBox("Deseja excluir o contato selecionado?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Excluir contato") = MsgBoxResult.No Then
                Exit Sub
            End If
            For Each i As ListViewItem In lv.SelectedItems
                ' The first column, such as "00007", and txtCodigoPrincipal are converted to
                ' Double when passed, so the delete uses 7 and the supplier number.
                DelContato(i.SubItems(0).Text, txtCodigoPrincipal.Text)
                i.Remove()
            Next
        End If
    End Sub

    ''' <summary>
    ''' Matches on both the contact id and the supplier id, so a row with that id that belongs to
    ''' another supplier is not removed.
    ''' </summary>
    Private Sub DelContato(ByVal id As Double, ByVal id_empresa As Double)
        Dim _sql As String

        _sql = "delete from `fornecedor_telefone` where `id_fornecedor`=" & id_empresa & " and " & _
               "id=" & id
        classMySQL.Executar(_sql, True, True, 0)
    End Sub

    ''' <summary>Opens the account search over ctb.plano_contas; the chosen id goes to metodo of frmOrigem.</summary>
    Private Sub PesquisarConta(ByVal frmOrigem As Form, ByVal metodo As String, ByVal criterio As String)
        Dim frmPP As New Apoio.UI.frmPesquisaSimples
        frmPP.p1FormOrigem = frmOrigem
        frmPP.p2MetodoOrigem = metodo
        frmPP.p3Tabela = "ctb.plano_contas"
        ' Both callers pass ativo=1 here as the optional criterion for the search.
        frmPP.p4CriterioOpcional = criterio
        frmPP.p5OrdemListagem = "`id`"
        frmPP.p6Colunas = contaPesqP6
        frmPP.p7ColunasLista = contaPesqP7
        frmPP.p8ColunasFiltro = contaPesqP8
        frmPP.Show(frmOrigem)
    End Sub

End Class
