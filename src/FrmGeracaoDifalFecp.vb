Imports Modulos

''' <summary>
''' The setting of the DIFAL/FECP generation (geracao_difal_fecp): the complementary note information
''' (informacao_nf) used as the DIFALI revenue code. One row; saving replaces it.
''' </summary>
Public Class FrmGeracaoDifalFecp

    Private Sub FrmGeracaoDifalFecp_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim rs As New ADODB.Recordset
        ' When the query fails or the table has no row, both boxes stay blank. AndAlso stops the
        ' field read from running on a failed query. If several rows exist, the first row returned
        ' fills the form.
        If classMySQL.Consultar("select cod_receita_difali from geracao_difal_fecp", rs, True, True) AndAlso rs.RecordCount > 0 Then
            Call Localizar(rs.Fields("cod_receita_difali").Value)
        End If
    End Sub

    Private Sub btFechar_Click(sender As Object, e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btPesquisar_Click(sender As Object, e As System.EventArgs) Handles btPesquisar.Click
        Call Pesquisar()
    End Sub

    Private Sub btSalvar_Click(sender As Object, e As System.EventArgs) Handles btSalvar.Click
        ' Only an empty box is rejected here. Whether the code exists is checked against
        ' informacao_nf next.
        If txtCodigo.Text.Length = 0 Then
            MsgBox("O Campo código é obrigátorio", MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If

        Dim rs As New ADODB.Recordset
        ' Val keeps the leading digits of the text, so "12a" is looked up as 12. A failed query is
        ' handled the same way as an unknown code, and nothing is saved.
        If Not classMySQL.Consultar("select id from informacao_nf where id=@p0", rs, True, True, {Val(txtCodigo.Text)}) OrElse rs.RecordCount = 0 Then
            MsgBox("Código não cadastrado em Informações NF.", MsgBoxStyle.Exclamation, "Fiscal.Net")
            txtCodigo.Focus()
            Exit Sub
        End If

        ' Every row is deleted before the insert, so the table holds only the setting saved last,
        ' which Load reads back.
        classMySQL.Executar("delete from geracao_difal_fecp", True, True, 0)
        ' The confirmation appears only when the insert reports success.
        If classMySQL.Executar("insert into geracao_difal_fecp set cod_receita_difali=@p0", True, True, 0, {Val(txtCodigo.Text)}) Then
            MsgBox("Registro salvo com sucesso.", MsgBoxStyle.Information, "Confirmação")
        End If
    End Sub

    Private Sub Pesquisar()
        ' The chosen id comes back through Localizar, which fills both the code and the
        ' description. Show(Me) opens the search without blocking this form.
        With New Apoio.UI.frmPesquisaSimples
            .p1FormOrigem = Me
            .p2MetodoOrigem = "Localizar"
            .p3Tabela = "informacao_nf"
            .p5OrdemListagem = "`id`"
            .p6Colunas = infoNfPesqP6
            .p7ColunasLista = infoNfPesqP7
            .p8ColunasFiltro = infoNfPesqP8
            .Show(Me)
        End With
    End Sub

    Private Sub txtCodigo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        ' Enter looks up the typed code only when the box is not empty. F3 opens the search
        ' whatever the box holds.
        If e.KeyCode = Keys.Enter AndAlso txtCodigo.Text.Length > 0 Then
            Call Localizar(txtCodigo.Text)
        ElseIf e.KeyCode = Keys.F3 Then
            Call Pesquisar()
        End If
    End Sub

    Private Sub txtCodigo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        Call classPrincipal.SomenteInteger(e.KeyChar, txtCodigo, False)
    End Sub

    ''' <summary>The search dialog calls this method by its name.</summary>
    Public Sub Localizar(ByVal id As Double)
        Dim rs As New ADODB.Recordset
        ' The code box takes the id even when it matches no row. Clearing the description first
        ' means an unknown id shows a blank description rather than the previous one.
        txtCodigo.Text = id
        txtDescricao.Text = ""
        If classMySQL.Consultar("select descricao from informacao_nf where id=@p0", rs, True, True, {id}) AndAlso rs.RecordCount > 0 Then
            ' Appending "" turns a null description into an empty string.
            txtDescricao.Text = rs.Fields("descricao").Value & ""
        End If
    End Sub
End Class
