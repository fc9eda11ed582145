' Reads tariffs, tariff flags and configuration values from the billing database and builds
' fixed-width fields for an ICMS 115 output file. TarifaProporcional is the central routine. It
' averages the newest tariff and the one before it over the days of a reading period, or charges a
' flag surcharge day by day. It calls LeConfig for the discount settings and writes the database
' server time into the form's DtBcoDados. BuscaItemNf walks an invoice item string one item per
' call and passes the next start position back through its ByRef argument. PreparaCampo,
' PreparaCampoGrafica and LeftA pad or cut values to the file's fixed field widths.
Imports Modulos.classPrincipal
Imports Modulos.classMySQL

Partial Public Class frmGeracaoArquivoICMS115
    Inherits Form

    ''' <summary>
    ''' Returns the tariff value for the period from adteLeitAnterior to adteLeitAtual, rounded to
    ''' two decimals. A failed query, and any other error, is rethrown to the caller. aintTipoTarifa
    ''' picks the tariff column: 0 is valor, 1 is valor_base_economica, 2 is valor_sem_subsidio and
    ''' 3 is valor_tusd_fio_b. When aintTipoBandeira is not 3, the result comes from the flag values
    ''' instead of the plain tariff.
    ''' </summary>
    Public Function TarifaProporcional(adteLeitAnterior As Date, adteLeitAtual As Date, astrCodTarifa As String, _
                                       aintTipoBandeira As Integer, Optional astrTexto As String = "", _
                                       Optional aintTipoTarifa As Integer = 0) As Double
        '============================================================
        'Pega tarifa proporcional ao período de leitura
        '============================================================

        Dim strSQL As String = String.Empty

        ' The same recordset object is reused for the tariff query and later for the flag query,
        ' and it is closed after each one.
        Dim rs As New ADODB.Recordset

        Dim dblValorTarifa As Double = 0.0

        Dim dblValorLinha As Double = 0.0
        Dim dteDataLinha As Date
        Dim dblValorLinhaAntes As Double = 0.0
        Dim dteDataLinhaAntes As Date

        Dim lngDias As Long
        Dim lngDiasAntes As Long

        Dim dblValorAmarela As Double = 0.0
        Dim dblValorAmarelaAntes As Double = 0.0
        Dim dblValorVermelha As Double = 0.0
        Dim dblValorVermelhaAntes As Double = 0.0

        Dim dteDataTarifa As Date
        Dim dtefim_timestamp As Date
        Dim dTexto As Date

        Try

            '1 - Pega tarifas
            Me.DataBandeiraInicio = CDate("2020-01-01") 'obtém a data
            ' Database server time is used, not the local clock. It gates both the discount branch
            ' and the flag branch.
            Me.DtBcoDados = GetDataHoraMySQL()

            strSQL = "SELECT * "
            strSQL = strSQL & "FROM `" & strBD_Faturamento & "`.`tarifa` "
            strSQL = strSQL & "WHERE `num` = '" & Replace(Replace(astrCodTarifa, "\", "\\"), "'", "\'") & "' "
            strSQL = strSQL & "AND NOT ISNULL(`datanova`) "
            strSQL = strSQL & "AND `referencia` <> '1951-01-01' "
            strSQL = strSQL & "AND `referencia` <= '" & Format(adteLeitAtual, "yyyy-MM-dd") & "' "
            ' The newest row in effect at the end of the reading comes first. The row before it,
            ' if one exists, is the tariff that was in effect before the change.
            strSQL = strSQL & "ORDER BY `referencia` DESC LIMIT 0, 2 "

            If (Consultar(strSQL, rs, True, True)) Then

                With rs

                    If .State = ADODB.ObjectStateEnum.adStateOpen Then

                        If .RecordCount > 0 Then

                            ' Any aintTipoTarifa outside 0 to 3 leaves the base value at 0.
                            Select Case aintTipoTarifa
                                Case 0
                                    dblValorLinha = IIf(IsDBNull(.Fields("valor").Value), 0, .Fields("valor").Value)
                                Case 1
                                    dblValorLinha = IIf(IsDBNull(.Fields("valor_base_economica").Value), 0, .Fields("valor_base_economica").Value)
                                Case 2
                                    dblValorLinha = IIf(IsDBNull(.Fields("valor_sem_subsidio").Value), 0, .Fields("valor_sem_subsidio").Value)
                                Case 3
                                    dblValorLinha = IIf(IsDBNull(.Fields("valor_tusd_fio_b").Value), 0, .Fields("valor_tusd_fio_b").Value)

                            End Select

                            dblValorAmarela = IIf(IsDBNull(.Fields("valor_amarela").Value), 0, .Fields("valor_amarela").Value)
                            dblValorVermelha = IIf(IsDBNull(.Fields("valor_vermelha").Value), 0, .Fields("valor_vermelha").Value)
                            ' A zero or null flag value falls back to the plain tariff value, so a
                            ' row with no flag prices charges the base tariff under every flag.
                            If dblValorAmarela = 0 Then dblValorAmarela = dblValorLinha
                            If dblValorVermelha = 0 Then dblValorVermelha = dblValorLinha
                            ' If no row comes back, dteDataTarifa keeps the default Date, so the
                            ' period is treated as starting after the tariff change.
                            dteDataTarifa = IIf(IsDBNull(.Fields("datanova").Value), "1951-01-01", .Fields("datanova").Value)

                            ' With only one row, the cursor stays put and the "before" values are
                            ' read from that same row, so both halves of the average use the same
                            ' tariff.
                            If .RecordCount = 2 Then
                                .MoveNext()
                            End If

                            Select Case aintTipoTarifa
                                Case 0
                                    dblValorLinhaAntes = IIf(IsDBNull(.Fields("valor").Value), 0, .Fields("valor").Value)
                                Case 1
                                    dblValorLinhaAntes = IIf(IsDBNull(.Fields("valor_base_economica").Value), 0, .Fields("valor_base_economica").Value)
                                Case 2
                                    dblValorLinhaAntes = IIf(IsDBNull(.Fields("valor_sem_subsidio").Value), 0, .Fields("valor_sem_subsidio").Value)
                                Case 3
                                    dblValorLinhaAntes = IIf(IsDBNull(.Fields("valor_tusd_fio_b").Value), 0, .Fields("valor_tusd_fio_b").Value)

                            End Select

                            dblValorAmarelaAntes = IIf(IsDBNull(.Fields("valor_amarela").Value), 0, .Fields("valor_amarela").Value)
                            dblValorVermelhaAntes = IIf(IsDBNull(.Fields("valor_vermelha").Value), 0, .Fields("valor_vermelha").Value)
                            If dblValorAmarelaAntes = 0 Then dblValorAmarelaAntes = dblValorLinhaAntes
                            If dblValorVermelhaAntes = 0 Then dblValorVermelhaAntes = dblValorLinhaAntes
                            dteDataLinhaAntes = IIf(IsDBNull(.Fields("datanova").Value), "1951-01-01", .Fields("datanova").Value)

                        End If

                        .Close()

                    End If

                End With

            Else

                ' A failed query goes to the caller like any other failure, not as a zero tariff.
                Throw New Exception("Erro ao buscar a tarifa " & astrCodTarifa & ", não é possível prosseguir.")

            End If

            '2 - Pega proporcionalmente
            dteDataLinha = DateValue(CDate(adteLeitAnterior))
            ' The start date is reduced to its date part, but the end keeps any time of day it
            ' carries.
            dtefim_timestamp = adteLeitAtual
            ' There are three cases: the reading period spans the tariff change, lies wholly
            ' before it, or starts on or after it. The last two give weights of 0/1 or 1/0, so
            ' only one tariff counts.
            If dtefim_timestamp > dteDataTarifa And dteDataLinha < dteDataTarifa Then

                ' DateDiff returns its second date minus its first, so both counts are negative
                ' here and the signs cancel in the average. Example: reading from Jan 10 to Feb 9
                ' with a change on Jan 25 gives lngDias = -15 and lngDiasAntes = -15. The average
                ' is then (new*-15 + old*-15) / -30.
                lngDias = DateDiff(DateInterval.Day, dtefim_timestamp, dteDataTarifa).ToString
                lngDiasAntes = DateDiff(DateInterval.Day, dteDataTarifa, dteDataLinha).ToString

            ElseIf dtefim_timestamp <= dteDataTarifa And dteDataLinha < dteDataTarifa Then

                lngDias = 0
                lngDiasAntes = 1

            Else

                lngDias = 1
                lngDiasAntes = 0

            End If

            If astrCodTarifa = "01B3201101" Then

                ' The discount split applies only to this one tariff code, and only while the
                ' server date is before the configured cutoff.
                dTexto = CDate(Trim(LeConfig("DESCONTO_SP_DATA")))

                If DtBcoDados < dTexto Then

                    Dim vDescontoSPAntigo As Integer
                    Dim vDescontoSPNovo As Integer

                    vDescontoSPAntigo = CInt(Trim(LeConfig("DESCONTO_SP_ANTIGO")))
                    vDescontoSPNovo = CInt(Trim(LeConfig("DESCONTO_SP_NOVO")))

                    Dim Valor1 As Double
                    Dim Valor2 As Double

                    ' Até 2019-12-31 será utilizado os descontos antigo e após 2020-01-01 será utilizado os novos descontos
                    Valor2 = dblValorLinha - (dblValorLinha * vDescontoSPNovo) / 100
                    ' Example: value 100 with a new discount of 10 gives 90. With lngDias = -15
                    ' out of a total of -30, that contributes 45. The old tariff, with its own
                    ' discount, fills the other share.
                    Valor2 = Valor2 / (lngDias + lngDiasAntes) * lngDias
                    Valor1 = dblValorLinhaAntes - ((dblValorLinhaAntes * vDescontoSPAntigo) / 100)
                    Valor1 = Valor1 / (lngDias + lngDiasAntes) * lngDiasAntes
                    dblValorTarifa = Valor2 + Valor1

                Else

                    ' This is a plain day-weighted average of the two tariffs, using the weights
                    ' chosen above.
                    dblValorTarifa = (dblValorLinha * lngDias + dblValorLinhaAntes * lngDiasAntes) / (lngDias + lngDiasAntes)

                End If

            Else

                dblValorTarifa = (dblValorLinha * lngDias + dblValorLinhaAntes * lngDiasAntes) / (lngDias + lngDiasAntes)

            End If

            'So existe na aneel mesmo de 2015 em diante
            If aintTipoBandeira <> 3 Then
                ' The flag calculation runs only when the server date is on or after
                ' DataBandeiraInicio, which is set just above to 2020-01-01.
                If Me.DataBandeiraInicio <= DtBcoDados Then

                    Dim intTipo_Band As Long = 0
                    Dim dteVigencia As Date
                    Dim intTipo_Band_Ant As Long = 0
                    Dim dteVigencia_Ant As Date
                    Dim dteDTFIMLeitatual As Date

                    'Pega bandeiras
                    strSQL = "SELECT * "
                    strSQL = strSQL & "FROM `" & strBD_Faturamento & "`.`bandeiras` "
                    strSQL = strSQL & "WHERE `vigencia` <= '" & Format(adteLeitAtual, "yyyy-MM-dd") & "' "
                    ' Up to two flag periods are read, newest first, all starting on or before the
                    ' end of the reading.
                    strSQL = strSQL & "ORDER BY `vigencia` DESC LIMIT 0, 2 "

                    If (Consultar(strSQL, rs, True, True)) Then

                        With rs

                            If .State = ADODB.ObjectStateEnum.adStateOpen Then

                                If .RecordCount > 0 Then

                                    dteVigencia = IIf(IsDBNull(.Fields("vigencia").Value), "1951-01-01", .Fields("vigencia").Value)
                                    ' A null flag type counts as type 1.
                                    intTipo_Band = IIf(IsDBNull(.Fields("idtipo_bandeira").Value), 1, .Fields("idtipo_bandeira").Value)

                                    ' With one row, the previous flag period repeats the current
                                    ' one.
                                    If .RecordCount = 2 Then
                                        .MoveNext()
                                    End If

                                    dteVigencia_Ant = IIf(IsDBNull(.Fields("vigencia").Value), "1951-01-01", .Fields("vigencia").Value)
                                    intTipo_Band_Ant = IIf(IsDBNull(.Fields("idtipo_bandeira").Value), 1, .Fields("idtipo_bandeira").Value)

                                    ' A previous flag period dated before 2015 is forced to type
                                    ' 3, which adds nothing in the loops below.
                                    If dteVigencia_Ant < CDate("2015-01-01") Then
                                        intTipo_Band_Ant = 3
                                    End If

                                End If

                                .Close()

                            End If

                        End With

                    Else

                        Throw New Exception("Erro ao buscar as bandeiras, não é possível prosseguir.")

                    End If

                    'Pega proporcionalmente
                    dblValorTarifa = 0
                    ' The result is reset to zero here, so the tariff average above is discarded.
                    ' From here on, only flag values are summed, starting on the reading's first
                    ' day.
                    dteDTFIMLeitatual = dteDataLinha

                    ' In the one-sided cases the divisor below is 1. The result is then one flag
                    ' price: valor_vermelha for type 1, valor_amarela for type 2, and 0 for any
                    ' other type.
                    If lngDias = 1 And lngDiasAntes = 0 Then

                        dblValorTarifa = IIf(intTipo_Band = 1, dblValorVermelha, _
                                                IIf(intTipo_Band = 2, dblValorAmarela, 0))

                    ElseIf lngDias = 0 And lngDiasAntes = 1 Then

                        dblValorTarifa = IIf(intTipo_Band = 1, dblValorVermelhaAntes, _
                                                 IIf(intTipo_Band = 2, dblValorAmarelaAntes, 0))

                    Else

                        ' The first loop covers the days before both the current flag start and
                        ' the tariff change. Each day adds one flag price: the old tariff under
                        ' the previous flag while the day is before the tariff change, or
                        ' otherwise the new tariff under the current flag while the day is before
                        ' that flag's start.
                        While dteDTFIMLeitatual < dteVigencia Or dteDTFIMLeitatual < dteDataTarifa

                            If dteDTFIMLeitatual >= dteVigencia_Ant And dteDTFIMLeitatual < dteDataTarifa Then

                                dblValorTarifa = dblValorTarifa + IIf(intTipo_Band_Ant = 1, dblValorVermelhaAntes, _
                                                         IIf(intTipo_Band_Ant = 2, dblValorAmarelaAntes, 0))

                            ElseIf dteDTFIMLeitatual < dteVigencia And dteDTFIMLeitatual > dteDataLinhaAntes Then

                                dblValorTarifa = dblValorTarifa + IIf(intTipo_Band = 1, dblValorVermelha, _
                                                         IIf(intTipo_Band = 2, dblValorAmarela, 0))

                            End If
                            dteDTFIMLeitatual = dteDTFIMLeitatual.AddDays(1)
                        End While

                        ' The second loop adds the new tariff under the current flag for each day
                        ' from the later of the flag start and the tariff change up to the day
                        ' before the reading end.
                        While dteDTFIMLeitatual >= IIf(dteVigencia >= dteDataTarifa, dteVigencia, dteDataTarifa) And _
                                                dteDTFIMLeitatual < dtefim_timestamp

                            dblValorTarifa = dblValorTarifa + IIf(intTipo_Band = 1, dblValorVermelha, _
                                                         IIf(intTipo_Band = 2, dblValorAmarela, 0))

                            dteDTFIMLeitatual = dteDTFIMLeitatual.AddDays(1)

                        End While

                    End If

                    ' In the split case the weights sum to minus the period length. Abs turns it
                    ' into the day count, for example 30, so the loop total becomes a daily
                    ' average.
                    dblValorTarifa = dblValorTarifa / Math.Abs(lngDias + lngDiasAntes)

                End If
            End If

            ' Formatting to "#,##0.00" and assigning back to the Double return value rounds the
            ' result to two decimals.
            TarifaProporcional = Format(dblValorTarifa, "#,##0.00")

        Catch ex As Exception

            ' Any failure, including an unparsable DESCONTO_SP_DATA, goes to the caller, so a
            ' missing tariff is not written as a zero one.
            Throw

        End Try

    End Function

    ''' <summary>
    ''' Returns the trimmed valorPar of the configuracoes row named astrParametro. It returns "-1"
    ''' when zero or several rows match, or when an error occurs, and an empty string when the query
    ''' fails.
    ''' </summary>
    Public Function LeConfig(ByVal astrParametro As String) As String

        Try

            Dim strRet As String = String.Empty
            Dim strSQL As String = String.Empty

            Dim rs As New ADODB.Recordset

            strSQL = strSQL & "SELECT * "
            strSQL = strSQL & "FROM `" & strBD_Faturamento & "`.`configuracoes` "
            strSQL = strSQL & "WHERE `nome` = '" & Replace(Replace(astrParametro, "\", "\\"), "'", "\'") & "';"

            If (Consultar(strSQL, rs, True, True)) Then

                With rs

                    If .State = ADODB.ObjectStateEnum.adStateOpen Then

                        If .RecordCount = 1 Then

                            strRet = Trim(IIf(IsDBNull(.Fields("valorPar").Value), "", .Fields("valorPar").Value))

                        Else

                            strRet = "-1"

                        End If

                        .Close()

                    End If

                End With

            End If

            ' The recordset is usually closed already, so the error from this second Close is
            ' swallowed on purpose.
            Try
                If Not rs Is Nothing Then
                    rs.Close()
                End If
            Catch ex As Exception

            End Try

            LeConfig = strRet

        Catch ex As Exception

            LeConfig = -1

        End Try

    End Function

    ''' <summary>
    ''' Parses one item of the form code?value;  or code?value$reference; starting at
    ''' vPosicaoInicial, a 1-based position. Example: in "A1?12,50$X;", starting at 1, "?" is at 3,
    ''' "$" at 9 and ";" at 11. That gives code "A1", value "12.50" and reference "X".
    ''' </summary>
    Private Sub BuscaItemNf(ByRef vPosicaoInicial As Integer, ByVal vItensFatura As String, _
                            ByRef vCodigo As String, ByRef vCodValor As String, ByRef vCodRefer As String)
        Try

            Dim vPosicaoFinal As Integer = 0
            Dim vPosicaoFinal2 As Integer = 0
            Dim vPosicaoSeparacaoValorReferencia As Integer = 0

            ' The "?" is searched in the trimmed string, while "$" and ";" are searched in the
            ' untrimmed one. Positions only agree when the string has no leading spaces.
            vPosicaoFinal = InStr(vPosicaoInicial, Trim(vItensFatura), "?", CompareMethod.Binary) 'Verifica posição final do Código Item
            vPosicaoSeparacaoValorReferencia = InStr(vPosicaoFinal, vItensFatura, "$") 'Verifica qual a posição do separador de valor - referência
            vPosicaoFinal2 = InStr(vPosicaoFinal, vItensFatura, ";") 'Verifica posição do final desta linha de item

            vCodigo = Mid(vItensFatura, vPosicaoInicial, vPosicaoFinal - vPosicaoInicial) 'Pega código do Item (tarifa por exemplo)
            ' A "$" found after this item's ";" belongs to a later item, so this item is taken as
            ' having no reference.
            If vPosicaoSeparacaoValorReferencia <= vPosicaoFinal2 And vPosicaoSeparacaoValorReferencia > 0 Then

                vCodValor = Mid(vItensFatura, vPosicaoFinal + 1, (vPosicaoSeparacaoValorReferencia - vPosicaoFinal - 1)) 'Pega o Valor deste Item
                vCodRefer = Mid(vItensFatura, vPosicaoSeparacaoValorReferencia + 1, (vPosicaoFinal2 - 1) - vPosicaoSeparacaoValorReferencia) 'Pega a referencia deste ITEM

            Else

                vCodValor = Mid(vItensFatura, vPosicaoFinal + 1, vPosicaoFinal2 - vPosicaoFinal - 1) 'Pega o Valor deste Item
                vCodRefer = String.Empty 'Pega a referencia deste ITEM

            End If

            ' The decimal comma becomes a point in the value string.
            vCodValor = vCodValor.Replace(",", ".")
            ' The next start is the ";" itself, not the character after it. If the caller passes
            ' it back unchanged, the next code begins with ";".
            vPosicaoInicial = vPosicaoFinal2 'Verifica qual vai ser a posição inicial do próximo Item

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Returns the flgconv115 flag of code vCodigo and puts clasconv115 into vClasIte. An unknown
    ''' code gives "N" and "0699". A failed query returns an empty string and leaves vClasIte
    ''' untouched.
    ''' </summary>
    Private Function PegaFlgConv115Codigo(ByVal vCodigo As String, ByRef vClasIte As String) As String

        Try
            Dim vClasSql As String = String.Empty
            Dim sqlConv As String = String.Empty
            Dim rsConv As New ADODB.Recordset

            sqlConv = "SELECT * "
            sqlConv = sqlConv & "FROM `" & strBD_Faturamento & "`.`codigos` "
            sqlConv = sqlConv & "WHERE `num` = '" & Replace(Replace(vCodigo, "\", "\\"), "'", "\'") & "' "

            If Consultar(sqlConv, rsConv, True, True) Then

                If rsConv.State = ADODB.ObjectStateEnum.adStateOpen Then

                    If rsConv.RecordCount > 0 Then

                        ' Null columns fall back to the same defaults used for an unknown code.
                        vClasSql = Trim(IIf(IsDBNull(rsConv.Fields("flgconv115").Value), "N", rsConv.Fields("flgconv115").Value))

                        vClasIte = Trim(IIf(IsDBNull(rsConv.Fields("clasconv115").Value), "0699", rsConv.Fields("clasconv115").Value))

                    Else

                        vClasSql = "N"
                        vClasIte = "0699"

                    End If

                    rsConv.Close()

                End If

            End If

            PegaFlgConv115Codigo = vClasSql
        Catch ex As Exception
            ' On an error only the return value is reset, and vClasIte keeps whatever it already
            ' held.
            PegaFlgConv115Codigo = ""
        End Try

    End Function

#Region "Funções Aproveitadas da GeraEDI"

    ''' <summary>
    ''' Builds a fixed-width field of exactly comp characters. Type 0 is numeric: separators are
    ''' removed and the value is left-padded with Caracter, so "1.234,56" with comp 10 and "0" gives
    ''' "0000123456". Type 1 is text and is right-padded. Any other type gives an empty string.
    ''' </summary>
    Public Function PreparaCampo(ByVal Campo As String, ByVal tipo_campo As Integer, ByVal comp As Integer, ByVal Caracter As String) As String

        Try

            Dim Saida As String = String.Empty
            Campo = Trim(Campo)

            If tipo_campo = 0 Then

                Campo = Replace(Campo, ",", "")
                Campo = Replace(Campo, ".", "")

                ' Longer numbers keep their leftmost digits, so the low-order digits are cut.
                If Len(Campo) > comp Then

                    Saida = LeftA(Campo, comp)

                Else

                    Saida = StrDup(comp - Len(Campo), Caracter) & Campo

                End If

            Else
                Saida = String.Empty
            End If

            If tipo_campo = 1 Then

                ' Empty text becomes one space, so the field is the space followed by padding.
                If Campo = String.Empty Then

                    Campo = " "

                End If

                ' A negative comp makes LeftA throw, and the catch then returns an empty string.
                If Len(Campo) > comp Then

                    Saida = LeftA(Campo, comp)

                Else

                    Saida = Campo & StrDup(comp - Len(Campo), Caracter)

                End If

            End If

            PreparaCampo = Saida

        Catch ex As Exception

            PreparaCampo = String.Empty

        End Try

    End Function

    ''' <summary>
    ''' Maps a class code to a one-character code by its first characters. The order of the tests
    ''' matters: "4" is matched before the general "less than 4" test, and "64" before the other 6x
    ''' codes. "60" and "65" to "69" fall through to an empty string.
    ''' </summary>
    Private Function PegaCodClasse(ByVal vClasse As String) As String

        Try

            If Strings.Left(vClasse, 1) = "4" Then

                PegaCodClasse = "1"

            ElseIf Strings.Left(vClasse, 1) = "8" Then

                PegaCodClasse = "2"

            ElseIf Strings.Left(vClasse, 2) = "64" Then

                PegaCodClasse = "3"

            ElseIf Strings.Left(vClasse, 1) < "4" Then

                ' The string comparison also catches an empty or Nothing class, because "" sorts
                ' before "4", so those give "4".
                PegaCodClasse = "4"

            ElseIf Strings.Left(vClasse, 2) = "61" Or Strings.Left(vClasse, 2) = "62" Or Strings.Left(vClasse, 2) = "63" Then

                PegaCodClasse = "5"

            ElseIf Strings.Left(vClasse, 1) = "9" Then

                PegaCodClasse = "6"

            ElseIf Strings.Left(vClasse, 1) = "5" Then

                PegaCodClasse = "7"

            ElseIf Strings.Left(vClasse, 1) = "7" Then

                PegaCodClasse = "8"

            Else

                PegaCodClasse = ""

            End If

        Catch ex As Exception

            PegaCodClasse = ""

        End Try

    End Function

    ''' <summary>
    ''' Works like PreparaCampo, except that empty text is not turned into a space, so a type 1
    ''' field can be all padding. It also cuts with Strings.Left.
    ''' </summary>
    Private Function PreparaCampoGrafica(ByVal Campo As String, ByVal tipo_campo As Integer, ByVal comp As Integer, ByVal Caracter As String) As String

        Try

            Dim Saida As String = ""

            Campo = Trim(Campo)
            If tipo_campo = 0 Then

                Campo = Replace(Campo, ",", "")
                Campo = Replace(Campo, ".", "")

                If Len(Campo) > comp Then

                    Saida = Strings.Left(Campo, comp)

                Else

                    Saida = StrDup(comp - Len(Campo), Caracter) & Campo

                End If
            Else
                Saida = String.Empty
            End If

            If tipo_campo = 1 Then

                If Len(Campo) >= comp Then

                    Saida = Strings.Left(Campo, comp)

                Else

                    Saida = Campo & StrDup(comp - Len(Campo), Caracter)

                End If

            End If

            PreparaCampoGrafica = Saida


        Catch ex As Exception

            PreparaCampoGrafica = String.Empty

        End Try

    End Function

    ''' <summary>
    ''' Rounds by formatting Num to casas decimals with FormatNumber and converting the text back to
    ''' Double.
    ''' </summary>
    Function Arredondar(ByVal Num As Double, Optional ByVal casas As Integer = 0) As Double

        Arredondar = FormatNumber(Num, casas)

    End Function


    ''' <summary>
    ''' Returns at most length leading characters; a shorter string comes back whole.
    ''' </summary>
    Function LeftA(ByVal str As String, ByVal length As Integer) As String
        Return str.Substring(0, Math.Min(str.Length, length))
    End Function


#End Region

End Class
