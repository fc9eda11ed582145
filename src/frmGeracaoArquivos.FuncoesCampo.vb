' Formats values into fixed-width text fields by trimming, padding or cutting them, and also
' rounds numbers and takes safe left substrings.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Modulos.Util
Imports Modulos.SQL

Partial Public Class frmGeracaoArquivos
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Type 0 removes commas and dots, then left-pads, so "1.234,5" with comp 8 and "0" becomes
    ''' "00012345". Type 1 right-pads instead. Text longer than comp is cut to comp. Any other type,
    ''' or any exception, returns Nothing.
    ''' </summary>
    Private Function PreparaCampoGrafica(Campo As String, tipo_campo As Integer, comp As Integer, Caracter As String) As String
        Try

            Campo = Trim(Campo)

            If tipo_campo = 0 Then

                Campo = Replace(Campo, ",", "")
                Campo = Replace(Campo, ".", "")


                If Len(Campo) > comp Then
                    PreparaCampoGrafica = Strings.Left(Campo, comp)
                Else
                    PreparaCampoGrafica = StrDup(comp - Len(Campo), Caracter) & Campo
                End If

            End If

            If tipo_campo = 1 Then

                If Len(Campo) > comp Then
                    PreparaCampoGrafica = Strings.Left(Campo, comp)
                Else
                    PreparaCampoGrafica = Campo & StrDup(comp - Len(Campo), Caracter)
                End If

            End If
        Catch ex As Exception

        End Try
    End Function

    Public Function Arredondar(ByVal Num As Double, Optional ByVal casas As Integer = 0) As Double
        ' FormatNumber rounds to casas decimals as text, and that text is converted back to
        ' Double.
        Arredondar = FormatNumber(Num, casas)
    End Function
    Public Function LeftA(ByVal str As String, ByVal length As Integer) As String
        ' Math.Min keeps the cut inside the string, so shorter input comes back whole.
        LeftA = str.Substring(0, Math.Min(str.Length, length))
    End Function
End Class
