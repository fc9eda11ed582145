' Builds monthly account balances in the saldo table from journal entries, then derives the
' saldo_bmp report table from them, with totals rolled up through the account grades and print
' flags set. ProcessarSaldoMensal carries each account's closing balance forward from the previous
' month and adds that month's debits and credits. ProcessarBMP copies those balances onto the
' active chart of accounts, so it depends on ProcessarSaldoMensal having run for the same month
' and tipo. RemoveZeroConta turns a formatted account code into its print code, which the insert
' path and getGrauConta rely on.
Imports Apoio
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports ADODB
Imports Modulos

Partial Module modLocal

    ''' <summary>
    ''' ano_mes is a yyyyMM number such as 202403. tipo selects the balance set; a tipo other than R
    ''' also takes in journal lines of type R. pgb is advanced once per grouped journal row.
    ''' </summary>
    Public Sub ProcessarSaldoMensal(ano_mes As Double, ByRef pgb As ToolStripProgressBar, tipo As String)
        Dim Sql As String = ""
        Dim RsD As New ADODB.Recordset
        Dim ComplementoSQL As String = ""
        Dim data1, data2 As Date
        Dim ultima_sequencia_grid As Double

        ' The date text is built as day/month/year and converted implicitly, so the current
        ' culture must read that order. Example: 202403 gives 01/03/2024 here, 01/02/2024 as data2
        ' and 31/03/2024 as datafim.
        data1 = "01/" & Mid(ano_mes, 5, 2) & "/" & Mid(ano_mes, 1, 4)
        data2 = DateAdd(DateInterval.Month, -1, data1)
        Dim datafim As Date
        Dim NumMes As Double

        datafim = DateAdd(DateInterval.Month, 1, data1)
        datafim = DateAdd(DateInterval.Day, -1, datafim)
        NumMes = 0

        ' Backslashes and quotes are doubled so tipo can sit inside the quoted SQL literals below.
        tipo = Replace(Replace(tipo, "\", "\\"), "'", "''")

        If tipo <> "R" Then
            ComplementoSQL += " and (tipo='R' or tipo='" & tipo & "')"
        Else
            ComplementoSQL += " and tipo='R'"
        End If

        ' Deleting first lets the month be reprocessed without counting its movements twice.
        Sql = "delete from saldo where anomes=" & ano_mes & " and tipo='" & tipo & "'"
        Call classMySQL.Executar(Sql)

        'primeiro insert somente as contas que tiveram saldo em aberto no mês anterior.
        Sql = "insert into saldo (id_conta,conta_formatada,conta_impressao,anomes,saldo_anterior,saldo_atual,tipo) (select id_conta,conta_formatada,conta_impressao," & ano_mes & ",saldo_atual,saldo_atual,'" & tipo & "' from saldo where anomes=" & Format(data2, "yyyyMM") & " and tipo='" & tipo & "')"
        ' The previous month's saldo_atual becomes both saldo_anterior and saldo_atual here.
        ' Debits and credits then start from the zeroing step below.
        Call classMySQL.Executar(Sql)

        'zera todos os campos que por ventura possam estar nulos ou em branco
        sql = "update saldo set saldo_anterior = IF(saldo_anterior is null,0,saldo_anterior),debito = IF(debito is null,0,debito),credito = IF(credito is null,0,credito),saldo_atual = IF(saldo_atual is null,0,saldo_atual)"
        ' This has no WHERE clause, so it touches every row of saldo, not only this month.
        Call classMySQL.Executar(Sql)

        ' Grouping by id_conta and deb_cred gives up to two rows per account, one summing its
        ' debits and one summing its credits.
        Sql = "SELECT id_conta,conta_formatada,SUM(valor) AS valor,deb_cred FROM diario_det, diario "
        Sql = Sql & "WHERE diario.data BETWEEN '" & Format(data1, "yyyy-MM-dd") & "' AND '" & Format(datafim, "yyyy-MM-dd") & "' AND diario.id=diario_det.id_diario "
        Sql = Sql & " and id_conta>0 "
        Sql = Sql & ComplementoSQL
        Sql = Sql & " GROUP BY id_conta, deb_cred"

        If Not classMySQL.Consultar(Sql, RsD) Then Exit Sub

        If RsD.RecordCount > 0 Then

            pgb.Minimum = 0
            pgb.Value = pgb.Minimum
            pgb.Maximum = RsD.RecordCount

            Do While Not RsD.EOF
                NumMes = 0

                Sql = "update saldo set "
                ' MySQL applies SET assignments left to right, so the saldo_atual recalculation on
                ' the next line already sees the increased debito or credito.
                Sql = Sql & IIf(RsD.Fields("deb_cred").Value = "D", "debito=debito+", "credito=credito+") & classPrincipal.SetDoubleMySql(RsD.Fields("valor").Value) & ","
                Sql = Sql & "saldo_atual=(saldo_anterior+debito)-credito"
                Sql = Sql & " where id_conta=" & RsD.Fields("id_conta").Value & " and anomes=" & ano_mes & " and tipo='" & tipo & "'"

                ' NumMes holds the row count that Executar reports back. Zero means the account
                ' had no carried-over row for this month, so a new row is inserted instead.
                If classMySQL.Executar(Sql, , , NumMes) Then

                    If NumMes = 0 Then
                        Sql = "insert into saldo set "
                        Sql = Sql & "anomes=" & ano_mes & ","
                        Sql = Sql & "id_conta=" & RsD.Fields("id_conta").Value & ","
                        Sql = Sql & "conta_formatada='" & EscaparSql(RsD.Fields("conta_formatada").Value) & "',"

                        ' conta_impressao stores the code with trailing zero segments removed, as
                        ' produced by RemoveZeroConta.
                        Sql = Sql & "conta_impressao='" & EscaparSql(RemoveZeroConta(RsD.Fields("conta_formatada").Value)) & "',"
                        Sql = Sql & "saldo_anterior=0,"
                        If RsD.Fields("deb_cred").Value = "D" Then
                            Sql = Sql & "debito=" & classPrincipal.SetDoubleMySql(RsD.Fields("valor").Value) & ","
                            Sql = Sql & "credito=0,"
                        Else
                            Sql = Sql & "debito=0,"
                            Sql = Sql & "credito=" & classPrincipal.SetDoubleMySql(RsD.Fields("valor").Value) & ","
                        End If
                        ' Inside an INSERT ... SET, MySQL reads columns already assigned, so this
                        ' gives debito minus credito. Example: a credit of 30 stores saldo_atual =
                        ' -30.
                        Sql = Sql & "saldo_atual=(saldo_anterior+debito)-credito,"
                        Sql = Sql & "tipo='" & tipo & "'"
                        Call classMySQL.Executar(Sql)
                    End If
                End If
                pgb.Value += 1
                RsD.MoveNext()
            Loop

            'priciso agora passar um UPDATE para gravar os meses processados.
            Sql = "update diario_det, diario set "
            ' Every journal line dated in the month is stamped with the month's first day in
            ' data_bmp. This runs only when at least one grouped row was found.
            Sql = Sql & "data_bmp='" & Format(data1, "yyyy-MM-dd") & "'"
            Sql = Sql & " WHERE diario.data BETWEEN '" & Format(data1, "yyyy-MM-dd") & "' AND '" & Format(datafim, "yyyy-MM-dd") & "' AND diario.id=diario_det.id_diario "
            Call classMySQL.Executar(Sql)
        End If
        RsD.Close()
    End Sub

    ''' <summary>
    ''' anomes and tipo must match a month already built by ProcessarSaldoMensal. The message box at
    ''' the end appears even if the main query fails.
    ''' </summary>
    Public Sub ProcessarBMP(anomes As Double, ByRef pgb As ToolStripProgressBar, tipo As String)
        Dim Sql As String = ""
        Dim rs As New ADODB.Recordset
        Dim rs2 As New ADODB.Recordset
        Dim rsAux As New ADODB.Recordset
        Dim rsAux2 As New ADODB.Recordset

        Dim saldo_ini As Double = 0
        Dim saldo_deb As Double = 0
        Dim saldo_cred As Double = 0
        Dim saldo_fin As Double = 0

        'String para arquivo texto
        Dim texto As String = ""
        Dim linha As String = ""
        Dim CountCaracter As Integer


        ' contas(g - 1) is the number of leading characters of an account code that identifies its
        ' ancestor at grade g. Example: grade 1 uses 4 characters and grade 6 uses 17. Only
        ' indexes 0 to 5 are filled.
        Dim contas() As Integer
        ReDim contas(6)
        contas(0) = 4
        contas(1) = 6
        contas(2) = 9
        contas(3) = 12
        contas(4) = 15
        contas(5) = 17

        Dim grau_anterior As Integer
        Dim grau_atual As Integer
        Dim conta As String
        Dim lin As Integer

        tipo = Replace(Replace(tipo, "\", "\\"), "'", "''")

        'limpa a tabela antes de começar a copiar os dados
        Sql = "delete from saldo_bmp where anomes=" & anomes & " and tipo='" & tipo & "'"
        Call classMySQL.Executar(Sql)
        Sql = "ANALYZE TABLE saldo_bmp"
        Call classMySQL.Executar(Sql)
        Sql = "OPTIMIZE TABLE saldo_bmp"
        Call classMySQL.Executar(Sql)

        Dim ComplementoSQL As String = ""

        ' R keeps only accounts flagged regulatoria. F adds fiscal accounts. Any other tipo adds
        ' societaria accounts.
        If tipo = "R" Then
            ComplementoSQL = " and regulatoria=1"
        ElseIf tipo = "F" Then
            ComplementoSQL = " and (regulatoria=1 or fiscal=1)"
        Else
            ComplementoSQL = " and (regulatoria=1 or societaria=1)"
        End If
        'insere todas as contas que estão marcadas como reporta no BMP
        'para R ou S 
        Sql = "INSERT INTO saldo_bmp (anomes,id_conta,conta_formatada,conta_impressao,descricao_conta,grau,tipo) (SELECT " & anomes & ",id,conta,conta_impressao,descricao,grau,'" & tipo & "' FROM ctb.plano_contas WHERE ativo=1" & IIf(Not blnPlanoUnico, " and (id_empresa=" & intIdEmpresa & " or (grau<5 and tipo='S'))", "") & ComplementoSQL & ")"
        ' Without a single shared plan, only this company's accounts are taken, plus the plan's
        ' own type S accounts below grade 5.
        Call classMySQL.Executar(Sql)

        'update de todas as contas do BMP

        Sql = "UPDATE saldo_bmp,saldo SET"
        Sql = Sql & " saldo_bmp.saldo_anterior = saldo.saldo_anterior,"
        Sql = Sql & " saldo_bmp.debito=saldo.debito,"
        Sql = Sql & " saldo_bmp.credito=saldo.credito,"
        Sql = Sql & " saldo_bmp.saldo_atual = saldo.saldo_atual"
        ' Balances are matched by id_conta. Accounts with no saldo row for the month keep NULL
        ' values until the zeroing step below.
        Sql = Sql & " WHERE saldo_bmp.id_conta = saldo.id_conta And saldo.anomes =" & anomes & " And saldo.anomes = saldo_bmp.anomes and (saldo.tipo='" & tipo & "' and saldo_bmp.tipo='" & tipo & "')"
        Call classMySQL.Executar(Sql)

        'zera todos os campos que por ventura possam estar nulos ou em branco
        Sql = "update saldo_bmp set saldo_anterior = IF(saldo_anterior is null,0,saldo_anterior),debito = IF(debito is null,0,debito),credito = IF(credito is null,0,credito),saldo_atual = IF(saldo_atual is null,0,saldo_atual)"
        Call classMySQL.Executar(Sql)

        'percorre a query do primeiro para o ultimo registro
        'nessa etapa é que agruparemos todas as contas
        Sql = "select * from saldo_bmp where anomes=" & anomes & " AND (NOT ISNULL(saldo_anterior) OR NOT ISNULL(debito) OR NOT ISNULL(credito) OR NOT ISNULL(saldo_atual)) and tipo='" & tipo & "' order by conta_formatada,grau"
        grau_atual = 0
        grau_anterior = 0
        conta = ""

        lin = 0
        If classMySQL.Consultar(Sql, rs) = True Then

            If rs.RecordCount > 0 Then
                pgb.Value = 0
                pgb.Minimum = pgb.Value
                pgb.Maximum = rs.RecordCount
                ' The loop runs from the last record toward BOF, moving with MovePrevious.
                rs.MoveLast()


                Do While Not rs.BOF
                    grau_atual = rs.Fields("grau").Value
                    ' Grade 7 balances only accumulate. They are pushed upward when the next non-7
                    ' row, which is their nearest parent, is reached.
                    If grau_atual = 7 Then
                        saldo_ini += rs.Fields("saldo_anterior").Value
                        saldo_deb += rs.Fields("debito").Value
                        saldo_cred += rs.Fields("credito").Value
                        saldo_fin += rs.Fields("saldo_atual").Value
                    Else
                        If (saldo_ini <> 0 Or saldo_deb <> 0 Or saldo_cred <> 0 Or saldo_fin <> 0) Then
                            ' The accumulated sums are added to the matching ancestor at every
                            ' grade from the current one down to 1. Example: 100 and 50 of debits
                            ' below a grade 5 row add 150 to the grade 5, 4, 3, 2 and 1 rows.
                            ' Those rows are matched on code prefixes of 15, 12, 9, 6 and 4
                            ' characters.
                            For g As Integer = grau_atual To 1 Step -1
                                Sql = "update saldo_bmp set "
                                Sql = Sql & "saldo_anterior=saldo_anterior+" & classPrincipal.SetDoubleMySql(saldo_ini) & ","
                                Sql = Sql & "debito=debito+" & classPrincipal.SetDoubleMySql(saldo_deb) & ","
                                Sql = Sql & "credito=credito+" & classPrincipal.SetDoubleMySql(saldo_cred) & ","
                                Sql = Sql & "saldo_atual=saldo_atual+" & classPrincipal.SetDoubleMySql(saldo_fin)
                                Sql = Sql & " where grau=" & CStr(g) & " and anomes=" & anomes
                                ' The prefix is cut from the current row's conta_impressao but
                                ' compared against the target rows' conta_formatada.
                                Sql = Sql & " and mid(conta_formatada,1," & CStr(contas(g - 1)) & ")='" & EscaparSql(Mid(rs.Fields("conta_impressao").Value, 1, contas(g - 1))) & "'"
                                Sql = Sql & " and tipo='" & tipo & "'"
                                Call classMySQL.Executar(Sql)
                            Next
                            ' The accumulators are reset so the next group of grade 7 accounts
                            ' starts from zero.
                            saldo_ini = 0
                            saldo_deb = 0
                            saldo_cred = 0
                            saldo_fin = 0
                        End If
                    End If
                    grau_anterior = rs.Fields("grau").Value
                    pgb.Value += 1
                    rs.MovePrevious()
                Loop
            End If
            rs.Close()
            'parte responsável para totalizar a conta do grau 2
            'obs.: essa parte está assim ja que somente um programador dos anos 60 é que elabora um Plano de Contas dessa maneira
            Sql = "select conta_impressao from saldo_bmp where anomes=" & anomes & " and length(conta_impressao)=" & CStr(2)
            Sql = Sql & " and tipo='" & tipo & "'"
            If classMySQL.Consultar(Sql, rs) = True Then
                Do While Not rs.EOF
                    Sql = "select sum(saldo_anterior) saldo_anterior, sum(debito) debito, sum(credito) credito, sum(saldo_atual) saldo_atual from saldo_bmp where anomes=" & anomes & " and "
                    Sql = Sql & "left(conta_formatada,2)='" & EscaparSql(rs.Fields("conta_impressao").Value) & "' and length(conta_impressao)=4"
                    Sql = Sql & " and tipo='" & tipo & "'"
                    If classMySQL.Consultar(Sql, rs2) = True Then
                        Sql = "update saldo_bmp set "
                        ' Only non-NULL sums are written. SUM returns NULL when no rows match.
                        If Not IsDBNull(rs2.Fields("saldo_anterior").Value) Then Sql = Sql & "saldo_anterior=" & classPrincipal.SetDoubleMySql(rs2.Fields("saldo_anterior").Value) & ","
                        If Not IsDBNull(rs2.Fields("debito").Value) Then Sql = Sql & "debito=" & classPrincipal.SetDoubleMySql(rs2.Fields("debito").Value) & ","
                        If Not IsDBNull(rs2.Fields("credito").Value) Then Sql = Sql & "credito=" & classPrincipal.SetDoubleMySql(rs2.Fields("credito").Value) & ","
                        If Not IsDBNull(rs2.Fields("saldo_atual").Value) Then Sql = Sql & "saldo_atual=" & classPrincipal.SetDoubleMySql(rs2.Fields("saldo_atual").Value)
                        Sql = Sql & " where conta_impressao='" & EscaparSql(rs.Fields("conta_impressao").Value) & "' and anomes=" & anomes
                        Sql = Sql & " and tipo='" & tipo & "'"
                        Call classMySQL.Executar(Sql)
                        rs2.Close()
                    End If
                    rs.MoveNext()
                Loop
                rs.Close()
            End If


            'parte que totaliza as contas do grau 1
            For g As Integer = 1 To 7
                Sql = "select sum(saldo_anterior) saldo_anterior, sum(debito) debito, sum(credito) credito, sum(saldo_atual) saldo_atual from saldo_bmp where anomes=" & anomes & " and "
                Sql = Sql & "left(conta_formatada,1)=" & CStr(g) & " and length(conta_impressao)=4"
                Sql = Sql & " and tipo='" & tipo & "'"
                If classMySQL.Consultar(Sql, rs) = True Then
                    ' When every sum is NULL, no row matched, so the update is skipped.
                    If IsDBNull(rs.Fields("saldo_anterior").Value) And IsDBNull(rs.Fields("debito").Value) And IsDBNull(rs.Fields("credito").Value) And IsDBNull(rs.Fields("saldo_atual").Value) Then
                        'não há resultados à totalizar .. já que o saldo está zerado
                        rs.Close()
                        Continue For
                    End If
                    Sql = "update saldo_bmp set "
                    If Not IsDBNull(rs.Fields("saldo_anterior").Value) Then Sql = Sql & "saldo_anterior=" & classPrincipal.SetDoubleMySql(rs.Fields("saldo_anterior").Value) & ","
                    If Not IsDBNull(rs.Fields("debito").Value) Then Sql = Sql & "debito=" & classPrincipal.SetDoubleMySql(rs.Fields("debito").Value) & ","
                    If Not IsDBNull(rs.Fields("credito").Value) Then Sql = Sql & "credito=" & classPrincipal.SetDoubleMySql(rs.Fields("credito").Value) & ","
                    If Not IsDBNull(rs.Fields("saldo_atual").Value) Then Sql = Sql & "saldo_atual=" & classPrincipal.SetDoubleMySql(rs.Fields("saldo_atual").Value)
                    Sql = Sql & " where conta_impressao='" & CStr(g) & "' and anomes=" & anomes
                    Sql = Sql & " and tipo='" & tipo & "'"
                    Call classMySQL.Executar(Sql)
                End If
                rs.Close()
            Next
            'ate aqui fiz uma coisa meio porca .. se for pra aimprimir o BMP a vardadeira procedure começa agora
            pgb.Value = 0
            pgb.Minimum = pgb.Value


            'agora é alimentado o campo imprimir=1 para as contas que por ventura sejam de lançamento e estejam com saldo
            Sql = "SELECT LEFT(conta_impressao," & contas(5) & ") as conta_impressao FROM saldo_bmp WHERE grau=7 and anomes=" & anomes & " and tipo='" & tipo & "' AND (saldo_anterior<>0 OR debito<>0 OR credito<>0 OR saldo_atual<>0) GROUP BY LEFT(conta_impressao," & contas(5) & ")"
            If classMySQL.Consultar(Sql, rs) = True Then

                If rs.RecordCount > 0 Then
                    pgb.Maximum = rs.RecordCount
                    Do While Not rs.EOF
                        ' Each ancestor from grade 6 down to 1 on that prefix path is flagged for
                        ' printing.
                        For g As Integer = 6 To 1 Step -1

                            Sql = "update saldo_bmp set imprimir=1 where grau=" & CStr(g) & " and mid(conta_formatada,1," & CStr(contas(g - 1)) & ")='" & EscaparSql(Mid(rs.Fields("conta_impressao").Value, 1, contas(g - 1))) & "'"
                            Sql = Sql & " and tipo='" & tipo & "' and anomes=" & anomes
                            Call classMySQL.Executar(Sql)
                        Next

                        ' Grade 1 rows are also matched on their print code against the first 4,
                        ' 3, 2 and 1 characters. This reaches rows whose short print codes do not
                        ' match the prefix rule.
                        For g As Integer = 4 To 1 Step -1
                            Sql = "update saldo_bmp set imprimir=1 where grau=1 and conta_impressao='" & EscaparSql(Mid(rs.Fields("conta_impressao").Value, 1, g)) & "'"
                            Sql = Sql & " and tipo='" & tipo & "' and anomes=" & anomes
                            Call classMySQL.Executar(Sql)
                        Next

                        pgb.Value += 1
                        rs.MoveNext()
                    Loop
                End If
                rs.Close()
            End If
            ' Grade 7 accounts with any non-zero value are flagged. This statement filters on
            ' neither anomes nor tipo.
            Sql = "UPDATE saldo_bmp SET imprimir=1 WHERE grau=7 AND (saldo_anterior<>0 OR debito<>0 OR credito<>0 OR saldo_atual<>0)"
            Call classMySQL.Executar(Sql)
        End If
        MsgBox("Processamento concluído.", MsgBoxStyle.Information, "Fim")
    End Sub

    Public Sub GravarSaldoDiario(id_conta As Double, data As Date)

        Dim Sql As String
        Dim rs, rs2 As New Recordset

        Sql = "select id,saldo_atual from saldo_diario where id_conta=" & id_conta & " and data<='" & Format(data, "yyyy-MM-dd") & "' order by desc limit 1"

        If classMySQL.Consultar(Sql, rs) = True Then
            If rs.RecordCount > 0 Then
                If rs.Fields("data").Value = data Then
                    Sql = "update saldo_diario set "
                    Sql = Sql & "debito="
                    Sql = Sql & "credito="
                    Sql = Sql & "saldo_atual=(saldo_anterior+debito)-credito"
                    Sql = Sql & " where id=" & rs.Fields("id").Value
                    Call classMySQL.Executar(Sql)
                Else
                    Sql = "insert into saldo_diario set "
                End If
            End If
        Else
            Sql += "insert into saldo_diario set "
        End If
    End Sub

    ''' <summary>
    ''' Segments are split on dots, and trailing segments whose numeric value is zero are dropped.
    ''' Zero segments in the middle are kept. Example: "1.2.03.00.00" becomes "1.2.03". If every
    ''' segment is zero, the result is empty.
    ''' </summary>
    Public Function RemoveZeroConta(conta As String) As String
        Dim linha() As String
        Dim s, texto As String
        Dim tam As Integer
        Dim LenTxt As Integer

        linha = Split(conta, ".")
        s = ""

        For g As Integer = linha.Length - 1 To 0 Step -1
            If Val(linha(g)) = 0 Then
                linha(g) = Nothing
            Else
                Exit For
            End If

        Next
        For g As Integer = 0 To linha.Length - 1
            ' Comparing a string with Nothing treats it as empty, so empty segments are skipped as
            ' well.
            If linha(g) <> Nothing Then
                s += linha(g) & "."
            End If
        Next
        tam = s.Length
        If tam > 0 Then s = Left(s, tam - 1)
        texto = ""
        ' A 4-character result has its trailing zero digits trimmed as well. Example: "1.20.00"
        ' first becomes "1.20" and then "1.2".
        If Len(s) = 4 Then
            LenTxt = s.Length
            For g As Integer = LenTxt To 1 Step -1
                If Val(Mid(s, g, 1)) = 0 Then
                    s = Left(s, s.Length - 1)
                Else
                    Exit For
                End If
            Next
        End If
        RemoveZeroConta = s
    End Function

    Public Function getGrauConta(conta_formatada As String)
        Dim c As String = RemoveZeroConta(conta_formatada)
        Dim arr2() As String
        arr2 = Split(c, ".")
        getGrauConta = UBound(arr2) + 1
    End Function


End Module
