' Stand-in for the maker's billing routines (fiscal.Rotinas), which can't be had here: what the ICMS 115 and energy-file
' jobs ask of an invoice of the billing database. A module in namespace fiscal, so that frmGeracaoArquivos.ICMS115Item reaches it
' through "Imports fiscal.Rotinas" and the other forms (namespace fiscal.NET) through their enclosing namespace.
' Class codes (nf.codclas) as the program itself reads them (FrmConsultaIPIFaturas, PegaCodClasse): 0000-3999 industrial,
' 4000-4999 commercial (42xx transport, 43xx communication), 5xxx rural, 61xx-63xx public bodies, 64xx public lighting,
' 7xxx public service, 8xxx own consumption, 9xxx residential (9104-9106 low income). The tariff is characters 3-4 of
' nf.ta, the ANEEL subgroup ("B1", "A4" ...); tensao is the supply voltage in volts.
Namespace fiscal

    Public Module Rotinas

        ''' <summary>The CFOP of an energy sale to a consumer of that class (CFOP table 5.25x): industrial 5252, commercial 5253,
        ''' transport 5254, communication 5255, rural 5256, every other class (not a taxpayer) 5258.</summary>
        Public Function PegaCFOP(ByVal tarifa As String, ByVal classe As String) As String
            Dim codigo = CInt(Val(classe))
            Select Case codigo
                Case 0 To 3999 : Return "5252"
                Case 4200 To 4299 : Return "5254"
                Case 4300 To 4399 : Return "5255"
                Case 4000 To 4999 : Return "5253"
                Case 5000 To 5999 : Return "5256"
                Case Else : Return "5258"
            End Select
        End Function

        ''' <summary>The ICMS 115 voltage group: 01 A1, 02 A2, 03 A3, 04 A3a (30 to 44 kV), 05 A4, 06 AS, 07 B1, 08 B1 low income,
        ''' 09 B2, 12 B3, 13 B4; "00" for a tariff outside those.</summary>
        Public Function PegaCodGrupoTensao(ByVal tarifa As String, ByVal classe As String, ByVal tensao As String) As String
            Select Case UCase(Trim(tarifa))
                Case "A1" : Return "01"
                Case "A2" : Return "02"
                Case "A3" : Return If(Val(tensao) >= 30000 AndAlso Val(tensao) <= 44000, "04", "03")
                Case "A4" : Return "05"
                Case "AS" : Return "06"
                Case "B1" : Return If(Val(classe) >= 9104 AndAlso Val(classe) <= 9106, "08", "07")
                Case "B2" : Return "09"
                Case "B3" : Return "12"
                Case "B4" : Return "13"
                Case Else : Return "00"
            End Select
        End Function

        ''' <summary>The tariff group (prefix of `tarifa`.`num`) of a class. Which tariff the billing system gives each class
        ''' is not in the program nor in its tables, so no group is known: the callers then find no tariff and count 0.</summary>
        Public Function BuscaGrupoTar(ByVal classe As String) As String
            Return ""
        End Function

        ''' <summary>Each value an invoice's item list (nf.itensserv, "code?value$...;" per item, as modFaturamento.BuscaValorItem
        ''' reads it) gives for the items whose code starts with codigo, one per item, with a decimal comma; none when absent.</summary>
        Public Function buscaValoresItem(ByVal itens As String, ByVal codigo As String) As String()
            Dim valores As New List(Of String)
            For Each item In Split(itens & "", ";")
                Dim interrogacao = InStr(item, "?")
                If interrogacao = 0 OrElse Not Trim(Left(item, interrogacao - 1)).StartsWith(codigo) Then Continue For
                Dim valor = Mid(item, interrogacao + 1)
                If InStr(valor, "$") > 0 Then valor = Left(valor, InStr(valor, "$") - 1)
                valores.Add(Replace(Trim(valor), ".", ","))
            Next
            Return valores.ToArray()
        End Function

    End Module

End Namespace
