' Sets up the invoice form: on load it fills the combo boxes with fixed entries and with rows read
' from the estado and modalidadefrete tables, and it wires the search, clear, new and delete
' buttons. Each search builds a frmPesquisaSimples with this form, a table, an ordering, column
' lists from modVariavelPesq and the name of a public receptor method such as LocalizarTransacao,
' LocalizarNaturezaOperacao, LocalizarTransportadora or Localizar. A receptor takes the chosen id,
' reads that row again and copies its fields into the text boxes. Every combo entry has the form
' of a two-digit code, " - " and text, so the code can be recovered from the prefix with
' FindString or Val. Excluir deletes the note whose id is in txtCodigoPrincipal, after checks and
' a confirmation.
Imports CrystalDecisions.Shared
Imports ADODB
Imports Apoio.UI.frmPesquisaSimples
Imports Apoio.UI.frmPesquisa
Imports Modulos

Partial Public Class FrmNota
    Inherits System.Windows.Forms.Form

#Region "Subs"

    ''' <summary>
    ''' carregarTipoNota must run before the last line, because that line searches cmbTipoNota for
    ''' an entry and the list is empty until it has been filled.
    ''' </summary>
    Private Sub FrmNotaFiscal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        carregarTipoNota()
        carregarTipoNotaTransporte()
        CarregarEstados()
        carregarModalidadeFrete()
        carregarStatus()
        carregarModalidadeNota()
        carregarEspecieNF()
        cmbDestMunicipio.Items.Clear()
        carregarOrigemProduto()
        ' Format(1, "00") gives "01", so FindString looks for "01 - ", matches "01 - Saída" and
        ' selects index 0. If nothing matched, FindString would return -1 and the combo would be
        ' left with no selection.
        cmbTipoNota.SelectedIndex = cmbTipoNota.FindString(Format(1, "00") & " - ")

    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub carregarTipoNota()
        cmbTipoNota.Items.Clear()
        cmbTipoNota.Items.Add(Format(1, "00") & " - Saída")
    End Sub

    ''' <summary>
    ''' Builds one entry per row as the code padded to two digits plus the sigla. For example,
    ''' codigo_estado 5 with sigla "BA" becomes "05 - BA". Entries are sorted by sigla, not by code,
    ''' and the recordset is closed only when Consultar returns True.
    ''' </summary>
    Private Sub CarregarEstados()
        Dim sql As String
        Dim rst As New Recordset
        sql = "select codigo_estado,sigla from estado order by sigla"
        cmbDestEstado.Items.Clear()

        If classMySQL.Consultar(sql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                While Not rst.EOF
                    cmbDestEstado.Items.Add(Format(rst.Fields("codigo_estado").Value, "00") & " - " & rst.Fields("sigla").Value)
                    rst.MoveNext()
                End While
            End If
            rst.Close()
        End If
    End Sub

    ''' <summary>
    ''' Fills the freight combo in id order with the same "NN - text" pattern, so id 1 becomes "01 -
    ''' " followed by its descricao. The query selects every column, but only id and descricao are
    ''' read.
    ''' </summary>
    Private Sub carregarModalidadeFrete()
        Dim sql As String
        Dim rst As New Recordset
        sql = "select * from `modalidadefrete` order by `id`"
        cmbModalidadeFrete.Items.Clear()
        If classMySQL.Consultar(sql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                While Not rst.EOF
                    cmbModalidadeFrete.Items.Add(Format(rst.Fields("id").Value, "00") & " - " & rst.Fields("descricao").Value)
                    rst.MoveNext()
                End While
            End If
            rst.Close()
        End If

    End Sub

    ''' <summary>
    ''' Clears both the id and the description, so neither is left showing a value that no longer
    ''' matches the other.
    ''' </summary>
    Private Sub btnLimparTipoTransacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLimparTipoTransacao.Click
        txtIdTipoTransacao.Text = ""
        txtTipoTransacao.Text = ""
    End Sub

    Private Sub btnPesqTipoTransacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPesqTipoTransacao.Click
        PesquisaSimplesTipoTransacao()
    End Sub

    Private Sub PesquisaSimplesTipoTransacao()
        Dim frm As New Apoio.UI.frmPesquisaSimples
        frm.p1FormOrigem = Me 'Formulario onde será executado o método receptor
        frm.p2MetodoOrigem = "LocalizarTransacao" 'Nome do método receptor a ser executado
        frm.p3Tabela = "transacao" 'Tabela a ser consultada
        frm.p5OrdemListagem = "`id`,`descricao`" 'Campos para ordenar a apresentação dos registros
        frm.p6Colunas = modVariavelPesq.transacaoPesqP6
        frm.p7ColunasLista = modVariavelPesq.transacaoPesqP7
        frm.p8ColunasFiltro = modVariavelPesq.transacaoPesqP8
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' Receptor named in PesquisaSimplesTipoTransacao. The id is appended to the SQL as text, and
    ''' the box shows it padded to five digits, so 42 becomes "00042". When no row matches, both
    ''' text boxes keep their previous contents.
    ''' </summary>
    Public Sub LocalizarTransacao(ByVal id As Double) 'funcao de retorno da pesquisa 
        Dim sql As String
        Dim rst As New Recordset
        sql = "select *  from `transacao` where `id`=" & id

        If classMySQL.Consultar(sql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                txtIdTipoTransacao.Text = Format(id, "00000")
                txtTipoTransacao.Text = rst.Fields("descricao").Value & ""
            End If
            rst.Close()
        End If
    End Sub

    Private Sub btPesqNaturezaOperacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesqNaturezaOperacao.Click
        PesquisaSimplesNaturezaOperacao()
    End Sub

    Private Sub PesquisaSimplesNaturezaOperacao()
        Dim frm As New Apoio.UI.frmPesquisaSimples
        frm.p1FormOrigem = Me 'Formulario onde será executado o método receptor
        frm.p2MetodoOrigem = "LocalizarNaturezaOperacao" 'Nome do método receptor a ser executado
        frm.p3Tabela = "naturezaOperacao" 'Tabela a ser consultada
        frm.p5OrdemListagem = "`id`" 'Campos para ordenar a apresentação dos registros
        frm.p6Colunas = modVariavelPesq.naturezaOperacaoPesqP6 'Lista de campos usada dentro do SELECT MySQL
        frm.p7ColunasLista = modVariavelPesq.naturezaOperacaoPesqP7 'Lista de campos a serem apresentados no List
        frm.p8ColunasFiltro = modVariavelPesq.naturezaOperacaoPesqP8 'Lista de Campos usados para filtros
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' Unlike LocalizarTransacao, the id is written without padding, so 7 is shown as "7".
    ''' </summary>
    Public Sub LocalizarNaturezaOperacao(ByVal id As Double) 'funcao de retorno da pesquisa 
        Dim sql As String
        Dim rst As New Recordset
        sql = "select * from `naturezaOperacao` where `id`=" & id

        If classMySQL.Consultar(sql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                txtIdNaturezaOperacao.Text = id
                txtNaturezaOperacao.Text = rst.Fields("descricao").Value & ""
            End If
            rst.Close()
        End If
    End Sub

    Private Sub btnLimpaTransportadora_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLimpaTransportadora.Click
        txtIdTransportadora.Text = ""
        txtTransportadora.Text = ""
    End Sub

    Private Sub btnPesqTransportadora_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPesqTransportadora.Click
        PesquisaSimplesTransportadora()
    End Sub

    ''' <summary>
    ''' The table name carries the strBD_Almox prefix. LocalizarTransportadora queries the same
    ''' qualified table, so the two must stay in step. p4CriterioOpcional limits the listing to rows
    ''' with fornecedor=1, and this is the only search here that sets p9RetornarResultado.
    ''' </summary>
    Private Sub PesquisaSimplesTransportadora()
        Dim frm As New Apoio.UI.frmPesquisaSimples
        frm.p1FormOrigem = Me 'Formulario onde será executado o método receptor
        frm.p2MetodoOrigem = "LocalizarTransportadora" 'Nome do método receptor a ser executado
        frm.p3Tabela = strBD_Almox & ".`fornecedor`" 'Tabela a ser consultada
        frm.p4CriterioOpcional = "fornecedor=1"
        frm.p5OrdemListagem = "`id`" 'Campos para ordenar a apresentação dos registros
        frm.p6Colunas = modVariavelPesq.p6Fornec
        frm.p7ColunasLista = modVariavelPesq.p7Fornec
        frm.p8ColunasFiltro = modVariavelPesq.p8Fornec
        frm.p9RetornarResultado = True
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' On a match it fills four fields, the id, nome, cnpj and uf, from the strBD_Almox fornecedor
    ''' table. On no match the fields keep their old values.
    ''' </summary>
    Public Sub LocalizarTransportadora(ByVal id As Double)
        Dim sql As String
        Dim rst As New Recordset

        sql = "Select * FROM " & strBD_Almox & ".`fornecedor`  WHERE id = " & id & " "

        If classMySQL.Consultar(sql, rst, True, True) Then
            If rst.RecordCount > 0 Then
                txtIdTransportadora.Text = id
                txtTransportadora.Text = rst.Fields("nome").Value
                txtCnpfTransportadora.Text = rst.Fields("cnpj").Value
                txtIdUfFornecedorTransporte.Text = rst.Fields("uf").Value
            End If
            rst.Close()
        End If

    End Sub

    ''' <summary>
    ''' Clears the generic controls first, then the item grid and the totals, and then re-enables
    ''' saving and deleting for the new entry.
    ''' </summary>
    Private Sub btNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNovo.Click
        Call LimparForm(Me)
        limpaItens()
        limparValores()
        btSalvar.Enabled = True
        btExcluir.Enabled = True
    End Sub

    ''' <summary>
    ''' Fixed list whose codes are 01 for Aberto and 02 for Fechado.
    ''' </summary>
    Private Sub carregarStatus()
        'Lista Status
        cmbStatus.Items.Clear()
        cmbStatus.Items.Add(Format(1, "00") & " - Aberto")
        cmbStatus.Items.Add(Format(2, "00") & " - Fechado")
    End Sub

    ''' <summary>
    ''' Fixed list in which code 01 maps to model 55 and code 02 to model 65. Those prefixes are the
    ''' codes, not the model numbers.
    ''' </summary>
    Private Sub carregarModalidadeNota()
        cboModelo.Items.Clear()
        cboModelo.Items.Add(Format(1, "00") & " - Modelo 55")
        cboModelo.Items.Add(Format(2, "00") & " - Modelo 65")
    End Sub

    Private Sub btExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExcluir.Click
        Excluir()
    End Sub

    ''' <summary>
    ''' The checks run in order: the text must not be empty, the user must confirm, and the text
    ''' must parse as a Long. Non-numeric text such as "abc" gets the same message as an empty box,
    ''' and it is only rejected after the user has already confirmed.
    ''' </summary>
    Private Sub Excluir()
        If Me.txtCodigoPrincipal.Text.Length <= 0 Then
            MsgBox("É necessário informar uma nota antes de excluir.", vbExclamation, "Informação requerida")
            Exit Sub
        End If
        If MsgBox("Deseja realmente excluir essa nota?", vbQuestion + vbYesNo, "Excluir nota") = vbNo Then Exit Sub
        Dim sql As String
        Dim idNota As Long
        If Not Long.TryParse(txtCodigoPrincipal.Text.Trim(), idNota) Then
            MsgBox("É necessário informar uma nota antes de excluir.", vbExclamation, "Informação requerida")
            Exit Sub
        End If
        ' The items are deleted before the invoice header, so no notaProdutos rows are left
        ' referring to a removed nota. Both deletes are one transaction: when either fails, the
        ' items come back and the form keeps the note.
        classMySQL.Executar("START TRANSACTION", True, True, 0)
        sql = "delete from `notaProdutos` where `id_nota`=" & idNota
        ' ok accumulates success across both deletes.
        Dim ok As Boolean = classMySQL.Executar(sql, True, True, 0)
        sql = "delete from `nota` where `id`=" & idNota
        ' AndAlso skips the header delete when the item delete has already failed.
        ok = ok AndAlso classMySQL.Executar(sql, True, True, 0)
        ' On failure the transaction is rolled back and the method returns without a message,
        ' leaving the form unchanged.
        If Not ok Then
            classMySQL.Executar("ROLLBACK", True, True, 0)
            Exit Sub
        End If
        classMySQL.Executar("COMMIT", True, True, 0)


        ' The form is cleared only after COMMIT, so a failed delete leaves the note on screen.
        classPrincipal.LimparForm(Me)

        MsgBox("Nota excluída com sucesso.", vbInformation, "Confirmação")
    End Sub

    Private Sub btPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPesquisar.Click
        PesquisaNota()
    End Sub

    ''' <summary>
    ''' Val reads the leading number of "01 - Saída" as 1, so the criterion becomes `tipo_nota`=1
    ''' and the search lists only notes of this form's type.
    ''' </summary>
    Private Sub PesquisaNota()
        Dim frm As New Apoio.UI.frmPesquisaSimples
        frm.p1FormOrigem = Me 'Formulario onde será executado o método receptor
        frm.p2MetodoOrigem = "Localizar" 'Nome do método receptor a ser executado
        frm.p3Tabela = "nota" 'Tabela a ser consultada
        frm.p4CriterioOpcional = "`tipo_nota`=" & Val(cmbTipoNota.Items(0)) 'A lista tem um só tipo, o da nota deste formulário
        frm.p5OrdemListagem = "`id`,`numero`,`serie`" 'Campos para ordenar a apresentação dos registros
        frm.p6Colunas = modVariavelPesq.notaPesqP6
        frm.p7ColunasLista = modVariavelPesq.notaPesqP7
        frm.p8ColunasFiltro = modVariavelPesq.notaPesqP8
        frm.Show(Me)
    End Sub

#End Region

End Class
