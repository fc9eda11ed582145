' Helper routines on the file-generation form, mostly reading the strBD_FatWin database through
' Consultar into ADODB recordsets. TarifaProporcional prices a billing period when a tariff change
' falls inside it, and can replace that price with tariff-flag (bandeira) amounts. It calls
' LeConfig for configured discount parameters and BuscaDataBD for the server clock, and it writes
' the form-level DataBandeiraInicio and DtBcoDados on each call. The other routines parse item
' strings, look up a code's conv 115 flag and class, pad fixed-width fields and map a class to a
' numeric code.
Imports Modulos.classPrincipal
Imports Modulos.classMySQL

Partial Public Class frmGeracaoArquivos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the tariff for the period weighted by days, or the average daily flag amount when
    ''' flag pricing applies, rounded to two decimals. aintTipoTarifa picks the value column: 0
    ''' valor, 1 valor_base_economica, 2 valor_sem_subsidio, 3 valor_tusd_fio_b. Any other number
    ''' leaves both base values at zero.
    ''' </summary>
    Public Function TarifaProporcional(ByVal adteLeitAnterior As Date, ByVal adteLeitAtual As Date,
                                ByVal astrCodTarifa As String, ByVal aintTipoBandeira As Integer,
                                Optional ByVal astrTexto As String = "", Optional ByVal aintTipoTarifa As Integer = 0) As Double
        ' Any exception inside is passed on to the caller. A missing DESCONTO_SP_DATA makes
        ' LeConfig return "-1", which CDate rejects, so that case also raises an exception.
        Try
            'CALCULA O VALOR DA TARIFA PROPORCIONAL, COM BASE NO PERIODO DE FATURAMENTO E A DATA DA  
            'ALERACAO DE TARIFAS NO. POR EXEMPLO : LEITURA ANTERIOR DE 12/10/06 E LEITURA ATUAL EM  
            '12/11/06, TOTALIZANDO 30 DIAS DE PERIODO DE FATURAMENTO. O AUMENTO EM QUESTAO OCORREU NO  
            'DIA 21/11/06. PRECISAMOS SEPARAR QUANTOS DIAS DO FATURAMENTO FORAM COBRADOS PELA TARIFA  
            'ANTIGA (1 A 20/11) E PELA NOVA(21 A 12/11), APLICANDO A PORCENTAGEM CORRESPONDENTE.
            Dim curValor As Double
            Dim dteDataNova As Date
            Dim dteLeitAnterior As Date
            Dim dteLeitAtual As Date
            Dim dteDataDesconto As Date
            Dim strSQL As String = String.Empty
            Dim regEACodigos As ADODB.Recordset = New ADODB.Recordset
            Dim lngQtdDiasNova As Long
            Dim lngQtdDiasAntiga As Long
            Dim dce, dca As Double
            Dim dor As Date
            Dim dteVigBandeira As Date
            Dim lngBandeira As Long
            Dim lngTipoBandeiraCodigo As Long

            Dim curValorAnterior, curValorAtual As Double
            Dim dteVigBandeiraAnterior As Date

            Dim dteBanVerBD As Date
            Dim curValorVerAux As Double
            Dim curValorVerBD As Double

            Dim curValorAmaAux As Double
            Dim curValorAmaBD As Double

            ' The flag section further down runs only once the database date has reached this
            ' start date.
            DataBandeiraInicio = CDate("2015-01-01")
            DtBcoDados = BuscaDataBD()
            strSQL = strSQL & "SELECT * "
            strSQL = strSQL & "FROM " & strBD_FatWin & ".tarifa "
            ' Backslashes and single quotes in the code are escaped MySQL-style before being
            ' embedded. At most the two latest rows referenced on or before the current reading
            ' are returned: the first is the current tariff and the second is the one it replaced.
            strSQL = strSQL & "WHERE num = '" & Replace(Replace(astrCodTarifa, "\", "\\"), "'", "\'") & "' "
            strSQL = strSQL & "AND NOT ISNULL(datanova) "
            strSQL = strSQL & "AND referencia <> '1951-01-01' "
            strSQL = strSQL & "AND referencia <= '" & Format(adteLeitAtual, "yyyy-MM-dd") & "' "
            strSQL = strSQL & "ORDER BY `referencia` DESC LIMIT 0, 2 "
            If Consultar(strSQL, regEACodigos, True, True) Then
                With regEACodigos
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            If aintTipoTarifa = 0 Then
                                curValorAtual = IIf(IsDBNull(.Fields("valor").Value), 0, .Fields("valor").Value)
                            ElseIf aintTipoTarifa = 1 Then
                                curValorAtual = IIf(IsDBNull(.Fields("valor_base_economica").Value), 0, .Fields("valor_base_economica").Value)
                            ElseIf aintTipoTarifa = 2 Then
                                curValorAtual = IIf(IsDBNull(.Fields("valor_sem_subsidio").Value), 0, .Fields("valor_sem_subsidio").Value)
                            ElseIf aintTipoTarifa = 3 Then
                                curValorAtual = IIf(IsDBNull(.Fields("valor_tusd_fio_b").Value), 0, .Fields("valor_tusd_fio_b").Value)
                            End If

                            ' These are the current row's amarela and vermelha values, each
                            ' falling back to the base value when it is null or zero.
                            ' curValorVerAux holds valor_amarela and curValorAmaAux holds
                            ' valor_vermelha.
                            curValorVerAux = IIf(IsDBNull(.Fields("valor_amarela").Value), 0, .Fields("valor_amarela").Value)
                            curValorAmaAux = IIf(IsDBNull(.Fields("valor_vermelha").Value), 0, .Fields("valor_vermelha").Value)

                            If curValorVerAux = 0 Then curValorVerAux = curValorAtual
                            If curValorAmaAux = 0 Then curValorAmaAux = curValorAtual

                            ' datanova of the current row is the day the new tariff starts, and it
                            ' splits the period below. With no rows it keeps the default Date, so
                            ' the whole period counts as new.
                            dteDataNova = IIf(IsDBNull(.Fields("datanova").Value), "1951-01-01", .Fields("datanova").Value)

                            ' With a single row there is nothing to move to, so the previous
                            ' values are read from the same row and both parts of the split get
                            ' the same price.
                            If .RecordCount = 2 Then .MoveNext()

                            If aintTipoTarifa = 0 Then
                                curValorAnterior = IIf(IsDBNull(.Fields("valor").Value), 0, .Fields("valor").Value)
                            ElseIf aintTipoTarifa = 1 Then
                                curValorAnterior = IIf(IsDBNull(.Fields("valor_base_economica").Value), 0, .Fields("valor_base_economica").Value)
                            ElseIf aintTipoTarifa = 2 Then
                                curValorAnterior = IIf(IsDBNull(.Fields("valor_sem_subsidio").Value), 0, .Fields("valor_sem_subsidio").Value)
                            ElseIf aintTipoTarifa = 3 Then
                                curValorAnterior = IIf(IsDBNull(.Fields("valor_tusd_fio_b").Value), 0, .Fields("valor_tusd_fio_b").Value)
                            End If

                            curValorVerBD = IIf(IsDBNull(.Fields("valor_amarela").Value), 0, .Fields("valor_amarela").Value)
                            curValorAmaBD = IIf(IsDBNull(.Fields("valor_vermelha").Value), 0, .Fields("valor_vermelha").Value)

                            If curValorVerBD = 0 Then curValorVerBD = curValorAnterior
                            If curValorAmaBD = 0 Then curValorAmaBD = curValorAnterior

                            ' The previous row's datanova bounds the days priced from the current
                            ' row in the first flag loop.
                            dteBanVerBD = IIf(IsDBNull(.Fields("datanova").Value), "1951-01-01", .Fields("datanova").Value)

                        End If
                        .Close()
                    End If
                End With

            End If

            ' DateValue drops any time of day from the previous reading, so day counts start at
            ' midnight. The current reading is used as passed.
            dteLeitAnterior = DateValue(adteLeitAnterior)
            dteLeitAtual = adteLeitAtual

            ' Example: previous reading 12/10, datanova 01/11 and current reading 11/11 give 10
            ' new days and 20 old days. When the period does not straddle datanova, weights of 0
            ' and 1 make the average return only the old or only the new value.
            If dteLeitAtual > dteDataNova And dteLeitAnterior < dteDataNova Then
                lngQtdDiasNova = CLng(DateDiff(DateInterval.Day, dteDataNova, dteLeitAtual).ToString)
                lngQtdDiasAntiga = CLng(DateDiff(DateInterval.Day, dteLeitAnterior, dteDataNova).ToString)
            ElseIf dteLeitAtual <= dteDataNova And dteLeitAnterior < dteDataNova Then
                lngQtdDiasNova = 0
                lngQtdDiasAntiga = 1
            Else
                lngQtdDiasNova = 1
                lngQtdDiasAntiga = 0
            End If

            ' For this one tariff code, before the configured DESCONTO_SP_DATA each value is first
            ' reduced by its own configured percentage and then prorated by days.
            If astrCodTarifa = "01B3201101" Then
                'Se está na data do rateio
                dteDataDesconto = CDate(Trim(LeConfig("DESCONTO_SP_DATA")))
                If BuscaDataBD() >= dteDataDesconto Then
                    curValor = ((curValorAtual * lngQtdDiasNova) + (curValorAnterior * lngQtdDiasAntiga)) / (lngQtdDiasNova + lngQtdDiasAntiga)
                Else
                    Dim DescontoAntigo As Integer
                    Dim DescontoNovo As Integer
                    DescontoAntigo = CInt(Trim(LeConfig("DESCONTO_SP_ANTIGO")))
                    DescontoNovo = CInt(Trim(LeConfig("DESCONTO_SP_NOVO")))
                    ' Example: current 100 at 10% and previous 80 at 20%, over 10 new and 20 old
                    ' days. dca = 90 / 30 * 10 = 30 and dce = 64 / 30 * 20 ≈ 42.67, so the total
                    ' is ≈ 72.67.
                    dca = curValorAtual - ((curValorAtual * DescontoNovo) / 100)
                    dca = (dca / (lngQtdDiasNova + lngQtdDiasAntiga)) * lngQtdDiasNova
                    dce = curValorAnterior - ((curValorAnterior * DescontoAntigo) / 100)
                    dce = (dce / (lngQtdDiasNova + lngQtdDiasAntiga)) * lngQtdDiasAntiga
                    curValor = dca + dce
                End If
            Else
                curValor = ((curValorAtual * lngQtdDiasNova) + (curValorAnterior * lngQtdDiasAntiga)) / (lngQtdDiasNova + lngQtdDiasAntiga)
            End If

            ' Flag type 3 skips flag pricing, and the tariff average above is then returned.
            If aintTipoBandeira <> 3 Then
                If DataBandeiraInicio <= DtBcoDados Then
                    strSQL = "SELECT * "
                    strSQL = strSQL & "FROM " & strBD_FatWin & ".bandeiras "
                    ' This fetches the flag in force at the current reading and the one before it.
                    ' A null idtipo_bandeira counts as type 1.
                    strSQL = strSQL & "WHERE vigencia <= '" & Format(adteLeitAtual, "yyyy-MM-dd") & "' "
                    strSQL = strSQL & "ORDER BY vigencia DESC LIMIT 0, 2 "
                    If Consultar(strSQL, regEACodigos, True, True) Then
                        With regEACodigos
                            If .State = ADODB.ObjectStateEnum.adStateOpen Then
                                If .RecordCount > 0 Then
                                    dteVigBandeira = IIf(IsDBNull(.Fields("vigencia").Value), "1951-01-01", .Fields("vigencia").Value)
                                    lngBandeira = IIf(IsDBNull(.Fields("idtipo_bandeira").Value), 1, .Fields("idtipo_bandeira").Value)

                                    If .RecordCount = 2 Then .MoveNext()

                                    dteVigBandeiraAnterior = IIf(IsDBNull(.Fields("vigencia").Value), "1951-01-01", .Fields("vigencia").Value)
                                    lngTipoBandeiraCodigo = IIf(IsDBNull(.Fields("idtipo_bandeira").Value), 1, .Fields("idtipo_bandeira").Value)


                                    ' A previous flag that began before 2015-01-01 gets type 3,
                                    ' which adds nothing in the day loop.
                                    If dteVigBandeiraAnterior < CDate("2015-01-01") Then lngTipoBandeiraCodigo = 3


                                End If
                                .Close()
                            End If
                        End With
                    End If

                    ' From here the tariff average is discarded and the result comes only from
                    ' flag values. Type 1 picks the valor_vermelha column, type 2 the
                    ' valor_amarela column, and any other type gives zero.
                    curValor = 0
                    dor = dteLeitAnterior

                    If lngQtdDiasNova = 1 And lngQtdDiasAntiga = 0 Then
                        curValor = IIf(lngBandeira = 1, curValorAmaAux,
                                IIf(lngBandeira = 2, curValorVerAux, 0))
                    ElseIf lngQtdDiasNova = 0 And lngQtdDiasAntiga = 1 Then
                        ' When the whole period is old, the previous row's values are used, but
                        ' they are still chosen by the current flag type.
                        curValor = IIf(lngBandeira = 1, curValorAmaBD,
                                IIf(lngBandeira = 2, curValorVerBD, 0))
                    Else
                        ' This walks the period one day at a time. Days from the previous flag's
                        ' start up to datanova add the previous row's value by the previous flag
                        ' type. Other days before the current flag's start but after the previous
                        ' row's datanova add the current row's value by the current flag. Days
                        ' that match neither add nothing.
                        While dor < dteVigBandeira Or dor < dteDataNova
                            If dor >= dteVigBandeiraAnterior And dor < dteDataNova Then
                                curValor = curValor + IIf(lngTipoBandeiraCodigo = 1, curValorAmaBD,
                                    IIf(lngTipoBandeiraCodigo = 2, curValorVerBD, 0))
                            ElseIf dor < dteVigBandeira And dor > dteBanVerBD Then
                                curValor = curValor + IIf(lngBandeira = 1, curValorAmaAux,
                                    IIf(lngBandeira = 2, curValorVerAux, 0))
                            End If
                            dor = dor.AddDays(1)
                        End While
                        ' The remaining days, from the later of the current flag start and
                        ' datanova up to but not including the current reading, add the current
                        ' row's value by the current flag.
                        While dor >= IIf(dteVigBandeira >= dteDataNova, dteVigBandeira, dteDataNova) And dor < dteLeitAtual
                            curValor = curValor + IIf(lngBandeira = 1, curValorAmaAux,
                                    IIf(lngBandeira = 2, curValorVerAux, 0))
                            dor = dor.AddDays(1)
                        End While
                    End If

                    ' Dividing by the period's total day count gives the average daily flag
                    ' amount. In the two single-side cases above the divisor is 1.
                    curValor = curValor / (lngQtdDiasNova + lngQtdDiasAntiga)

                End If
            End If

            ' Format rounds to two decimals before converting back, so 72.6667 becomes 72.67.
            TarifaProporcional = CDbl(Format(curValor, "#,##0.00"))
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Reads one parameter from the config table by nomepar. It returns the trimmed valorPar (empty
    ''' when null) when exactly one row matches, and "-1" when none or several match. It returns an
    ''' empty string when the query itself fails, and "-1" on any exception.
    ''' </summary>
    Public Function LeConfig(ByVal astrParametro As String) As String
        Try
            Dim strValor As String = String.Empty
            Dim strSQL As String = String.Empty
            Dim regEACodigos As ADODB.Recordset
            regEACodigos = New ADODB.Recordset
            strSQL = strSQL & "SELECT * "
            strSQL = strSQL & "FROM " & strBD_FatWin & ".config "
            strSQL = strSQL & "WHERE nomepar = '" & Replace(Replace(astrParametro, "\", "\\"), "'", "\'") & "';"
            If Consultar(strSQL, regEACodigos, True, True) Then
                With regEACodigos
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount = 1 Then
                            strValor = Trim(IIf(IsDBNull(.Fields("valorPar").Value), "", .Fields("valorPar").Value))
                        Else
                            strValor = "-1"
                        End If
                        .Close()
                    End If
                End With
            End If
            ' The recordset is normally closed already, and closing it again raises an ADO error.
            ' That error is discarded here so it cannot turn the result into "-1".
            Try
                If regEACodigos IsNot Nothing Then
                    regEACodigos.Close()
                End If
            Catch ex As Exception
            End Try

            LeConfig = strValor
        Catch ex As Exception
            LeConfig = -1
        End Try

    End Function

    ''' <summary>
    ''' Returns the database server's current date and time, so date checks follow the server clock
    ''' rather than the workstation's. It falls back to the local Now for null fields, no row, or
    ''' any exception.
    ''' </summary>
    Public Function BuscaDataBD() As Date
        Dim datData As Date
        Dim sqlSelect As String
        Dim sResultado As String
        Try
            Dim mit_rsSelect As ADODB.Recordset
            mit_rsSelect = New ADODB.Recordset

            sqlSelect = "SELECT CONVERT(CURRENT_DATE USING latin1) data_bd, "
            sqlSelect = sqlSelect & "CONVERT(CURRENT_TIME USING latin1) hora_bd"
            If Consultar(sqlSelect, mit_rsSelect, True, True) = True Then
                With mit_rsSelect
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            ' Date and time are read as separate fields and joined as text with a
                            ' space. The text is converted to Date on assignment to datData.
                            sResultado = CDate(IIf(IsDBNull(.Fields("data_bd").Value), Now(), .Fields("data_bd").Value))
                            sResultado += " " & IIf(IsDBNull(.Fields("hora_bd").Value), Now(), .Fields("hora_bd").Value)
                        Else
                            sResultado = Now()
                        End If
                        .Close()
                    End If

                End With
            End If

            datData = sResultado
            Try
                If mit_rsSelect IsNot Nothing Then
                    mit_rsSelect.Close()
                End If
            Catch ex As Exception
            End Try

        Catch ex As Exception
            datData = Now
        End Try
        Return datData
    End Function

    ''' <summary>
    ''' Parses one item from a delimited string starting at vPosicaoInicial. The code ends at "?",
    ''' the value runs up to "$" or ";", and when "$" comes before ";" the text between them is the
    ''' reference.
    ''' </summary>
    Private Sub BuscaItemNf(ByRef vPosicaoInicial As Integer, ByVal vItensFatura As String,
                            ByRef vCodigo As String, ByRef vCodValor As String, ByRef vCodRefer As String)
        Try
            Dim vPosicaoInicialFinal As Integer = 0
            Dim v1 As Integer = 0
            Dim vPosicaoInicialLeitura As Integer = 0

            vPosicaoInicialFinal = InStr(vPosicaoInicial, Trim(vItensFatura), "?")
            vPosicaoInicialLeitura = InStr(vPosicaoInicialFinal, vItensFatura, "$")
            v1 = InStr(vPosicaoInicialFinal, vItensFatura, ";")
            vCodigo = Mid(vItensFatura, vPosicaoInicial, vPosicaoInicialFinal - vPosicaoInicial)

            ' Example: "X?1,50$R;" from position 1 has "?" at 2, "$" at 7 and ";" at 9. That gives
            ' code "X", value "1,50" and reference "R".
            If vPosicaoInicialLeitura <= v1 And vPosicaoInicialLeitura > 0 Then
                vCodValor = Mid(vItensFatura, vPosicaoInicialFinal + 1, vPosicaoInicialLeitura - vPosicaoInicialFinal - 1)
                vCodRefer = Mid(vItensFatura, vPosicaoInicialLeitura + 1, v1 - 1 - vPosicaoInicialLeitura)
            Else
                vCodValor = Mid(vItensFatura, vPosicaoInicialFinal + 1, v1 - vPosicaoInicialFinal - 1)
                vCodRefer = String.Empty
            End If
            ' Decimal commas become points, so "1,50" is returned as "1.50".
            vCodValor = Replace(vCodValor, ",", ".")

            ' The position is passed back ByRef and points at the ";" that ended this item. Errors
            ' are swallowed, leaving the outputs as far as they were set.
            vPosicaoInicial = v1

        Catch ex As Exception
        End Try
    End Sub

    'Esta function devolve se o codigo é item com flag conv 115
    Private Function PegaFlgConv115Codigo(ByVal vCodigo As String, ByRef vClasIte As String) As String
        ' The first matching row in codigos gives the flag (null becomes "N") and sets vClasIte
        ' (null becomes "0699"). No row gives "N" and "0699". If the query fails, the result is
        ' empty and vClasIte is left unchanged.
        Try
            Dim lcldbTemp As String = String.Empty
            Dim lcldbStr As String = String.Empty
            Dim vrsCodigo As ADODB.Recordset
            vrsCodigo = New ADODB.Recordset

            lcldbStr = "SELECT * "
            lcldbStr = lcldbStr & "FROM " & strBD_FatWin & ".codigos "
            lcldbStr = lcldbStr & "WHERE num = '" & Replace(Replace(vCodigo, "\", "\\"), "'", "\'") & "' "
            If Consultar(lcldbStr, vrsCodigo, True, True) = True Then
                With vrsCodigo
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            lcldbTemp = Trim(IIf(IsDBNull(.Fields("flgconv115").Value), "N", .Fields("flgconv115").Value))
                            vClasIte = Trim(IIf(IsDBNull(.Fields("clasconv115").Value), "0699", .Fields("clasconv115").Value))
                        Else
                            lcldbTemp = "N"
                            vClasIte = "0699"
                        End If
                        .Close()
                    End If
                End With
            End If
            Return lcldbTemp

        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Builds a field of comp characters. Type 0 strips commas and points and puts the padding from
    ''' LeftA before the value. Type 1 puts the padding after the value. Longer values are cut to
    ''' comp through LeftA, and any other type returns Nothing. Caracter must be numeric text
    ''' because it passes through CInt.
    ''' </summary>
    Public Function PreparaCampo(ByVal Campo As String, ByVal tipo_campo As Integer, ByVal comp As Integer, ByVal Caracter As String) As String
        Try

            Campo = Trim(Campo)

            If tipo_campo = 0 Then
                Campo = Replace(Campo, ",", "")
                Campo = Replace(Campo, ".", "")

                ' Example: "1.234,50" with comp 8 becomes "123450", which has 6 characters, so
                ' LeftA is asked for 2 padding positions.
                If Len(Campo) > comp Then
                    PreparaCampo = LeftA(Campo, comp)
                Else
                    PreparaCampo = LeftA(comp - Len(Campo), CInt(Caracter)) & Campo
                End If

            End If

            If tipo_campo = 1 Then

                ' An empty text field becomes one space, so the field holds one character plus
                ' comp minus 1 of padding.
                If Campo = "" Then
                    Campo = " "
                End If

                If Len(Campo) > comp Then
                    PreparaCampo = LeftA(Campo, comp)
                Else
                    PreparaCampo = Campo & LeftA(comp - Len(Campo), CInt(Caracter))
                End If

            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Maps the leading characters of a class to a code from "1" to "8".
    ''' </summary>
    Private Function PegaCodClasse(ByVal vClasse As String) As String
        Dim lclCodClasse As String

        Try

            ' The string comparison below sends a class starting with 0 to 3, or an empty class,
            ' to "4". A class starting with 6 other than 61 to 64 matches no branch and returns
            ' Nothing.
            If Strings.Left(vClasse, 1) = "4" Then
                lclCodClasse = "1"
            ElseIf Strings.Left(vClasse, 1) = "8" Then
                lclCodClasse = "2"
            ElseIf Strings.Left(vClasse, 2) = "64" Then
                lclCodClasse = "3"
            ElseIf Strings.Left(vClasse, 1) < "4" Then
                lclCodClasse = "4"
            ElseIf Strings.Left(vClasse, 2) = "61" Or Strings.Left(vClasse, 2) = "62" Or
                    Strings.Left(vClasse, 2) = "63" Then
                lclCodClasse = "5"
            ElseIf Strings.Left(vClasse, 1) = "9" Then
                lclCodClasse = "6"
            ElseIf Strings.Left(vClasse, 1) = "5" Then
                lclCodClasse = "7"
            ElseIf Strings.Left(vClasse, 1) = "7" Then
                lclCodClasse = "8"
            End If

            PegaCodClasse = lclCodClasse

        Catch ex As Exception
        End Try
    End Function

End Class
