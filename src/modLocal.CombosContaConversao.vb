' Fills combo boxes and a text box from database queries, converts account codes between dotted
' and plain forms, and spells currency amounts out in Portuguese words. Each query method builds a
' SQL string, runs it through Modulos.classMySQL.Consultar into a new ADODB recordset, and reads
' rows only when that call returns True and RecordCount is above zero. getIDConta also reads the
' shared blnPlanoUnico and intIdEmpresa values to decide whether to filter by company.
' ValorPorExtenso splits an amount into whole and cent parts and hands them to pegaInteiro and
' pegaDecimal, which recurse by magnitude; all three return an empty string if an exception is
' raised.
Partial Module modLocal

#Region "carregamento de combos"
    ''' <summary>
    ''' Returns the plano_contas id of the first row matching the formatted code, or 0 when the
    ''' query fails, finds no row or the id is null.
    ''' </summary>
    Public Function getIDConta(conta_formatada As String, Optional ConsideraWhereEmpresa As Boolean = True) As Double
        Dim BUSCAR_DADOS As String
        Dim rsTemp As ADODB.Recordset
        Dim nGrau As Integer

        getIDConta = 0
        nGrau = getGrauConta(conta_formatada)
        ' Backslashes are doubled and single quotes doubled before the code goes into the literal,
        ' so a code containing O'x is sent as O''x.
        BUSCAR_DADOS = "select id from ctb.plano_contas where conta='" & Replace(Replace(conta_formatada, "\", "\\"), "'", "''") & "'"
        ' The company filter is appended only when getGrauConta returns 7, ConsideraWhereEmpresa
        ' is True and blnPlanoUnico is False; in every other case the lookup ignores intIdEmpresa.
        If nGrau = 7 Then
            BUSCAR_DADOS = BUSCAR_DADOS & IIf(ConsideraWhereEmpresa, IIf(blnPlanoUnico = False, " and id_empresa=" & intIdEmpresa, ""), "")
        End If

        rsTemp = New ADODB.Recordset
        If Modulos.classMySQL.Consultar(BUSCAR_DADOS, rsTemp, True, True) Then
            If rsTemp.RecordCount > 0 Then
                If Not IsDBNull(rsTemp.Fields("id").Value) Then getIDConta = CDbl(rsTemp.Fields("id").Value)
            End If
        End If
    End Function
    ''' <summary>
    ''' Rebuilds the list from scratch, so calling it twice does not duplicate entries.
    ''' </summary>
    Public Sub CarregarUsuario(ByRef cmb As ComboBox)
        Dim BUSCAR_DADOS As String
        Dim rsTemp As ADODB.Recordset

        BUSCAR_DADOS = "select id, nome from selteza.usuarios"
        rsTemp = New ADODB.Recordset
        cmb.Items.Clear()
        ' This catch-all entry is always item 0, so user rows start at index 1.
        cmb.Items.Add("XXX - Todos")
        If Modulos.classMySQL.Consultar(BUSCAR_DADOS, rsTemp, True, True) Then
            If rsTemp.RecordCount > 0 Then
                Do While Not rsTemp.EOF
                    ' The id is zero-padded to three digits, so id 7 with name Ana becomes "007 -
                    ' Ana".
                    cmb.Items.Add(Format(rsTemp.Fields("id").Value, "000") & " - " & rsTemp.Fields("nome").Value.ToString)
                    rsTemp.MoveNext()
                Loop
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills placeholders in the text box with data from a diario entry and its detail rows; the
    ''' text is written back unchanged when the query fails or finds nothing.
    ''' </summary>
    Public Sub SubstituirCampoChave(ByRef txt As TextBox, id_lancto As Double)
        Dim BUSCAR_DADOS As String
        Dim rsTemp As ADODB.Recordset
        Dim strResultado As String
        Dim data_lancto As Date

        ' The join can return several detail rows, but only the row the recordset is positioned on
        ' after opening is read below.
        BUSCAR_DADOS = "select * from diario,diario_det where diario.id=diario_det.id_diario and diario.id=" & id_lancto
        rsTemp = New ADODB.Recordset
        strResultado = txt.Text

        If Modulos.classMySQL.Consultar(BUSCAR_DADOS, rsTemp, True, True) Then
            If rsTemp.RecordCount > 0 Then
                data_lancto = CDate(rsTemp.Fields("data").Value)
                strResultado = Replace(strResultado, "[DATA_COMPLETA]", Format(data_lancto, "dd/MM/yyyy"))
                strResultado = Replace(strResultado, "[DATA_MESANO]", Format(data_lancto, "MM/yyyy"))
                strResultado = Replace(strResultado, "[DESC_CONTA]", rsTemp.Fields("descricao_conta").Value.ToString)
                strResultado = Replace(strResultado, "[VALOR]", "R$ " & Format(rsTemp.Fields("valor").Value, "Standard"))
                ' AddMonths clamps to the last valid day, so day 31 of a month whose previous
                ' month has 30 days gives day 30.
                strResultado = Replace(strResultado, "[DATA_ANTERIOR]", Format(data_lancto.AddMonths(-1), "dd/MM/yyyy"))
            End If
        End If
        ' Written back unconditionally, so any placeholder without a matching Replace stays in the
        ' text as typed.
        txt.Text = strResultado
    End Sub
    ''' <summary>
    ''' Each row is shown as the three-digit id, a dash and the descricao, so callers that need the
    ''' id can parse the first three characters.
    ''' </summary>
    Public Sub CarregarTipoDocto(ByRef cmb As ComboBox)
        Dim BUSCAR_DADOS As String
        Dim rsTemp As ADODB.Recordset

        BUSCAR_DADOS = "select * from tipo_documento"
        rsTemp = New ADODB.Recordset
        cmb.Items.Clear()
        If Modulos.classMySQL.Consultar(BUSCAR_DADOS, rsTemp, True, True) Then
            If rsTemp.RecordCount > 0 Then
                Do While Not rsTemp.EOF
                    cmb.Items.Add(Format(rsTemp.Fields("id").Value, "000") & " - " & rsTemp.Fields("descricao").Value.ToString)
                    cmb.ValueMember = rsTemp.Fields("id").Value
                    rsTemp.MoveNext()
                Loop
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same display format as CarregarTipoDocto, read from tipo_lancto.
    ''' </summary>
    Public Sub CarregarTipoLancto(ByRef cmb As ComboBox)
        Dim BUSCAR_DADOS As String
        Dim rsTemp As ADODB.Recordset

        BUSCAR_DADOS = "select * from tipo_lancto"
        rsTemp = New ADODB.Recordset
        cmb.Items.Clear()
        If Modulos.classMySQL.Consultar(BUSCAR_DADOS, rsTemp, True, True) Then
            If rsTemp.RecordCount > 0 Then
                Do While Not rsTemp.EOF
                    cmb.Items.Add(Format(rsTemp.Fields("id").Value, "000") & " - " & rsTemp.Fields("descricao").Value.ToString)
                    cmb.ValueMember = rsTemp.Fields("id").Value
                    rsTemp.MoveNext()
                Loop
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same display format as CarregarTipoDocto, read from tipo_pagamento.
    ''' </summary>
    Public Sub CarregarTipoPagamento(ByRef cmb As ComboBox)
        Dim BUSCAR_DADOS As String
        Dim rsTemp As ADODB.Recordset

        BUSCAR_DADOS = "select * from tipo_pagamento"
        rsTemp = New ADODB.Recordset
        cmb.Items.Clear()
        If Modulos.classMySQL.Consultar(BUSCAR_DADOS, rsTemp, True, True) Then
            If rsTemp.RecordCount > 0 Then
                Do While Not rsTemp.EOF
                    cmb.Items.Add(Format(rsTemp.Fields("id").Value, "000") & " - " & rsTemp.Fields("descricao").Value.ToString)
                    cmb.ValueMember = rsTemp.Fields("id").Value
                    rsTemp.MoveNext()
                Loop
            End If
        End If
    End Sub
    ''' <summary>
    ''' Lists agencies of the bank whose number is codBanco, ordered by agency description, as
    ''' "agencia - digito".
    ''' </summary>
    Public Sub CarregarAgencia(ByRef cmb As ComboBox, codBanco As Double, ByRef codAgencia As Double)
        Dim BUSCAR_DADOS As String
        Dim rsTemp As ADODB.Recordset

        BUSCAR_DADOS = ""
        BUSCAR_DADOS = "Select Agencia.agencia, agencia.digito "
        BUSCAR_DADOS = BUSCAR_DADOS & "From Banco INNER Join Agencia On Banco.id = Agencia.id_banco "
        BUSCAR_DADOS = BUSCAR_DADOS & "Where Banco.numero = " & codBanco
        BUSCAR_DADOS = BUSCAR_DADOS & " Order by Agencia.descricao"

        rsTemp = New ADODB.Recordset
        cmb.Items.Clear()
        If Modulos.classMySQL.Consultar(BUSCAR_DADOS, rsTemp, True, True) Then
            If rsTemp.RecordCount > 0 Then
                Do While Not rsTemp.EOF
                    ' Overwritten on every row, so after the loop codAgencia holds the agencia of
                    ' the last row in description order.
                    codAgencia = rsTemp.Fields("agencia").Value
                    cmb.Items.Add(rsTemp.Fields("agencia").Value & " - " & rsTemp.Fields("digito").Value.ToString)
                    cmb.ValueMember = rsTemp.Fields("agencia").Value
                    rsTemp.MoveNext()
                Loop
            Else
                ' Shown only when the query succeeded but returned no rows; a failed query leaves
                ' the combo empty with no message.
                MsgBox("Agência não cadastrada.", MsgBoxStyle.Exclamation, "Atenção")
            End If
        End If

    End Sub
    ''' <summary>
    ''' Filters on bank, agency and account number together, so the combo holds only rows matching
    ''' all three.
    ''' </summary>
    Public Sub CarregarConta(ByRef cmb As ComboBox, CodBanco As Double, CodAgencia As Double, NumeroConta As Double)
        Dim BUSCAR_DADOS As String
        Dim rsTemp As ADODB.Recordset

        BUSCAR_DADOS = "select * from conta_corrente Where numero_banco = " & CodBanco & " and agencia = " & CodAgencia & " and conta_corrente = " & NumeroConta

        rsTemp = New ADODB.Recordset
        cmb.Items.Clear()
        If Modulos.classMySQL.Consultar(BUSCAR_DADOS, rsTemp, True, True) Then
            If rsTemp.RecordCount > 0 Then
                Do While Not rsTemp.EOF
                    cmb.Items.Add(rsTemp.Fields("conta_corrente").Value & " - " & rsTemp.Fields("digito").Value.ToString)
                    cmb.ValueMember = rsTemp.Fields("conta_corrente").Value
                    rsTemp.MoveNext()
                Loop
            Else
                MsgBox("Conta não cadastrada.", MsgBoxStyle.Exclamation, "Atenção")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Items carry only razao_social, ordered alphabetically by the query, so no id is recoverable
    ''' from the item text.
    ''' </summary>
    Public Sub CarregarEmpresas(ByRef cmb As ComboBox)
        Dim BUSCAR_DADOS As String
        Dim rsTemp As ADODB.Recordset

        BUSCAR_DADOS = "select * from empresa order by razao_social "
        rsTemp = New ADODB.Recordset
        cmb.Items.Clear()
        If Modulos.classMySQL.Consultar(BUSCAR_DADOS, rsTemp, True, True) Then
            If rsTemp.RecordCount > 0 Then
                Do While Not rsTemp.EOF
                    cmb.Items.Add(rsTemp.Fields("razao_social").Value.ToString)
                    cmb.ValueMember = rsTemp.Fields("id_empresa").Value
                    rsTemp.MoveNext()
                Loop
            Else
                MsgBox("Empresa não cadastrada.", MsgBoxStyle.Exclamation, "Atenção")
            End If
        End If
    End Sub

#End Region
#Region "Tratamento de conta"
    ''' <summary>
    ''' Strips every dot from an account code and trims the result, so "1.01.02" becomes "10102"; a
    ''' blank or empty input returns "".
    ''' </summary>
    Public Function LimpaConta(Conta As Object) As String
        Dim qtd As Integer
        Dim i As Integer
        Dim retorno As String = ""

        If Trim(Conta) <> "" Then
            qtd = 1
            For i = 1 To Len(Conta)
                ' A space is trimmed to "" and so is kept at this step; only leading and trailing
                ' spaces disappear in the final Trim.
                If Trim(Mid(Conta, i, 1)) <> "." Then
                    retorno = retorno + Mid(Conta, i, 1)
                End If
            Next
            Return Trim(retorno)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Inserts dots into a plain account code following the positions of the dots in Mascara,
    ''' returning "" if any copied character is not a digit.
    ''' </summary>
    Public Function FormatConta(Conta As Object, Mascara As Object) As String
        Dim qtd As Integer
        Dim i As Integer
        Dim retorno As String = ""

        ' A code whose fifth character is already a dot is taken as formatted and returned
        ' unchanged.
        If Trim(Conta) <> "" And Trim(Mid(Conta, 5, 1)) <> "." Then
            qtd = 1
            For i = 1 To Len(Conta)
                ' qtd walks the mask while i walks the code; on a dot qtd skips both the dot and
                ' the digit slot after it. With mask 9.99.999 and code 123456 the output grows 1,
                ' 1.2, 1.23, 1.23.4, 1.23.45, 1.23.456.
                If Trim(Mid(Mascara, qtd, 1)) = "." Then
                    retorno += "." + Mid(Conta, i, 1)
                    qtd += 2
                Else
                    ' Character codes 48 to 57 are the digits 0 to 9; anything else aborts the
                    ' whole result.
                    If Asc(Trim(Mid(Conta, i, 1))) < 48 Or Asc(Trim(Mid(Conta, i, 1))) > 57 Then
                        Return ""
                    End If
                    retorno += Mid(Conta, i, 1)
                    qtd += 1
                End If
            Next
            Return Trim(retorno)
        Else
            Return Conta
        End If
    End Function
#End Region

#Region "conversão"
    ''' <summary>
    ''' Spells a money amount in words with Reais and centavos; for 25.50 the cents become 50 and
    ''' the whole part 25, giving pegaInteiro(25), then Reais e, then pegaDecimal(50) and centavos.
    ''' </summary>
    Public Function ValorPorExtenso(ByVal numero As Decimal) As String
        Try
            If numero = 0 Then
                Return "Zero Reais"
            End If

            Dim centavos As Integer = 0
            ' Banker's rounding on the fractional part, so a fraction of 0.125 gives 12 cents
            ' rather than 13.
            centavos = Math.Round((numero - Int(numero)) * 100, MidpointRounding.ToEven)
            numero = Int(numero)

            ' The singular forms Um Real are chosen only when the whole part is exactly 1.
            If centavos > 0 Then
                If numero = 1 Then
                    Return "Um Real e " & pegaDecimal(centavos) & " centavos"
                ElseIf numero = 0 Then
                    Return pegaDecimal(centavos) & "centavos"
                Else
                    Return pegaInteiro(numero) & " Reais e " & pegaDecimal(centavos) & " centavos"
                End If
            Else
                If numero = 1 Then
                    Return "Um Real"
                Else
                    Return pegaInteiro(numero) & " Reais"
                End If
            End If

        Catch ex As Exception
            ' Any failure in the conversion yields an empty string instead of propagating.
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Spells 1 to 99 for the cents part, always ending with a space; 0 and values above 99 return
    ''' "".
    ''' </summary>
    Public Function pegaDecimal(ByVal numero As Byte) As String
        Try
            Select Case numero
                Case 0
                    Return ""

                Case 1 To 19
                    ' The list is indexed from zero, so numero 1 maps to index 0 and 19 to index
                    ' 18.
                    Return "Um,Dois,Três,Quatro,Cinco,Seis,Sete,Oito,Nove,Dez,Onze,Doze,Treze,Quatorze,Quinze,Dezesseis,Dezessete,Dezoito,Dezenove".Split(",")(numero - 1) & " "

                Case 20 To 99
                    Dim numeros() As String = "Vinte,Trinta,Quarenta,Cinquenta,Sessenta,Setenta,Oitenta,Noventa".Split(",")
                    If numero Mod 10 = 0 Then
                        ' Tens index is numero \ 10 - 2, so 47 gives 4 - 2 = 2, Quarenta, followed
                        ' by " e " and pegaDecimal(7).
                        Return numeros(numero \ 10 - 2) & " "
                    Else
                        Return numeros(numero \ 10 - 2) & " e " & pegaDecimal(numero Mod 10) & " "
                    End If

                Case Else
                    Return ""
            End Select

        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Spells a whole number by recursing on the quotient and remainder of each magnitude band,
    ''' joining with " e " when the remainder is 100 or less and with ", " otherwise.
    ''' </summary>
    Public Function pegaInteiro(ByVal numero As Decimal) As String
        Try
            ' Int floors the value, dropping any fraction before the bands are chosen.
            numero = Int(numero)

            Select Case numero
                ' Negatives are spelled as their absolute value with a leading minus sign.
                Case Is < 0
                    Return "-" & pegaInteiro(-numero)

                Case 0
                    Return ""

                Case 1 To 19
                    Return "Um,Dois,Três,Quatro,Cinco,Seis,Sete,Oito,Nove,Dez,Onze,Doze,Treze,Quatorze,Quinze,Dezesseis,Dezessete,Dezoito,Dezenove".Split(",")(numero - 1) & " "

                Case 20 To 99
                    Dim numeros() As String = "Vinte,Trinta,Quarenta,Cinquenta,Sessenta,Setenta,Oitenta,Noventa".Split(",")
                    If numero Mod 10 = 0 Then
                        Return numeros(numero \ 10 - 2)
                    Else
                        Return numeros(numero \ 10 - 2) & " e " & pegaInteiro(numero Mod 10)
                    End If

                ' Exactly 100 uses Cem; 101 to 199 use Cento from the list below.
                Case 100
                    Return "Cem"

                Case 101 To 999
                    ' Hundreds index is numero \ 100 - 1, so 350 gives Trezentos e followed by
                    ' pegaInteiro(50).
                    Dim numeros() As String = "Cento,Duzentos,Trezentos,Quatrocentos,Quinhentos,Seiscentos,Setecentos,Oitocentos,Novecentos".Split(",")
                    If numero Mod 100 = 0 Then
                        Return numeros(numero \ 100 - 1) & " "
                    Else
                        Return numeros(numero \ 100 - 1) & " e " & pegaInteiro(numero Mod 100)
                    End If

                ' In this band the count word before Mil is omitted, so 1050 reads Mil e followed
                ' by pegaInteiro(50).
                Case 1000 To 1999
                    Select Case numero Mod 1000
                        Case 0
                            Return " Mil"

                        Case Is <= 100
                            Return " Mil e " & pegaInteiro(numero Mod 1000)

                        Case Else
                            Return " Mil, " & pegaInteiro(numero Mod 1000)
                    End Select

                ' The thousands count recurses, so 2050 becomes pegaInteiro(2), Mil e, then
                ' pegaInteiro(50).
                Case 2000 To 999999
                    Select Case numero Mod 1000
                        Case 0
                            Return pegaInteiro(numero \ 1000) & " Mil"

                        Case Is <= 100
                            Return pegaInteiro(numero \ 1000) & " Mil e " & pegaInteiro(numero Mod 1000)

                        Case Else
                            Return pegaInteiro(numero \ 1000) & " Mil, " & pegaInteiro(numero Mod 1000)
                    End Select

                ' The singular Milhão is used only for 1,000,000 to 1,999,999; larger millions use
                ' Milhões.
                Case 1000000 To 1999999
                    Select Case numero Mod 1000000
                        Case 0
                            Return "Um Milhão"

                        Case Is <= 100
                            Return pegaInteiro(numero \ 1000000) & " Milhão e " & pegaInteiro(numero Mod 1000000)

                        Case Else
                            Return pegaInteiro(numero \ 1000000) & " Milhão, " & pegaInteiro(numero Mod 1000000)
                    End Select

                Case 2000000 To 999999999
                    Select Case numero Mod 1000000
                        Case 0
                            Return pegaInteiro(numero \ 1000000) & " Milhões"

                        Case Is <= 100
                            Return pegaInteiro(numero \ 1000000) & " Milhões e " & pegaInteiro(numero Mod 1000000)

                        Case Else
                            Return pegaInteiro(numero \ 1000000) & " Milhões, " & pegaInteiro(numero Mod 1000000)
                    End Select

                Case 1000000000 To 1999999999
                    Select Case numero Mod 1000000000
                        Case 0
                            Return "Um Bilhão"

                        Case Is <= 100
                            Return pegaInteiro(numero \ 1000000000) & " Bilhão e " & pegaInteiro(numero Mod 1000000000)

                        Case Else
                            Return pegaInteiro(numero \ 1000000000) & " Bilhão, " & pegaInteiro(numero Mod 1000000000)
                    End Select

                ' Everything from 2,000,000,000 upward lands here and uses the plural Bilhões.
                Case Else
                    Select Case numero Mod 1000000000
                        Case 0
                            Return pegaInteiro(numero \ 1000000000) & " Bilhões "

                        Case Is <= 100
                            Return pegaInteiro(numero \ 1000000000) & " Bilhões e " & pegaInteiro(numero Mod 1000000000)

                        Case Else
                            Return pegaInteiro(numero \ 1000000000) & " Bilhões, " & pegaInteiro(numero Mod 1000000000)
                    End Select
            End Select

        Catch ex As Exception
            ' Errors in any recursive step return "", which the caller concatenates as an empty
            ' segment.
            Return ""
        End Try
    End Function
#End Region

End Module
