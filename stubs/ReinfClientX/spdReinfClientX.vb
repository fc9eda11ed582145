' Stand-in for the EFD-Reinf client component (COM, namespace ReinfClientX), which can't be had here. It builds
' the event XML from the TX2 text it is given, plain (no template, no schema validation); there is no signing
' certificate, so AssinarEvento returns the XML unsigned; there is no connection to the tax office's service, so
' a batch is never sent and no batch id or protocol number is ever given.
Imports System.Text.RegularExpressions
Imports System.Xml.Linq

Namespace ReinfClientX

    Public Interface spdReinfClientX
        Property CpfCnpjEmpregador As String
        Property VersaoManual As String
        Property DiretorioTemplates As String
        Property DiretorioEsquemas As String
        Property Ambiente As String
        Property NomeCertificado As String
        Sub ConfigurarSoftwareHouse(ByVal cnpj As String, ByVal token As String)
        Function GerarXMLporTx2(ByVal tx2 As String) As String
        Function AssinarEvento(ByVal xml As String) As String
        Function EnviarLoteEventos(ByVal xml As String) As IspdReinfRetEnviarLoteEventos
        Function ConsultarLoteEventos(ByVal idLote As String) As IspdReinfRetConsultarLoteEventos
    End Interface

    Public Interface IspdReinfRetEnviarLoteEventos
        ReadOnly Property IdLote As String
        ReadOnly Property Mensagem As String
    End Interface

    Public Interface IspdReinfRetConsultarLoteEventos
        ReadOnly Property NumeroProtocolo As String
        ReadOnly Property XmlEnviado As String
        ReadOnly Property XmlRetorno As String
    End Interface

    Public Class spdReinfClientXClass
        Implements spdReinfClientX

        ' Last digits of each event id, so that two events of the same second get different ids.
        Private _sequencia As Integer

        Public Property CpfCnpjEmpregador As String Implements spdReinfClientX.CpfCnpjEmpregador
        Public Property VersaoManual As String Implements spdReinfClientX.VersaoManual
        Public Property DiretorioTemplates As String Implements spdReinfClientX.DiretorioTemplates
        Public Property DiretorioEsquemas As String Implements spdReinfClientX.DiretorioEsquemas
        Public Property Ambiente As String Implements spdReinfClientX.Ambiente
        Public Property NomeCertificado As String Implements spdReinfClientX.NomeCertificado
        Public ReadOnly Property CnpjSoftwareHouse As String
        Public ReadOnly Property TokenSoftwareHouse As String

        Public Sub ConfigurarSoftwareHouse(ByVal cnpj As String, ByVal token As String) Implements spdReinfClientX.ConfigurarSoftwareHouse
            _CnpjSoftwareHouse = cnpj
            _TokenSoftwareHouse = token
        End Sub

        ''' <summary>
        ''' Turns the TX2 text into XML under a Reinf root. INCLUIR, ALTERAR or EXCLUIR followed by a name opens a
        ''' block (the outermost one is the event), SALVAR followed by the same name closes it and any block still
        ''' open inside it, and each name_N=value line becomes an element &lt;name&gt;value&lt;/name&gt; of the open
        ''' block. The _N suffix (the field's number in the layout) is dropped from every name. The event element
        ''' gets an id (ID, tpInsc, nrInsc padded with zeros to 14, date and time, sequence) and the action that
        ''' opened it.
        ''' </summary>
        Public Function GerarXMLporTx2(ByVal tx2 As String) As String Implements spdReinfClientX.GerarXMLporTx2
            Dim raiz As New XElement("Reinf")
            Dim abertos As New Stack(Of XElement)
            For Each linha In tx2.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.None)
                linha = linha.Trim()
                If linha = String.Empty Then Continue For
                Dim campo = Regex.Match(linha, "^([^=]+)=(.*)$")
                Dim bloco = Regex.Match(linha, "^(INCLUIR|ALTERAR|EXCLUIR|SALVAR)(\w+)$")
                If campo.Success Then
                    If abertos.Count = 0 Then Throw New FormatException("Campo fora de um bloco no TX2: " & linha)
                    abertos.Peek().Add(New XElement(SemNumero(campo.Groups(1).Value), campo.Groups(2).Value))
                ElseIf bloco.Success AndAlso bloco.Groups(1).Value <> "SALVAR" Then
                    Dim elemento As New XElement(SemNumero(bloco.Groups(2).Value))
                    If abertos.Count = 0 Then
                        elemento.SetAttributeValue("id", String.Empty)
                        elemento.SetAttributeValue("acao", bloco.Groups(1).Value)
                        raiz.Add(elemento)
                    Else
                        abertos.Peek().Add(elemento)
                    End If
                    abertos.Push(elemento)
                ElseIf bloco.Success Then
                    ' A SALVAR for a block that is not open (already closed with its event) changes nothing.
                    Dim nome = SemNumero(bloco.Groups(2).Value)
                    If abertos.Any(Function(aberto) aberto.Name.LocalName = nome) Then
                        Do Until abertos.Pop().Name.LocalName = nome
                        Loop
                    End If
                Else
                    Throw New FormatException("Linha inválida no TX2: " & linha)
                End If
            Next
            For Each evento In raiz.Elements()
                _sequencia += 1
                evento.SetAttributeValue("id", "ID" & evento.Element("tpInsc")?.Value & If(evento.Element("nrInsc")?.Value, "").PadRight(14, "0"c) &
                                         Date.Now.ToString("yyyyMMddHHmmss") & (_sequencia Mod 100000).ToString("00000"))
            Next
            Return raiz.ToString()
        End Function

        Private Shared Function SemNumero(ByVal nome As String) As String
            Return Regex.Replace(nome, "_\d+$", String.Empty)
        End Function

        ''' <summary>No signing certificate here: the XML comes back as it was given, unsigned.</summary>
        Public Function AssinarEvento(ByVal xml As String) As String Implements spdReinfClientX.AssinarEvento
            Return xml
        End Function

        Public Function EnviarLoteEventos(ByVal xml As String) As IspdReinfRetEnviarLoteEventos Implements spdReinfClientX.EnviarLoteEventos
            Return New RetornoSemEnvio
        End Function

        Public Function ConsultarLoteEventos(ByVal idLote As String) As IspdReinfRetConsultarLoteEventos Implements spdReinfClientX.ConsultarLoteEventos
            Return New RetornoSemEnvio
        End Function
    End Class

    ''' <summary>The answer to a send or a query: nothing was sent, so there is no batch id, protocol or XML.</summary>
    Friend Class RetornoSemEnvio
        Implements IspdReinfRetEnviarLoteEventos, IspdReinfRetConsultarLoteEventos

        Public ReadOnly Property IdLote As String = String.Empty Implements IspdReinfRetEnviarLoteEventos.IdLote
        Public ReadOnly Property Mensagem As String = "Lote não enviado: não há conexão com o serviço da EFD-Reinf neste ambiente." Implements IspdReinfRetEnviarLoteEventos.Mensagem
        Public ReadOnly Property NumeroProtocolo As String = String.Empty Implements IspdReinfRetConsultarLoteEventos.NumeroProtocolo
        Public ReadOnly Property XmlEnviado As String = String.Empty Implements IspdReinfRetConsultarLoteEventos.XmlEnviado
        Public ReadOnly Property XmlRetorno As String = String.Empty Implements IspdReinfRetConsultarLoteEventos.XmlRetorno
    End Class

End Namespace

' The callers' "Imports Interop.ReinfClientX" names the interop assembly that .NET makes for the COM component;
' nothing is used from it. The namespace must exist all the same, else that Imports fails (BC30389).
Namespace Interop.ReinfClientX
    Friend Module SemMembros
    End Module
End Namespace
