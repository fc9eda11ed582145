' Reads an XML file and returns the first attribute of the first child under the first loteEventos
' or Reinf element, or ERRO on any failure.
Imports System.Xml
Imports Interop.ReinfClientX
Imports Modulos.Funcoes_EFD


Partial Public Class FrmGeracaoArquivoEFDReinf
    Inherits System.Windows.Forms.Form

    Public Function ObterIdentificacaoEvento(ByVal var_nome_completo As String) As String
        Try
            Dim xmlDoc As New XmlDocument()
            ' With no resolver, external DTDs and entities are not fetched while loading.
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(var_nome_completo)
            Dim loteList As XmlNodeList = xmlDoc.GetElementsByTagName("loteEventos")
            ' A missing element, child or attribute yields Nothing and throws, landing in the
            ' catch.
            Return loteList.Item(0).FirstChild.Attributes(0).InnerXml
        Catch ex As Exception
            Return "ERRO"
        End Try
    End Function
    Public Function ObterIdentificacaoEventoReinf(ByVal var_nome_completo As String) As String
        Try
            Dim xmlDoc As New XmlDocument()
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(var_nome_completo)
            Dim reinfList As XmlNodeList = xmlDoc.GetElementsByTagName("Reinf")
            Return reinfList.Item(0).FirstChild.Attributes(0).InnerXml
        Catch ex As Exception
            Return "ERRO"
        End Try
    End Function
End Class
