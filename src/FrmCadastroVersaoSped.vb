' Shows and edits the fiscal and contribution version numbers stored in versao_sped. On load,
' carregarConfiguracoes sets default values and then fills the boxes from the query result. Salvar
' writes an update if an id was loaded and an insert otherwise, then reloads the boxes.
Imports Microsoft.VisualBasic
Imports System.Decimal
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.DateTime

Imports ADODB
Imports Modulos

Public Class FrmCadastroVersaoSped

    Private Sub btFechar_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btFechar.Click

        Close()

    End Sub

    Private Sub FrmCadastroVersaoSped_Load(sender As Object, e As EventArgs) Handles Me.Load

        Call carregarConfiguracoes()

    End Sub

    Private Sub carregarConfiguracoes()

        Dim strSQL As String
        Dim rs As Recordset

        strSQL = "select * from versao_sped"
        rs = New Recordset

        ' Defaults come first, so an empty table or null columns leave "0" and a blank id, and the
        ' next save then inserts.
        txtSpedFiscal.Text = "0"
        txtSpedContribuicao.Text = "0"
        txtCodigoPrincipal.Text = ""

        If classMySQL.Consultar(strSQL, rs, True, True) Then

            ' Only the recordset's current row is read, so any later rows are ignored.
            If rs.RecordCount > 0 Then

                If Not IsDBNull(rs.Fields("versao_sped_fiscal").Value) Then
                    txtSpedFiscal.Text = rs.Fields("versao_sped_fiscal").Value
                End If

                If Not IsDBNull(rs.Fields("versao_sped_contribuicao").Value) Then
                    txtSpedContribuicao.Text = rs.Fields("versao_sped_contribuicao").Value
                End If

                If Not IsDBNull(rs.Fields("id").Value) Then
                    txtCodigoPrincipal.Text = rs.Fields("id").Value
                End If

            End If

            rs.Close()

        End If

    End Sub

    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click

        Call Salvar()

    End Sub

    Private Sub Salvar()

        Dim strSQL As String
        Dim inSucesso As Integer = 0

        strSQL = ""

        ' A loaded id means the row already exists; an empty id box leads to the insert branch.
        If txtCodigoPrincipal.Text.Length > 0 Then

            strSQL = "update versao_sped set "
            ' Val takes the leading number of the text, so "12a" gives 12 and "abc" gives 0; CLng
            ' then rounds it to a whole number.
            strSQL = strSQL & "versao_sped_fiscal=" & CLng(Val(txtSpedFiscal.Text)) & ","
            strSQL = strSQL & "versao_sped_contribuicao=" & CLng(Val(txtSpedContribuicao.Text)) & " "
            strSQL = strSQL & "where id=" & CLng(Val(txtCodigoPrincipal.Text))

        Else

            strSQL = "insert into versao_sped set "
            strSQL = strSQL & "versao_sped_fiscal=" & CLng(Val(txtSpedFiscal.Text)) & ","
            strSQL = strSQL & "versao_sped_contribuicao=" & CLng(Val(txtSpedContribuicao.Text)) & ","
            ' Inserts always use id 1.
            strSQL = strSQL & "id=1"

        End If


        If classMySQL.Executar(strSQL, True, True, inSucesso) = True Then
            MsgBox("Configuração incluída com sucesso.", MsgBoxStyle.Information, "Salvo com sucesso")

            ' Reloading fills txtCodigoPrincipal after an insert, so the next save updates that
            ' row instead of inserting again.
            Call carregarConfiguracoes()
        End If

    End Sub

End Class
