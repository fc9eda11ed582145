Imports Modulos

''' <summary>
''' The closing term of a book: its number, pages, period and the accountant who signs it (the company's
''' representative signs from `empresa`). The other four terms are this form over another book (TipoLivro).
''' </summary>
Public Class FrmConfigEncerramentoServico

    ''' <summary>The book whose terms this form keeps: their tipo_livro and the end of the report's name.</summary>
    <System.ComponentModel.DefaultValue("Servico")>
    Public Property TipoLivro As String = "Servico"

    Private Sub FrmConfigEncerramentoServico_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The accountant list loads here, ordered by id. Localizar relies on it to select the
        ' saved accountant, and btSalvar_Click relies on it to read the chosen one.
        classPrincipal.CarregaTabelaComboBox(cmbContador, "`contador`", "`id`", "`nome`", "", "`id`", "ASC", Nothing, True)
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btNovo_Click(sender As Object, e As EventArgs) Handles btNovo.Click
        classPrincipal.LimparForm(Me)
    End Sub

    Private Sub btPesquisar_Click(sender As Object, e As EventArgs) Handles btPesquisar.Click
        PesquisaSimples()
    End Sub

    Private Sub PesquisaSimples()
        With New Apoio.UI.frmPesquisaSimples
            .p1FormOrigem = Me
            .p2MetodoOrigem = "Localizar"
            .p3Tabela = "termo_encerramento"
            ' The list is limited to rows of this form's book, so each of the five closing-term
            ' forms searches only its own terms.
            .p4CriterioOpcional = "tipo_livro = '" & TipoLivro & "'"
            .p5OrdemListagem = "`id`"
            .p6Colunas = encerramentoPesqP6
            .p7ColunasLista = encerramentoPesqP7
            .p8ColunasFiltro = encerramentoPesqP8
            .Show(Me)
        End With
    End Sub

    ''' <summary>The search form calls this method by its name.</summary>
    Public Sub Localizar(ByVal id As Double)
        Dim rst As New ADODB.Recordset
        ' The form is cleared before the query. An id that is not found leaves the form blank with
        ' no loaded key, so the next save inserts.
        classPrincipal.LimparForm(Me)
        ' The filter on tipo_livro keeps a term of another book from loading, even when its id is
        ' typed here.
        If classMySQL.Consultar("select * from termo_encerramento where id=@p0 and tipo_livro=@p1", rst, True, True, {id, TipoLivro}) AndAlso rst.RecordCount > 0 Then
            txtCodigo.Text = rst.Fields("id").Value
            ' txtCodigoPrincipal holds the key of the loaded term. Its presence decides between
            ' update and insert, and it gates delete and print. txtCodigo is only what the user
            ' types.
            txtCodigoPrincipal.Text = rst.Fields("id").Value
            txtLivro.Text = rst.Fields("livro").Value
            txtFolhaInicial.Text = rst.Fields("folha_inicial").Value
            txtFolhaFinal.Text = rst.Fields("folha_final").Value
            dtpDataInicial.Value = rst.Fields("data_inicial").Value
            dtpDataFinal.Value = rst.Fields("data_final").Value
            cmbContador.SelectedIndex = classPrincipal.GetSelectedIndexComboBoxDDS(cmbContador, rst.Fields("id_contador").Value)
        End If
    End Sub

    Private Sub txtCodigo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.Enter AndAlso txtCodigo.Text.Length > 0 Then
            ' The typed text becomes the Double parameter. The KeyPress handler below keeps the
            ' box to SomenteInteger input.
            Localizar(txtCodigo.Text)
        ElseIf e.KeyCode = Keys.F3 Then
            PesquisaSimples()
        End If
    End Sub

    Private Sub SomenteNumero_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress, txtLivro.KeyPress, txtFolhaInicial.KeyPress, txtFolhaFinal.KeyPress
        ' Using sender lets one handler serve all four numeric boxes.
        classPrincipal.SomenteInteger(e.KeyChar, sender, False)
    End Sub

    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click
        ' Val("") is 0, so a blank box counts as missing. The pages need a non-zero first page and
        ' a last page no smaller than it. For example, 1 and 1 pass, while 5 and 3 fail.
        If Val(txtLivro.Text) = 0 Then
            MsgBox("Número do livro obrigatório.", MsgBoxStyle.Critical, "Fiscal.Net")
        ElseIf Val(txtFolhaInicial.Text) = 0 OrElse Val(txtFolhaFinal.Text) < Val(txtFolhaInicial.Text) Then
            MsgBox("Informe a folha inicial e uma folha final que não seja menor que ela.", MsgBoxStyle.Critical, "Fiscal.Net")
        ElseIf dtpDataFinal.Value.Date < dtpDataInicial.Value.Date Then
            MsgBox("A data final não pode ser menor que a data inicial.", MsgBoxStyle.Critical, "Fiscal.Net")
        ElseIf cmbContador.SelectedIndex < 0 Then
            MsgBox("Contador obrigatório.", MsgBoxStyle.Critical, "Fiscal.Net")
        Else
            ' Insert and update share the same SET list, and only the update gets the WHERE on
            ' @p7. The array always has eight values. On insert, @p7 would be Val("") = 0 and is
            ' not referenced.
            Dim sql As String = If(txtCodigoPrincipal.Text.Length > 0, "update", "insert into") & " termo_encerramento set tipo_livro=@p0, livro=@p1, " &
                "folha_inicial=@p2, folha_final=@p3, data_inicial=@p4, data_final=@p5, id_contador=@p6" & If(txtCodigoPrincipal.Text.Length > 0, " where id=@p7", "")
            If classMySQL.Executar(sql, True, True, 0, {TipoLivro, Val(txtLivro.Text), Val(txtFolhaInicial.Text), Val(txtFolhaFinal.Text),
                    dtpDataInicial.Value.Date, dtpDataFinal.Value.Date, classPrincipal.GetValorComboBoxDDS(cmbContador), Val(txtCodigoPrincipal.Text)}) Then
                If txtCodigoPrincipal.Text.Length = 0 Then
                    ' MySQL's LAST_INSERT_ID() gives the id generated by the insert. Both boxes
                    ' take it, so the form now holds a loaded term and the next save updates it.
                    txtCodigoPrincipal.Text = classPrincipal.GetValorCampoTabela("LAST_INSERT_ID()", "DUAL")
                    txtCodigo.Text = txtCodigoPrincipal.Text
                End If
                MsgBox("Termo de encerramento salvo com sucesso.", MsgBoxStyle.Information, "Salvo com sucesso")
            End If
        End If
    End Sub

    Private Sub btExcluir_Click(sender As Object, e As EventArgs) Handles btExcluir.Click
        If txtCodigoPrincipal.Text.Length = 0 Then
            MsgBox("É necessário localizar um termo antes de excluir.", MsgBoxStyle.Exclamation, "Informação requerida")
        ElseIf MsgBox("Deseja realmente excluir esse termo?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Excluir termo") = MsgBoxResult.Yes Then
            classMySQL.Executar("delete from termo_encerramento where id=@p0", True, True, 0, {Val(txtCodigoPrincipal.Text)})
            classPrincipal.LimparForm(Me)
            MsgBox("Termo excluído com sucesso.", MsgBoxStyle.Information, "Confirmação")
        End If
    End Sub

    ''' <summary>Prints the saved term: its row of DataTableEncerramentoServico, with the company and the signatories.</summary>
    Private Sub btImprimir_Click(sender As Object, e As EventArgs) Handles btImprimir.Click
        Dim rst As New ADODB.Recordset
        ' Each column alias must match a column of DataTableEncerramentoServico, because the loop
        ' below copies every table column by name from the recordset. The derived table joined "on
        ' true" supplies the first empresa row by id. The left joins keep the term even when no
        ' accountant or company row matches.
        Dim sql As String = "select e.razao_social, e.cnpj_formatado cnpj, e.inscricao_estadual, concat_ws(', ', e.descricao_logradouro, e.numero) endereco, " &
            "e.descricao_cidade cidade, e.descricao_estado estado, t.livro, t.folha_inicial, t.folha_final, t.data_inicial, t.data_final, " &
            "e.nomepessoacontato responsavel, e.cpfpessoacontato cpf_responsavel, c.nome contador, c.cpf cpf_contador from termo_encerramento t " &
            "left join contador c on c.id = t.id_contador left join (select * from empresa order by id limit 1) e on true where t.id=@p0"
        If txtCodigoPrincipal.Text.Length = 0 Then
            MsgBox("Salve ou localize um termo antes de imprimir.", MsgBoxStyle.Exclamation, "Informação requerida")
        ElseIf classMySQL.Consultar(sql, rst, True, True, {Val(txtCodigoPrincipal.Text)}) AndAlso rst.RecordCount > 0 Then
            Dim ds As New dsFiscal
            Dim linha As DataRow = ds.DataTableEncerramentoServico.NewRow
            For Each coluna As DataColumn In ds.DataTableEncerramentoServico.Columns
                linha(coluna.ColumnName) = rst.Fields(coluna.ColumnName).Value
            Next
            ds.DataTableEncerramentoServico.Rows.Add(linha)
            Dim cryRpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
            ' The report file follows TipoLivro. For example, "Entrada" loads
            ' rel\RelEncerramentoEntrada.rpt, so each book needs its own .rpt next to the program.
            cryRpt.Load(My.Application.Info.DirectoryPath & "\rel\RelEncerramento" & TipoLivro & ".rpt")
            cryRpt.SetDataSource(ds.DataTableEncerramentoServico)
            ' The header subreport takes its data separately, from
            ' classPrincipal.GetCabecalhoRelatorio.
            cryRpt.Subreports("relatorioCabecalhoPadrao.rpt").SetDataSource(classPrincipal.GetCabecalhoRelatorio("Título", "Sub-Título", ""))
            Dim frm As New Apoio.UI.frmRelatorio
            frm.cryRpt = cryRpt
            frm.Show(Me)
        End If
    End Sub
End Class
