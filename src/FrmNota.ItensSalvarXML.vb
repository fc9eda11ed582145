Imports ADODB
Imports System.Globalization

Partial Public Class FrmNota
    Inherits System.Windows.Forms.Form

    ''' <summary>The lvItens row that btAlterar put back in the item fields; btSalvarItem rewrites it instead of adding one.</summary>
    Private itemEmEdicao As ListViewItem

    ''' <summary>
    ''' Builds this form's own controls through InitializeComponent; the event handlers in both
    ''' partial files depend on those controls existing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' For FrmNotaRetorno, a note of another type with this form's layout: its designer builds the same controls, which it hands
    ''' to these fields, so this code and its Handles serve it as well.
    ''' </summary>
#Disable Warning BC40054 ' the derived form runs its own InitializeComponent
    ''' <summary>
    ''' The Boolean only tells this constructor apart from the public one; its value is never read,
    ''' and no controls are created here.
    ''' </summary>
    Protected Sub New(ByVal controlesDoDerivado As Boolean)
    End Sub
#Enable Warning BC40054

    ''' <summary>
    ''' The leading code is what Salvar stores, through Val, as tipo_nota_transporte, so "01 - CIF"
    ''' becomes 1 and "02 - FOB" becomes 2; Localizar turns the stored number back into a selection
    ''' with SelecionarCodigo.
    ''' </summary>
    Private Sub carregarTipoNotaTransporte()
        cmbTipoNotaFiscalTransporte.Items.Clear()
        cmbTipoNotaFiscalTransporte.Items.Add(Format(1, "00") & " - CIF - Por conta do Remetente (Fornecedor)")
        cmbTipoNotaFiscalTransporte.Items.Add(Format(2, "00") & " - FOB - Por conta do Destinatário (Empresa)")
    End Sub

    ''' <summary>
    ''' There is no RecordCount check; the EOF loop simply adds nothing when the query returns no
    ''' rows. When the query fails, the list is left empty.
    ''' </summary>
    Private Sub carregarEspecieNF()
        Dim rst As New Recordset
        cboEspecieNF.Items.Clear()
        If classMySQL.Consultar("select `id`,`sigla` from `especienf` order by `id`", rst, True, True) Then
            While Not rst.EOF
                cboEspecieNF.Items.Add(Format(rst.Fields("id").Value, "00") & " - " & rst.Fields("sigla").Value)
                rst.MoveNext()
            End While
            rst.Close()
        End If
    End Sub

    ''' <summary>The origin codes of the NF-e (the item's orig), "N - texto".</summary>
    Private Sub carregarOrigemProduto()
        ' Each item's position equals its leading code. Localizar relies on this when it rebuilds
        ' an item row, using the stored origem as an index into these items.
        cboOrigem.Items.Clear()
        cboOrigem.Items.AddRange({"0 - Nacional", "1 - Estrangeira - Importação direta", "2 - Estrangeira - Adquirida no mercado interno",
            "3 - Nacional, conteúdo de importação superior a 40%", "4 - Nacional, produção conforme processos produtivos básicos",
            "5 - Nacional, conteúdo de importação inferior ou igual a 40%", "6 - Estrangeira - Importação direta, sem similar nacional",
            "7 - Estrangeira - Adquirida no mercado interno, sem similar nacional", "8 - Nacional, conteúdo de importação superior a 70%"})
    End Sub

    ''' <summary>Selects the "NN - texto" entry whose code is codigo (none when it is not listed).</summary>
    Private Sub SelecionarCodigo(ByVal combo As ComboBox, ByVal codigo As Object)
        ' Val reads the leading number, and the "00" format pads it to match the list prefix. A
        ' status of 2 gives "02 - " and selects "02 - Fechado". A DBNull, or a code with no
        ' matching item (FindString returns -1), leaves the combo with no selection.
        combo.SelectedIndex = If(IsDBNull(codigo), -1, combo.FindString(Format(Val(codigo), "00") & " - "))
    End Sub

    ''' <summary>Selects the entry with this text, adding it when the list lacks it.</summary>
    Private Sub SelecionarTexto(ByVal combo As ComboBox, ByVal texto As String)
        ' The match is an exact whole-text match, not a prefix. Items.Add returns the new item's
        ' index, so a stored city missing from the current list is still shown. An empty text is
        ' never added and leaves the combo unselected.
        Dim indice = combo.FindStringExact(texto)
        If indice < 0 AndAlso texto <> "" Then indice = combo.Items.Add(texto)
        combo.SelectedIndex = indice
    End Sub

    Private Sub SelecionarEstado(ByVal uf As String)
        ' Clearing first makes an unknown uf leave no state selected. This change, like the one in
        ' the loop, raises cmbDestEstado_SelectedIndexChanged, which rebuilds the city list.
        cmbDestEstado.SelectedIndex = -1
        For i = 0 To cmbDestEstado.Items.Count - 1
            ' Items look like "NN - XX". The first five characters hold the code and the
            ' separator, so Mid from position 6 gives the sigla. The loop does not stop at a
            ' match, so if a sigla appears twice the last one wins.
            If Mid(cmbDestEstado.Items(i), 6) = uf Then cmbDestEstado.SelectedIndex = i
        Next
    End Sub

    Private Sub cmbDestEstado_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbDestEstado.SelectedIndexChanged
        Dim rst As New Recordset
        ' The city list is cleared on every change of state. Callers must therefore pick the state
        ' before the city, as LocalizarDestinatario, Localizar and ImportarXML do.
        cmbDestMunicipio.Items.Clear()
        If cmbDestEstado.SelectedIndex < 0 Then Exit Sub
        ' The first two digits of a city's IBGE code are its state's code.
        If classMySQL.Consultar("select `nome` from `bsmunicipio` where `codibge` like @p0 order by `nome`", rst, True, True, {Mid(cmbDestEstado.SelectedItem, 1, 2) & "%"}) Then
            While Not rst.EOF
                cmbDestMunicipio.Items.Add(rst.Fields("nome").Value & "")
                rst.MoveNext()
            End While
            rst.Close()
        End If
    End Sub

    Private Sub cmbcfop_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbcfop.SelectedIndexChanged
        ' Transport service taken inside the state (1.353) or from another state (2.353).
        txtcfoptranp.Text = Choose(cmbcfop.SelectedIndex + 2, "", "1353", "2353")
    End Sub

    Private Sub SomenteInteiros_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtNumero.KeyPress, txtSerie.KeyPress, txtChaveAcesso.KeyPress,
        txtCstIcms.KeyPress, txtDestIE.KeyPress, txtMaterialCFOP.KeyPress, txtNCM.KeyPress, txtCodigoMaterial.KeyPress, txtCodigoFornecedorDestino.KeyPress,
        txtIdNaturezaOperacao.KeyPress, txtIdTipoTransacao.KeyPress, txtIdTransportadora.KeyPress
        ' One handler serves every code and number box listed above. The key filtering itself is
        ' left to classPrincipal.SomenteInteger.
        classPrincipal.SomenteInteger(e.KeyChar, sender, False)
    End Sub

    Private Sub SomenteValores_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtQtdeMaterial.KeyPress, txtValorUnitMaterial.KeyPress,
        txtValorTotalItemMaterial.KeyPress, txtValorFrete.KeyPress
        ' Quantity, unit value, item total and freight take decimal input through
        ' classPrincipal.SomenteDouble, unlike the integer-only boxes above.
        classPrincipal.SomenteDouble(e.KeyChar, sender, False)
    End Sub

    ''' <summary>Enter looks the typed code up with localizar; F3 opens the search instead.</summary>
    Private Sub CodigoKeyDown(ByVal e As KeyEventArgs, ByVal caixa As TextBox, ByVal localizar As Action(Of Double), ByVal pesquisar As Action)
        If e.KeyCode = Keys.Enter AndAlso caixa.Text <> "" Then
            ' Suppressing the key keeps Enter from being handled further by the text box once the
            ' lookup takes over.
            e.SuppressKeyPress = True
            ' The box text is converted to Double when it is passed to the Action(Of Double), so
            ' the lookup receives a number, not the typed string.
            localizar(caixa.Text)
        ElseIf e.KeyCode = Keys.F3 Then
            pesquisar()
        End If
    End Sub

    Private Sub txtCodigoMaterial_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtCodigoMaterial.KeyDown
        ' Each code box reuses CodigoKeyDown. It pairs the box with its lookup callback for Enter
        ' and with the search form that calls that same callback for F3.
        CodigoKeyDown(e, txtCodigoMaterial, AddressOf LocalizarMaterial, AddressOf PesquisaSimplesMaterial)
    End Sub

    Private Sub txtCodigoFornecedorDestino_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtCodigoFornecedorDestino.KeyDown
        CodigoKeyDown(e, txtCodigoFornecedorDestino, AddressOf LocalizarDestinatario, AddressOf PesquisaSimplesDestinatario)
    End Sub

    Private Sub txtIdNaturezaOperacao_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtIdNaturezaOperacao.KeyDown
        CodigoKeyDown(e, txtIdNaturezaOperacao, AddressOf LocalizarNaturezaOperacao, AddressOf PesquisaSimplesNaturezaOperacao)
    End Sub

    Private Sub txtIdTipoTransacao_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtIdTipoTransacao.KeyDown
        CodigoKeyDown(e, txtIdTipoTransacao, AddressOf LocalizarTransacao, AddressOf PesquisaSimplesTipoTransacao)
    End Sub

    Private Sub txtIdTransportadora_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtIdTransportadora.KeyDown
        CodigoKeyDown(e, txtIdTransportadora, AddressOf LocalizarTransportadora, AddressOf PesquisaSimplesTransportadora)
    End Sub

    Private Sub AbrirPesquisa(ByVal metodo As String, ByVal tabela As String, ByVal p6 As String(,), ByVal p7 As String(), ByVal p8 As String())
        Dim frm As New Apoio.UI.frmPesquisaSimples
        frm.p1FormOrigem = Me 'Formulario onde será executado o método receptor
        frm.p2MetodoOrigem = metodo 'Nome do método receptor a ser executado
        frm.p3Tabela = tabela 'Tabela a ser consultada
        ' The first listed column is used as the search's sort order, so the order of each p7
        ' array also decides the order of the listing.
        frm.p5OrdemListagem = p7(0) 'Campos para ordenar a apresentação dos registros
        frm.p6Colunas = p6
        frm.p7ColunasLista = p7
        frm.p8ColunasFiltro = p8
        frm.Show(Me)
    End Sub

    Private Sub PesquisaSimplesMaterial()
        ' The material table lives in the strBD_Almox database, so the name is qualified with it.
        ' LocalizarMaterial must keep its name and its Double parameter, because the search form
        ' calls it by name.
        AbrirPesquisa("LocalizarMaterial", strBD_Almox & ".`material`", modVariavelPesq.produtoPesqP6, modVariavelPesq.produtoPesqP7, modVariavelPesq.produtoPesqP8)
    End Sub

    Private Sub PesquisaSimplesDestinatario()
        ' The recipient is chosen from the same fornecedor table as the carrier. Unlike
        ' PesquisaSimplesTransportadora, no fornecedor=1 filter is applied here.
        AbrirPesquisa("LocalizarDestinatario", strBD_Almox & ".`fornecedor`", modVariavelPesq.p6Fornec, modVariavelPesq.p7Fornec, modVariavelPesq.p8Fornec)
    End Sub

    Private Sub btPesquisarMaterial_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btPesquisarMaterial.Click
        PesquisaSimplesMaterial()
    End Sub

    Private Sub btPesquisaFornecedorDestino_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btPesquisaFornecedorDestino.Click
        PesquisaSimplesDestinatario()
    End Sub

    Private Sub btPesquisaLocOrigem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btPesquisaLocOrigem.Click
        ' Origin and destination both search bsmunicipio. They differ only in the callback name,
        ' which decides which pair of boxes receives the city.
        AbrirPesquisa("LocalizarLocOrigem", "`bsmunicipio`", modVariavelPesq.municipioPesqP6, modVariavelPesq.municipioPesqP7, modVariavelPesq.municipioPesqP8)
    End Sub

    Private Sub btPesquisaLocDestino_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btPesquisaLocDestino.Click
        AbrirPesquisa("LocalizarLocDestino", "`bsmunicipio`", modVariavelPesq.municipioPesqP6, modVariavelPesq.municipioPesqP7, modVariavelPesq.municipioPesqP8)
    End Sub

    Public Sub LocalizarMaterial(ByVal id As Double)
        Dim descricao As String = "", unidade As String = ""
        ' The boxes change only when buscarMaterial returns True. Otherwise the previous material
        ' stays on screen.
        If buscarMaterial(id, descricao, unidade) Then
            txtCodigoMaterial.Text = id
            txtDescrMaterial.Text = descricao
            txtUnidade.Text = unidade
        End If
    End Sub

    Public Sub LocalizarDestinatario(ByVal id As Double)
        Dim rst As New Recordset
        ' The id is sent as parameter @p0, and only the database prefix is concatenated into the
        ' SQL text.
        If classMySQL.Consultar("select * from " & strBD_Almox & ".`fornecedor` where `id`=@p0", rst, True, True, {id}) Then
            If rst.RecordCount > 0 Then
                txtCodigoFornecedorDestino.Text = id
                txtDescricaoFornencedorDestino.Text = rst.Fields("nome").Value & ""
                ' Every non-digit is stripped, so a CNPJ stored with punctuation such as
                ' "00.000.000/0000-00" is shown as its 14 digits only.
                txtDestCNPJ.Text = System.Text.RegularExpressions.Regex.Replace(rst.Fields("cnpj").Value & "", "\D", "")
                txtDestIE.Text = rst.Fields("inscricao_estadual").Value & ""
                txtDestLogradouro.Text = rst.Fields("endereco").Value & ""
                ' SelecionarEstado must come before SelecionarTexto, because changing the state
                ' reloads cmbDestMunicipio and would wipe a city selected earlier.
                SelecionarEstado(rst.Fields("uf").Value & "")
                SelecionarTexto(cmbDestMunicipio, rst.Fields("municipio").Value & "")
            End If
            rst.Close()
        End If
    End Sub

    Public Sub LocalizarLocOrigem(ByVal id As Double)
        LocalizarMunicipio(id, txtLocOrigem, txtLocOrigemDescr)
    End Sub

    Public Sub LocalizarLocDestino(ByVal id As Double)
        LocalizarMunicipio(id, txtLocDestino, txtLocDestinoDescr)
    End Sub

    Private Sub LocalizarMunicipio(ByVal id As Double, ByVal codigo As TextBox, ByVal descricao As TextBox)
        Dim rst As New Recordset
        ' The id is matched against the IBGE code, not a row id. Both boxes stay unchanged when no
        ' city has that code.
        If classMySQL.Consultar("select `nome` from `bsmunicipio` where `codibge`=@p0", rst, True, True, {id}) Then
            If rst.RecordCount > 0 Then
                codigo.Text = id
                descricao.Text = rst.Fields("nome").Value & ""
            End If
            rst.Close()
        End If
    End Sub

    Private Sub btLimparPesquisarMaterial_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btLimparPesquisarMaterial.Click
        txtCodigoMaterial.Text = ""
        txtDescrMaterial.Text = ""
        txtUnidade.Text = ""
    End Sub

    Private Sub btLimpaFornecedorDestino_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btLimpaFornecedorDestino.Click
        ' LimparForm is given the Destinatario container, so only the recipient's controls are
        ' emptied and the rest of the note is kept.
        LimparForm(Destinatario)
    End Sub

    Private Sub btLimparNaturezaOperacao_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btLimparNaturezaOperacao.Click
        txtIdNaturezaOperacao.Text = ""
        txtNaturezaOperacao.Text = ""
    End Sub

    Private Sub btLocOrigemDel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btLocOrigemDel.Click
        txtLocOrigem.Text = ""
        txtLocOrigemDescr.Text = ""
    End Sub

    Private Sub btLocDestinoDel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btLocDestinoDel.Click
        txtLocDestino.Text = ""
        txtLocDestinoDescr.Text = ""
    End Sub

    ''' <summary>Item total = quantity × unit value, then the derived taxes and the exempt/other split.</summary>
    Private Sub calcularItem(ByVal sender As Object, ByVal e As EventArgs) Handles txtQtdeMaterial.LostFocus, txtValorUnitMaterial.LostFocus
        ' Missing or non-numeric input counts as 0 through ValorDe. For example, quantity 3 and
        ' unit value 12.5 give 37.5, shown with two decimals in the current culture's notation.
        txtValorTotalItemMaterial.Text = Format(ValorDe(txtQtdeMaterial) * ValorDe(txtValorUnitMaterial), "Standard")
        calcularIsentasOutrasMateriais()
    End Sub

    ''' <summary>Empties the note's item list and the item fields.</summary>
    Private Sub limpaItens()
        lvItens.Items.Clear()
        ' The item list is emptied, so the items total is reset directly rather than through
        ' atualizarTotalItens.
        txtValorTotalMaterial.Text = "0,00"
        limparCamposItem()
    End Sub

    ''' <summary>Empties the item fields and leaves the amounts at their zero defaults.</summary>
    Private Sub limparCamposItem()
        ' LimparForm empties the item group boxes. The amount and rate boxes are then set back to
        ' zero so that later arithmetic and the saved cells start from 0.
        LimparForm(GroupBox22)
        LimparForm(GroupBox23)
        For Each caixa In {txtQtdeMaterial, txtValorUnitMaterial, txtValorTotalItemMaterial, txtValorIsentasItemMaterial, txtValorOutrasItemMaterial,
                           txtBasePIS_COFINS, txtValorPIS, txtValorCofins, txtValorIPIMaterial, txtValorICMSSubst, txtValorDifal}
            caixa.Text = "0,00"
        Next
        For Each caixa In {txtAliqPIS, txtAliqCofins, txtAliqIPI, txtAliqicmsSub, txtAliqDifal}
            caixa.Text = "0"
        Next
        cboOrigem.SelectedIndex = -1
        ' Dropping the edit reference makes the next SalvarItem add a new row instead of
        ' overwriting one.
        itemEmEdicao = Nothing
    End Sub

    Private Function ValorDe(ByVal caixa As TextBox) As Double
        ' IsNumeric and CDbl both follow the current culture. Empty or non-numeric text gives 0
        ' rather than an error.
        Return If(IsNumeric(caixa.Text), CDbl(caixa.Text), 0)
    End Function

    Private Sub btSalvarItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btSalvarItem.Click
        SalvarItem()
    End Sub

    ''' <summary>Adds the item in the fields to lvItens (or rewrites the row being changed), 23 cells in the coluna_* order.</summary>
    Private Function SalvarItem() As Boolean
        Dim mensagem As String = ""
        If Not VerificarCamposProdutos(mensagem) Then
            MsgBox(mensagem, vbExclamation, "Informação requerida")
            Return False
        End If
        ' The derived values are recomputed here from the current fields, so a row never holds
        ' taxes left over from older inputs. PIS with base 100 and rate 1.65 gives 1.65, and
        ' ICMS-ST and DIFAL use the item total as their base.
        calcularIsentasOutrasMateriais()
        Dim total = ValorDe(txtValorTotalItemMaterial)
        txtValorPIS.Text = Format(ValorDe(txtBasePIS_COFINS) * ValorDe(txtAliqPIS) / 100, "Standard")
        txtValorCofins.Text = Format(ValorDe(txtBasePIS_COFINS) * ValorDe(txtAliqCofins) / 100, "Standard")
        txtValorICMSSubst.Text = Format(total * ValorDe(txtAliqicmsSub) / 100, "Standard")
        txtValorDifal.Text = Format(total * ValorDe(txtAliqDifal) / 100, "Standard")
        ' The order of this array is the column order that btAlterar reads back and that Salvar
        ' reads through the coluna_* constants. Adding or moving a cell means changing all three
        ' places.
        Dim celulas = {txtCodigoMaterial.Text, txtDescrMaterial.Text, txtNCM.Text, txtMaterialCFOP.Text, txtCstIcms.Text, txtUnidade.Text,
            Format(ValorDe(txtQtdeMaterial), "Standard"), Format(ValorDe(txtValorUnitMaterial), "Standard"), txtValorTotalItemMaterial.Text,
            txtValorIsentasItemMaterial.Text, txtValorOutrasItemMaterial.Text, Format(ValorDe(txtBasePIS_COFINS), "Standard"), txtAliqPIS.Text,
            txtValorPIS.Text, txtAliqCofins.Text, txtValorCofins.Text, txtAliqIPI.Text, Format(ValorDe(txtValorIPIMaterial), "Standard"),
            txtAliqicmsSub.Text, txtValorICMSSubst.Text, txtAliqDifal.Text, txtValorDifal.Text, cboOrigem.Text}
        If itemEmEdicao Is Nothing Then
            lvItens.Items.Add(New ListViewItem(celulas))
        Else
            ' The cells of the row being edited are rewritten in place, so the row keeps its
            ' position in lvItens.
            For i = 0 To coluna_vOrigem
                itemEmEdicao.SubItems(i).Text = celulas(i)
            Next
        End If
        ' Clearing the fields also ends edit mode. The total is then summed again from every row.
        limparCamposItem()
        atualizarTotalItens()
        Return True
    End Function

    ''' <summary>Puts the selected row back in the item fields; btSalvarItem then saves the change into that row.</summary>
    Private Sub btAlterar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btAlterar.Click
        ' Without a selected row there is nothing to load, and edit mode is left as it was.
        If lvItens.SelectedItems.Count = 0 Then Exit Sub
        Dim linha = lvItens.SelectedItems(0)
        Dim caixas = {txtCodigoMaterial, txtDescrMaterial, txtNCM, txtMaterialCFOP, txtCstIcms, txtUnidade, txtQtdeMaterial, txtValorUnitMaterial,
            txtValorTotalItemMaterial, txtValorIsentasItemMaterial, txtValorOutrasItemMaterial, txtBasePIS_COFINS, txtAliqPIS, txtValorPIS,
            txtAliqCofins, txtValorCofins, txtAliqIPI, txtValorIPIMaterial, txtAliqicmsSub, txtValorICMSSubst, txtAliqDifal, txtValorDifal}
        ' The boxes array covers every cell before the origin, which is a combo. That is why the
        ' origin is restored separately, by its exact item text.
        For i = 0 To coluna_difal_valor
            caixas(i).Text = linha.SubItems(i).Text
        Next
        cboOrigem.SelectedIndex = cboOrigem.FindStringExact(linha.SubItems(coluna_vOrigem).Text)
        itemEmEdicao = linha
    End Sub

    Private Sub btExcluirItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btExcluirItem.Click
        If lvItens.SelectedItems.Count = 0 Then Exit Sub
        ' When the row being edited is removed, the fields are cleared first so that a later
        ' SalvarItem cannot write into a row that is gone.
        If lvItens.SelectedItems(0) Is itemEmEdicao Then limparCamposItem()
        lvItens.SelectedItems(0).Remove()
        atualizarTotalItens()
    End Sub

    Private Sub atualizarTotalItens()
        ' Each row's total cell is parsed back with CDbl in the same culture Format used when
        ' writing it. An empty list sums to 0.
        txtValorTotalMaterial.Text = Format(lvItens.Items.Cast(Of ListViewItem).Sum(Function(l) CDbl(l.SubItems(coluna_total).Text)), "Standard")
    End Sub

    Private Function VerificarCampos(ByRef mensagem As String) As Boolean
        ' Every failed check appends its own line, so the user sees all missing fields at once.
        ' The caller must pass an empty string, because the result is "mensagem is still empty".
        If txtNumero.Text.Length <= 0 Then mensagem &= "O campo número é obrigatório!" & vbNewLine
        If txtSerie.Text.Length <= 0 Then mensagem &= "O campo série é obrigatório!" & vbNewLine
        If txtIdNaturezaOperacao.Text.Length <= 0 Then mensagem &= "O campo natureza da operação é obrigatório!" & vbNewLine
        If txtCodigoFornecedorDestino.Text.Length <= 0 Then mensagem &= "O campo destinatário é obrigatório!" & vbNewLine
        If cmbDestEstado.SelectedIndex < 0 Then mensagem &= "O campo estado do destinatário é obrigatório!" & vbNewLine
        If ValorDe(txtTotalNota) <= 0 Then mensagem &= "O campo total da nota é obrigatório!" & vbNewLine
        If lvItens.Items.Count = 0 Then mensagem &= "A nota precisa de ao menos um material!" & vbNewLine
        Return mensagem = ""
    End Function

    ''' <summary>"`a`=@p0, `b`=@p1 ..." for the columns of campos, numbered from the first parameter primeiro.</summary>
    Private Function ListaSet(ByVal campos As Dictionary(Of String, Object), Optional ByVal primeiro As Integer = 0) As String
        ' The Select overload with an index numbers the keys in enumeration order. For keys numero
        ' and serie with primeiro 0, the result is "`numero`=@p0, `serie`=@p1". Dictionary Keys
        ' and Values enumerate in the same order, so @pN lines up with the Nth value.
        Return String.Join(", ", campos.Keys.Select(Function(c, i) "`" & c & "`=@p" & (i + primeiro)))
    End Function

    Private Sub btSalvar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    ''' <summary>
    ''' Writes the note and its items, adds its amounts to the month's resumo_aliquota (rate 0) and resumo_cfop rows, which
    ''' btEstornar takes off again, and locks it (bloquear = 1): a locked note is changed or deleted after its reversal.
    ''' </summary>
    Private Sub Salvar()
        Dim mensagem As String = ""
        ' Nothing is written unless every header check passes. Item-level checks already ran when
        ' each item was added.
        If Not VerificarCampos(mensagem) Then
            MsgBox(mensagem, vbExclamation, "Informação requerida")
            Exit Sub
        End If
        ' Only the date part of each picker is stored; the time of day is dropped.
        Dim data = Function(d As DateTimePicker) d.Value.Date
        Dim campos As New Dictionary(Of String, Object) From {
            {"numero", CLng(txtNumero.Text)}, {"serie", txtSerie.Text}, {"tipo_nota", Val(cmbTipoNota.Items(0))}, {"data_saida", data(txtDataNota)},
            {"data_emissao", data(txtDataEmissao)}, {"status", Val(cmbStatus.Text)}, {"modelo", Val(cboModelo.Text)}, {"id_especie", Val(cboEspecieNF.Text)},
            {"chave_acesso", txtChaveAcesso.Text}, {"id_transacao", Val(txtIdTipoTransacao.Text)}, {"id_natureza", Val(txtIdNaturezaOperacao.Text)},
            {"descricao_natureza", txtNaturezaOperacao.Text}, {"total_nota", ValorDe(txtTotalNota)}, {"isentas", ValorDe(txtIsentasTotal)},
            {"outras", ValorDe(txtOutrasTotal)}, {"codigodestinatario", txtCodigoFornecedorDestino.Text}, {"destrazaosocial", txtDescricaoFornencedorDestino.Text},
            {"dest_cnpj", txtDestCNPJ.Text}, {"dest_ie", txtDestIE.Text}, {"dest_logradouro", txtDestLogradouro.Text}, {"dest_numero", txtDestNumero.Text},
            {"dest_bairro", txtDestBairro.Text}, {"dest_cep", txtDestCEP.Text}, {"dest_uf", Mid(cmbDestEstado.Text, 6)}, {"dest_municipio", cmbDestMunicipio.Text},
            {"id_modalidade_frete", Val(cmbModalidadeFrete.Text)}, {"id_transportadora", Val(txtIdTransportadora.Text)}, {"valor_frete", ValorDe(txtValorFrete)},
            {"isentas_frete", ValorDe(txtIsentasTransporte)}, {"outras_frete", ValorDe(txtOutrasTransportes)},
            {"tipo_nota_transporte", Val(cmbTipoNotaFiscalTransporte.Text)}, {"serie_transporte", txtSerieTransp.Text},
            {"numero_transporte", txtNrConhecimentoFrete.Text}, {"chave_transporte", txtChaveEletronicaTransp.Text},
            {"data_emissao_transporte", data(dtpDataEmissaoFrete)}, {"cst_transporte", txt_cst_transporte.Text}, {"cfop_transporte", txtcfoptranp.Text},
            {"loc_origem", Val(txtLocOrigem.Text)}, {"loc_destino", Val(txtLocDestino.Text)}, {"observacao", txtObservacao.Text}, {"info_complementar", txtInfoCpl.Text},
            {"bloquear", 1}}
        ' The year is followed by the two-digit month, so a March note gives its year followed by
        ' "03". This is the month key of both summary tables.
        Dim anoMes = Year(txtDataNota.Value) & Format(Month(txtDataNota.Value), "00")
        ' The nature-of-operation id is turned into a dotted CFOP, for example "5102" becomes
        ' "5.102".
        Dim cfop = Mid(txtIdNaturezaOperacao.Text, 1, 1) & "." & Mid(txtIdNaturezaOperacao.Text, 2, 3)
        ' An empty code box gives 0 through Val, which selects the INSERT branch below.
        Dim id As Long = Val(txtCodigoPrincipal.Text)

        classMySQL.Executar("START TRANSACTION", True, True, 0)
        Dim ok As Boolean
        If id = 0 Then
            ok = classMySQL.Executar("INSERT INTO `nota` SET " & ListaSet(campos), True, True, 0, campos.Values.ToArray())
            id = getLastInsertID("nota")
        Else
            Dim valores = campos.Values.ToList()
            valores.Add(id)
            ' Only an unlocked note (new, or reversed with btEstornar) is written again.
            Dim linhas As Object = 0
            ' The note's id becomes the parameter after the last SET column, @p followed by
            ' campos.Count, to match its place at the end of valores. The UPDATE only succeeds
            ' when a row was changed, as read back through linhas. A locked note, or an id that no
            ' longer exists, therefore fails the whole save.
            ok = classMySQL.Executar("UPDATE `nota` SET " & ListaSet(campos) & " WHERE `id`=@p" & campos.Count & " AND IFNULL(`bloquear`,0)=0", True, True, linhas, valores.ToArray()) AndAlso linhas > 0
        End If
        ' All of the note's items are deleted and then inserted again from lvItens, so the table
        ' mirrors the list exactly. For a new note this delete matches nothing.
        ok = ok AndAlso classMySQL.Executar("DELETE FROM `notaProdutos` WHERE `id_nota`=@p0", True, True, 0, {id})
        For Each linha As ListViewItem In lvItens.Items
            ' The cells hold formatted text, so amounts are parsed back with CDbl and codes with
            ' Val. For example, the origin cell "3 - Nacional, ..." is stored as 3.
            Dim c = Function(coluna As Integer) linha.SubItems(coluna).Text
            Dim item As New Dictionary(Of String, Object) From {
                {"id_nota", id}, {"id_material", c(coluna_codProduto)}, {"descricao", c(coluna_produto)}, {"ncm", c(coluna_ncm)}, {"id_cfop", Val(c(coluna_cfop))},
                {"cst", c(coluna_cst)}, {"unidade", c(coluna_unidade)}, {"quantidade", CDbl(c(coluna_quantidade))}, {"valor_unitario", CDbl(c(coluna_valor))},
                {"total_produto", CDbl(c(coluna_total))}, {"isentas", CDbl(c(coluna_isentas))}, {"outras", CDbl(c(coluna_outras))},
                {"base_pis_cofins", CDbl(c(coluna_base_pis_cofins))}, {"aliq_pis", CDbl(c(coluna_pis_perc))}, {"valorpis", CDbl(c(coluna_pis_valor))},
                {"aliq_cofins", CDbl(c(coluna_cofins_perc))}, {"valorcofins", CDbl(c(coluna_cofins_valor))}, {"aliq_ipi", CDbl(c(coluna_ipi_perc))},
                {"valor_ipi", CDbl(c(coluna_ipi_valor))}, {"aliq_icms_st", CDbl(c(coluna_icms_st_perc))}, {"valor_icms_st", CDbl(c(coluna_icms_st_valor))},
                {"aliq_difal", CDbl(c(coluna_difal_perc))}, {"valor_difal", CDbl(c(coluna_difal_valor))}, {"origem", Val(c(coluna_vOrigem))}}
            ok = ok AndAlso classMySQL.Executar("INSERT INTO `notaProdutos` SET " & ListaSet(item), True, True, 0, item.Values.ToArray())
        Next
        ' Each step runs only while ok is still True, so the first failure skips the rest and
        ' leads to the rollback below.
        ok = ok AndAlso LancarResumo("resumo_aliquota", New Dictionary(Of String, Object) From {{"ano_mes", anoMes}, {"aliquota", 0}})
        ok = ok AndAlso LancarResumo("resumo_cfop", New Dictionary(Of String, Object) From {{"ano_mes", anoMes}, {"cfop", cfop}, {"uf", Mid(cmbDestEstado.Text, 6)}})
        If Not ok Then
            ' The rollback undoes the header, the items and any summary amounts already added in
            ' this transaction.
            classMySQL.Executar("ROLLBACK", True, True, 0)
            MsgBox("Problemas ao salvar a nota. Uma nota já lançada só pode ser alterada depois do estorno.", MsgBoxStyle.Critical, "Fiscal")
            Exit Sub
        End If
        classMySQL.Executar("COMMIT", True, True, 0)
        ' Reloading from the database shows the values as stored and, since the note is now saved
        ' with bloquear = 1, disables Save and Delete.
        Localizar(id)
        MsgBox("Nota salva com sucesso.", vbInformation, "Confirmação")
    End Sub

    ''' <summary>Adds the note's total, exempt and other amounts to the summary row with this key, creating the row when there is none.</summary>
    Private Function LancarResumo(ByVal tabela As String, ByVal chave As Dictionary(Of String, Object)) As Boolean
        ' The amounts take parameters @p0 to @p2, and the key values follow from @p3. That is why
        ' ListaSet is started at 3 for both the WHERE clause and the INSERT.
        Dim valores As New List(Of Object) From {ValorDe(txtTotalNota), ValorDe(txtIsentasTotal), ValorDe(txtOutrasTotal)}
        valores.AddRange(chave.Values)
        Dim linhas As Object = 0
        ' Replacing the separators turns the key list into a condition, for example "`ano_mes`=@p3
        ' AND `aliquota`=@p4". IFNULL lets a NULL amount column be added to as if it held 0.
        If Not classMySQL.Executar("UPDATE `" & tabela & "` SET `valor_contabil`=IFNULL(`valor_contabil`,0)+@p0, `isentas`=IFNULL(`isentas`,0)+@p1, " &
                                   "`outras`=IFNULL(`outras`,0)+@p2 WHERE " & ListaSet(chave, 3).Replace(", ", " AND "), True, True, linhas, valores.ToArray()) Then Return False
        ' A changed row means the key already existed. Only when no row matched is a new row
        ' inserted, using the same parameters.
        If linhas > 0 Then Return True
        Return classMySQL.Executar("INSERT INTO `" & tabela & "` SET `valor_contabil`=@p0, `isentas`=@p1, `outras`=@p2, " & ListaSet(chave, 3), True, True, 0, valores.ToArray())
    End Function

    ''' <summary>The search's callback: shows the note and its items. A locked note can't be saved or deleted until it is reversed.</summary>
    Public Sub Localizar(ByVal id As Double)
        Dim rst As New Recordset
        ' When the query fails or finds no row, the form is left exactly as it was.
        If Not classMySQL.Consultar("SELECT * FROM `nota` WHERE `id`=@p0", rst, True, True, {id}) Then Exit Sub
        If rst.RecordCount = 0 Then
            rst.Close()
            Exit Sub
        End If
        LimparForm(Me)
        limpaItens()
        ' f gives the raw field, t gives text (a DBNull becomes ""), v gives a two-decimal amount
        ' with NULL shown as 0, and a gives a rate with up to four decimals, so 1.65 stays "1.65"
        ' and 12 shows as "12".
        Dim f = Function(campo As String) rst.Fields(campo).Value
        Dim t = Function(campo As String) f(campo) & ""
        Dim v = Function(campo As String) Format(If(IsDBNull(f(campo)), 0, f(campo)), "Standard")
        Dim a = Function(campo As String) Format(If(IsDBNull(f(campo)), 0, f(campo)), "0.####")
        txtCodigoPrincipal.Text = id
        txtNumero.Text = t("numero")
        txtSerie.Text = t("serie")
        SelecionarCodigo(cmbTipoNota, f("tipo_nota"))
        If Not IsDBNull(f("data_saida")) Then txtDataNota.Value = f("data_saida")
        If Not IsDBNull(f("data_emissao")) Then txtDataEmissao.Value = f("data_emissao")
        SelecionarCodigo(cmbStatus, f("status"))
        SelecionarCodigo(cboModelo, f("modelo"))
        SelecionarCodigo(cboEspecieNF, f("id_especie"))
        txtChaveAcesso.Text = t("chave_acesso")
        ' Only the id is stored, so the transaction's description is read again from its own
        ' table. Ids of 0 or NULL are skipped.
        If Val(t("id_transacao")) > 0 Then LocalizarTransacao(f("id_transacao"))
        txtIdNaturezaOperacao.Text = t("id_natureza")
        txtNaturezaOperacao.Text = t("descricao_natureza")
        txtTotalNota.Text = v("total_nota")
        txtIsentasTotal.Text = v("isentas")
        txtOutrasTotal.Text = v("outras")
        txtCodigoFornecedorDestino.Text = t("codigodestinatario")
        txtDescricaoFornencedorDestino.Text = t("destrazaosocial")
        txtDestCNPJ.Text = t("dest_cnpj")
        txtDestIE.Text = t("dest_ie")
        txtDestLogradouro.Text = t("dest_logradouro")
        txtDestNumero.Text = t("dest_numero")
        txtDestBairro.Text = t("dest_bairro")
        txtDestCEP.Text = t("dest_cep")
        ' The state is set first because selecting it reloads the city list that the next line
        ' searches.
        SelecionarEstado(t("dest_uf"))
        SelecionarTexto(cmbDestMunicipio, t("dest_municipio"))
        SelecionarCodigo(cmbModalidadeFrete, f("id_modalidade_frete"))
        If Val(t("id_transportadora")) > 0 Then LocalizarTransportadora(f("id_transportadora"))
        txtValorFrete.Text = v("valor_frete")
        txtIsentasTransporte.Text = v("isentas_frete")
        txtOutrasTransportes.Text = v("outras_frete")
        SelecionarCodigo(cmbTipoNotaFiscalTransporte, f("tipo_nota_transporte"))
        txtSerieTransp.Text = t("serie_transporte")
        txtNrConhecimentoFrete.Text = t("numero_transporte")
        txtChaveEletronicaTransp.Text = t("chave_transporte")
        If Not IsDBNull(f("data_emissao_transporte")) Then dtpDataEmissaoFrete.Value = f("data_emissao_transporte")
        txt_cst_transporte.Text = t("cst_transporte")
        txtcfoptranp.Text = t("cfop_transporte")
        If Val(t("loc_origem")) > 0 Then LocalizarLocOrigem(f("loc_origem"))
        If Val(t("loc_destino")) > 0 Then LocalizarLocDestino(f("loc_destino"))
        txtObservacao.Text = t("observacao")
        txtInfoCpl.Text = t("info_complementar")
        ' A NULL bloquear counts as 0 through Val, so only a note saved as locked has Save and
        ' Delete disabled.
        btSalvar.Enabled = Val(t("bloquear")) = 0
        btExcluir.Enabled = btSalvar.Enabled
        rst.Close()

        ' The same Recordset is reused, and f, t, v and a read from it, so the helpers now return
        ' item fields.
        If classMySQL.Consultar("SELECT * FROM `notaProdutos` WHERE `id_nota`=@p0", rst, True, True, {id}) Then
            While Not rst.EOF
                lvItens.Items.Add(New ListViewItem({t("id_material"), t("descricao"), t("ncm"), t("id_cfop"), t("cst"), t("unidade"), v("quantidade"),
                    v("valor_unitario"), v("total_produto"), v("isentas"), v("outras"), v("base_pis_cofins"), a("aliq_pis"), v("valorpis"), a("aliq_cofins"),
                    v("valorcofins"), a("aliq_ipi"), v("valor_ipi"), a("aliq_icms_st"), v("valor_icms_st"), a("aliq_difal"), v("valor_difal"),
                    If(IsDBNull(f("origem")), "", cboOrigem.Items(f("origem")))}))
                rst.MoveNext()
            End While
            rst.Close()
        End If
        atualizarTotalItens()
    End Sub

    Private Sub TSBImportarXML_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TSBImportarXML.Click
        ' Only .xml files are offered, and the import runs only when the dialog is confirmed.
        OpenFileDialog1.Filter = "NF-e (*.xml)|*.xml"
        If OpenFileDialog1.ShowDialog(Me) = DialogResult.OK Then ImportarXML(OpenFileDialog1.FileName)
    End Sub

    ''' <summary>
    ''' Fills a new note from an NF-e XML file: header, recipient (the registered supplier with that CNPJ when there is one),
    ''' totals, freight and each item through the item fields and btSalvarItem's rules. Saving stays with the user.
    ''' </summary>
    Private Sub ImportarXML(ByVal arquivo As String)
        Dim ns As XNamespace = "http://www.portalfiscal.inf.br/nfe"
        Dim infNFe As XElement
        Try
            ' Both a file that cannot be parsed and a document without any infNFe element (where
            ' First throws) end here with the message.
            infNFe = XDocument.Load(arquivo).Descendants(ns + "infNFe").First()
        Catch ex As Exception
            MsgBox("O arquivo não é uma NF-e válida: " & ex.Message, MsgBoxStyle.Critical, "Importar XML")
            Exit Sub
        End Try
        Dim x = Function(pai As XElement, caminho As String) As String
                    Dim no = pai
                    For Each nome In caminho.Split("/"c)
                        ' The path is walked one element at a time. A missing step, or a Nothing
                        ' parent such as an absent dest or ICMS group, yields "" instead of an
                        ' error.
                        no = If(no Is Nothing, Nothing, no.Elements(ns + nome).FirstOrDefault())
                    Next
                    Return If(no Is Nothing, "", no.Value)
                End Function
        ' Val reads the XML's dot decimals regardless of the current culture, so "10.50" becomes
        ' 10.5 before it is formatted.
        Dim n = Function(pai As XElement, caminho As String) Format(Val(x(pai, caminho)), "Standard")
        ' Only the first ten characters, the date part, are parsed with the invariant culture.
        ' Empty text falls back to today.
        Dim dataXml = Function(texto As String) If(texto = "", Today, Date.Parse(Strings.Left(texto, 10), CultureInfo.InvariantCulture))

        LimparForm(Me)
        limpaItens()
        limparValores()
        cmbTipoNota.SelectedIndex = 0
        txtSerie.Text = x(infNFe, "ide/serie")
        txtNumero.Text = x(infNFe, "ide/nNF")
        ' Concatenating both tags yields whichever of dhEmi or dEmi is present.
        txtDataEmissao.Value = dataXml(x(infNFe, "ide/dhEmi") & x(infNFe, "ide/dEmi"))
        ' The candidates are joined in priority order, and dataXml keeps only the first ten
        ' characters. The exit date is therefore used when present, with the issue date as the
        ' fallback.
        txtDataNota.Value = dataXml(x(infNFe, "ide/dhSaiEnt") & x(infNFe, "ide/dSaiEnt") & x(infNFe, "ide/dhEmi") & x(infNFe, "ide/dEmi"))
        ' Model 65 selects "02 - Modelo 65". Any other value selects "01 - Modelo 55".
        cboModelo.SelectedIndex = cboModelo.FindString(Format(If(x(infNFe, "ide/mod") = "65", 2, 1), "00") & " - ")
        ' The Id attribute is "NFe" followed by the access key, so removing "NFe" leaves the key.
        ' A missing attribute gives "".
        txtChaveAcesso.Text = Replace(infNFe.Attribute("Id")?.Value & "", "NFe", "")

        Dim dest = infNFe.Element(ns + "dest")
        ' The name and document are taken from the XML only when buscarFornecedor returns False.
        ' The address is always taken from the XML.
        If Not buscarFornecedor(x(dest, "CNPJ") & x(dest, "CPF")) Then
            txtDescricaoFornencedorDestino.Text = x(dest, "xNome")
            txtDestCNPJ.Text = x(dest, "CNPJ")
            txtDestIE.Text = x(dest, "IE")
        End If
        txtDestLogradouro.Text = x(dest, "enderDest/xLgr")
        txtDestNumero.Text = x(dest, "enderDest/nro")
        txtDestBairro.Text = x(dest, "enderDest/xBairro")
        txtDestCEP.Text = x(dest, "enderDest/CEP")
        SelecionarEstado(x(dest, "enderDest/UF"))
        SelecionarTexto(cmbDestMunicipio, x(dest, "enderDest/xMun"))

        Dim itens = infNFe.Elements(ns + "det").ToList()
        If itens.Count > 0 Then
            ' The note's nature of operation is taken from the first item's CFOP. When no row
            ' matches, the box is left empty and the raw CFOP and natOp are used instead.
            LocalizarNaturezaOperacao(Val(x(itens(0), "prod/CFOP")))
            If txtIdNaturezaOperacao.Text = "" Then
                txtIdNaturezaOperacao.Text = x(itens(0), "prod/CFOP")
                txtNaturezaOperacao.Text = x(infNFe, "ide/natOp")
            End If
        End If
        For Each det In itens
            Dim descricao As String = x(det, "prod/xProd"), unidade As String = x(det, "prod/uCom")
            ' descricao and unidade start with the XML values and are passed on to buscarMaterial.
            ' Its result is ignored, and the boxes show whatever the two variables hold
            ' afterwards.
            buscarMaterial(x(det, "prod/cProd"), descricao, unidade)
            txtCodigoMaterial.Text = x(det, "prod/cProd")
            txtDescrMaterial.Text = descricao
            txtUnidade.Text = unidade
            txtNCM.Text = x(det, "prod/NCM")
            txtMaterialCFOP.Text = x(det, "prod/CFOP")
            ' The ICMS group holds a single variant element, so its first child is read. Its CST
            ' or CSOSN fills the same box.
            Dim icms = det.Descendants(ns + "ICMS").Elements().FirstOrDefault()
            txtCstIcms.Text = x(icms, "CST") & x(icms, "CSOSN")
            ' The orig digit picks its "N - " entry. An unknown value leaves no origin selected.
            cboOrigem.SelectedIndex = cboOrigem.FindString(x(icms, "orig") & " - ")
            txtQtdeMaterial.Text = n(det, "prod/qCom")
            txtValorUnitMaterial.Text = n(det, "prod/vUnCom")
            txtValorTotalItemMaterial.Text = n(det, "prod/vProd")
            Dim pis = det.Descendants(ns + "PIS").Elements().FirstOrDefault()
            Dim cofins = det.Descendants(ns + "COFINS").Elements().FirstOrDefault()
            txtBasePIS_COFINS.Text = n(pis, "vBC")
            txtAliqPIS.Text = Val(x(pis, "pPIS"))
            txtAliqCofins.Text = Val(x(cofins, "pCOFINS"))
            txtAliqIPI.Text = Val(x(det, "imposto/IPI/IPITrib/pIPI"))
            txtValorIPIMaterial.Text = n(det, "imposto/IPI/IPITrib/vIPI")
            ' Each item goes through SalvarItem's checks and calculations. The first item that
            ' fails stops the loop, with its values left in the fields.
            If Not SalvarItem() Then Exit For
        Next

        ' The note totals are set only after every item has been added, and then the exempt and
        ' other split is worked out for the note and for the freight.
        txtTotalNota.Text = n(infNFe, "total/ICMSTot/vNF")
        calcularIsentasOutras()
        txtValorFrete.Text = n(infNFe, "total/ICMSTot/vFrete")
        calcularIsentasOutrasFrete()
        ' The freight mode's code is matched with the same "NN - " prefix rule as the other
        ' combos, so modFrete 0 is looked up as "00 - ".
        SelecionarCodigo(cmbModalidadeFrete, Val(x(infNFe, "transp/modFrete")))
        txtInfoCpl.Text = x(infNFe, "infAdic/infCpl")
    End Sub

End Class
