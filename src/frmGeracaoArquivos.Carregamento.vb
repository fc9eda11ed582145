' Loads the open tax competence into the form when it opens and fills the CPR code list, and
' deletes files by name from two working folders. The load handler reads the competence through
' classMySQL and ADODB, writes it to both month/year boxes, and only then calls carregarCPR. If
' the competence can't be read, it warns and stops before the list is filled. Any exception
' becomes an error dialog and the form stays open.
Imports System.IO
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports GemBox.Spreadsheet
Imports Modulos

Partial Public Class frmGeracaoArquivos
    Inherits System.Windows.Forms.Form

    Private Sub frmGeracaoArquivos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Dim tsql As String = String.Empty
            Dim rs As New ADODB.Recordset
            Dim vMes As String = String.Empty
            Dim vAno As String = String.Empty

            ' ifnull counts a NULL fechado as open; only the first row returned is used, so if
            ' several periods are open the query order decides which one wins.
            tsql = "Select * from fechamento_competencia where ifnull(fechado,0)=0 "
            If classMySQL.Consultar(tsql, rs, True, True) Then
                If rs.RecordCount > 0 Then
                    If Not rs.EOF Then
                        vMes = IIf(IsDBNull(rs.Fields("mes").Value), "", rs.Fields("mes").Value)
                        vAno = IIf(IsDBNull(rs.Fields("ano").Value), "", rs.Fields("ano").Value)
                        ' Month and year are joined with no separator, so the text is the month
                        ' digits followed directly by the year digits; a NULL field adds nothing.
                        Me.txtMesAno.Text = vMes + vAno
                        Me.txtMesAnoICMS115.Text = vMes + vAno
                        rs.Close()
                    Else
                        rs.Close()
                        MsgBox("Erro na obtenção da competência, não é possível prosseguir.", MsgBoxStyle.Exclamation, "ERRO")
                        Exit Sub
                    End If
                Else
                    rs.Close()
                    MsgBox("Erro na obtenção da competência, não é possível prosseguir.", MsgBoxStyle.Exclamation, "ERRO")
                    Exit Sub
                End If
            Else
                ' Every failure path shows the same message and exits before carregarCPR, which
                ' leaves cmbCPR empty.
                MsgBox("Erro na obtenção da competência, não é possível prosseguir.", MsgBoxStyle.Exclamation, "ERRO")
                Exit Sub
            End If
            carregarCPR()
        Catch ex As Exception
            ' Exceptions from the query or the list are caught here, so the load never fails
            ' silently but the form may show half-filled.
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Public Sub ExcluirArquivo(ByVal nomeArquivo As String)

        ' The path is Diretorio plus a backslash plus the name, so nomeArquivo must be a bare file
        ' name; if the file is missing, nothing happens.
        If IO.File.Exists(Diretorio & "\" & nomeArquivo) Then

            FileClose(1) 'Fecha o arquivo, caso ele esteja aberto

            IO.File.Delete(Diretorio & "\" & nomeArquivo) 'exclui o arquivo caso ele exista
        Else
        End If

    End Sub

    ''' <summary>
    ''' Same steps as ExcluirArquivo, but in DiretorioIcms115.
    ''' </summary>
    Public Sub ExcluirArquivoICMS115(ByVal nomeArquivo As String)

        If IO.File.Exists(DiretorioIcms115 & "\" & nomeArquivo) Then

            FileClose(1) 'Fecha o arquivo, caso ele esteja aberto

            IO.File.Delete(DiretorioIcms115 & "\" & nomeArquivo) 'exclui o arquivo caso ele exista
        Else
        End If

    End Sub

    Private Sub carregarCPR()
        ' The list is cleared first, so calling this again doesn't add duplicates.
        cmbCPR.Items.Clear()
        ' Format with "0000" left-pads to four digits, so 1031 stays "1031"; every code here
        ' already has four digits.
        cmbCPR.Items.Add(Format(1031, "0000") + " - até o 3º dia útil do mês subsequente ao da ocorrência do fato gerador")
        cmbCPR.Items.Add(Format(1090, "0000") + " - até o dia 9 do mês subsequente ao da ocorrência do fato gerador")
        cmbCPR.Items.Add(Format(1100, "0000") + " - até o dia 10 do mês subsequente ao da ocorrência do fato gerador ou ao da apuração")
        cmbCPR.Items.Add(Format(1150, "0000") + " - até o dia 15 do mês subsequente ao da ocorrência do fato gerador")
        cmbCPR.Items.Add(Format(1160, "0000") + " - até o dia 16 do mês subsequente ao da referência")
        cmbCPR.Items.Add(Format(1200, "0000") + " - até o dia 20 do mês subsequente ao da ocorrência do fato gerador")
        cmbCPR.Items.Add(Format(1210, "0000") + " - até o dia 21 do mês subsequente ao da ocorrência do fato gerador")
        cmbCPR.Items.Add(Format(1250, "0000") + " - até o dia 25 do mês subsequente ao da ocorrência do fato gerador")
        cmbCPR.Items.Add(Format(2100, "0000") + " - até o dia 10 do segundo mês subsequente ao da ocorrência do fato gerador")
        ' 2100 and 2102 share the same deadline text, so only the code tells them apart; 1220
        ' comes last, so the list isn't in code order.
        cmbCPR.Items.Add(Format(2102, "0000") + " - até o dia 10 do segundo mês subsequente ao da ocorrência do fato gerador")
        cmbCPR.Items.Add(Format(1220, "0000") + " - até o dia 22 do mês subsequente ao da ocorrência do fato gerador")
    End Sub

End Class
