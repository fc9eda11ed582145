' Builds two inventory grids for the year-end stock of the previous year. On load, the open
' competence period (month and year) is read from fechamento_competencia into txtMesAno. The
' import button then checks whether the month is February and whether the previous year's year-end
' snapshot table has rows. Only then does it fill dgvBlocoH005 with one total-value row and
' dgvBlocoH010 with one row per item. Both grid loaders name the snapshot table from the config
' sigla plus the previous year and "1231", and both keep only the almox codes OB, ME and MS.
Imports System.Windows.Forms
Imports Modulos
Imports ADODB
Imports Apoio.UI.clsGeral

Public Class FrmInformacaoBlocoH

    Private Sub btFechar_Click(sender As System.Object, e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btImportar_Click(sender As System.Object, e As System.EventArgs) Handles btImportar.Click
        buscar()
    End Sub

    Private Sub buscar()
        ' The wait dialog is shown modeless, owned by this form, and the form is disabled
        ' underneath it. Every exit path must close the dialog and re-enable the form.
        Dim f As New Apoio.UI.frmAguarde
        f.Show(Me)

        Me.Enabled = False

        ' txtMesAno is read as MMYYYY. For example, "022024" gives mesComp "02" and anoComp
        ' "2024".
        Dim anoComp As String = Mid(Me.txtMesAno.Text, 3, 4)
        Dim mesComp As String = Mid(Me.txtMesAno.Text, 1, 2)
        ' This needs six digits in txtMesAno. If carregarCompetencia left it empty or incomplete,
        ' nothing is loaded.
        Dim anoNum, mesNum As Integer
        If Not Integer.TryParse(anoComp, anoNum) OrElse Not Integer.TryParse(mesComp, mesNum) OrElse mesNum < 1 OrElse mesNum > 12 OrElse anoNum < 1 OrElse anoNum > 9999 Then
            Me.Enabled = True
            f.Close()
            Exit Sub
        End If
        ' Gives the last day of the month, for example 29 for 02/2024, and cannot throw because
        ' the range check above has passed.
        Dim ultimoDiaComp As Integer = Date.DaysInMonth(anoNum, mesNum)

        Dim dtInicialComp As String = "01/" & mesComp & "/" & anoComp
        Dim dtFinalComp As String = CStr(ultimoDiaComp) & "/" & mesComp & "/" & anoComp

        ' For anoComp "2024" this gives "2023", so the table queried is
        ' material_<sigla>_01_20231231.
        Dim dataAnoAnterior = CStr(CInt(anoComp) - 1)
        ' Backticks are doubled so the sigla stays inside the backtick-quoted table identifier.
        Dim siglaEmpresa As String = Replace(ModPrincipal.getConfig("alneto.sigla", ""), "`", "``")

        Dim sql As String
        Dim rs As New Recordset
        ' Only February triggers a load. In any other month, both grids are left as they were.
        If mesComp = "02" Then

            ' É necessário verificar se foi feito o inventário do ano anterior
            sql = "Select * FROM `almox`.`material_" & siglaEmpresa & "_01_" & dataAnoAnterior & "1231` `i` "

            ' Both helpers run only when the query succeeds and the snapshot table returns at
            ' least one row.
            If classMySQL.Consultar(sql, rs, True, True) Then
                If rs.RecordCount > 0 Then
                    rs.Close()
                    buscarH005(siglaEmpresa, dataAnoAnterior)
                    buscarH010(siglaEmpresa, dataAnoAnterior)
                End If
            End If
            ' rs may already have been closed in the branch above. Closing it again raises an
            ' error, which the empty Catch absorbs.
            Try
                If Not rs Is Nothing Then
                    rs.Close()
                End If
            Catch ex As Exception
            End Try
        End If
        Me.Enabled = True
        f.Close()
    End Sub

    ''' <summary>
    ''' Sums saldo_financeiro over the filtered snapshot into a single grid row dated 31/12 of the
    ''' previous year.
    ''' </summary>
    Private Sub buscarH005(ByVal siglaEmpresa As String, ByVal dataAnoAnterior As String)
        Dim Sql As String
        Dim rs As New Recordset


        ' IFNULL inside SUM counts null balances as zero. SUM over zero matching rows still
        ' returns NULL, which is handled below.
        Sql = "SELECT SUM(IFNULL(m.saldo_financeiro,0)) v_VL_TOTAL_ESTOQUE "
        Sql = Sql & "FROM `almox`.`material_" & siglaEmpresa & "_01_" & dataAnoAnterior & "1231` m "
        ' The inner join keeps only snapshot rows whose id also exists in the material table of
        ' the database named by strBD_Almox.
        Sql = Sql & "INNER JOIN `" & Replace(classPrincipal.strBD_Almox, "`", "``") & "`.`material` ma ON m.id = ma.id "
        Sql = Sql & "WHERE m.almox IN ('OB', 'ME', 'MS') "

        ' Cleared before querying, so a failed query leaves the grid empty rather than stale.
        Me.dgvBlocoH005.Rows.Clear()

        If classMySQL.Consultar(Sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                ' A NULL total becomes "0" before the conversion to Double.
                Dim valor As Double = CType(IIf(IsDBNull(rs.Fields("v_VL_TOTAL_ESTOQUE").Value), "0", rs.Fields("v_VL_TOTAL_ESTOQUE").Value), Double)
                Me.dgvBlocoH005.Rows.Add("31/12/" & dataAnoAnterior, _
                                         Format(valor, "Standard"), _
                                         "01 – No final no período")

                ' Column alignment and row selection are set only when a row was added.
                Me.dgvBlocoH005.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                Me.dgvBlocoH005.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                Me.dgvBlocoH005.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End If
        End If

        Try
            If Not rs Is Nothing Then
                rs.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Lists every item of the snapshot, grouped by id, unit and description and ordered by id, one
    ''' grid row each.
    ''' </summary>
    Private Sub buscarH010(ByVal siglaEmpresa As String, ByVal dataAnoAnterior As String)
        Dim Sql As String
        Dim rs As New Recordset

        Sql = "Select "
        Sql = Sql & "m.id As v_COD_ITEM, "
        Sql = Sql & "ma.unidade As v_UNID, "
        Sql = Sql & "SUM(IFNULL(m.saldo_fisico,0)) As v_QTD, "
        ' Unit value is total financial balance divided by total physical quantity, for example
        ' 150 / 10 = 15. When the quantity sums to 0, MySQL returns NULL, which becomes "0"
        ' further down.
        Sql = Sql & "(SUM(IFNULL(m.saldo_financeiro,0)) / SUM(IFNULL(m.saldo_fisico,0))) As v_VL_UNIT, "
        Sql = Sql & "SUM(IFNULL(m.saldo_financeiro,0)) As v_VL_ITEM, "
        ' The constant columns fill the fixed fields of each row. The grid's sixth column shows a
        ' fixed text instead of IndProp.
        Sql = Sql & "0 As v_IND_PROP, "
        Sql = Sql & "'' as v_COD_PART, "
        Sql = Sql & "ma.descricao as v_TXT_COMPL, "
        Sql = Sql & "'5754' as v_COD_CTA, "
        Sql = Sql & "SUM(IFNULL(m.saldo_financeiro,0)) as v_VL_ITEM_IR "
        Sql = Sql & "FROM `almox`.`material_" & siglaEmpresa & "_01_" & dataAnoAnterior & "1231` m "
        Sql = Sql & "INNER JOIN `" & Replace(classPrincipal.strBD_Almox, "`", "``") & "`.`material` ma ON m.id = ma.id "
        Sql = Sql & "WHERE m.almox IN ('OB', 'ME', 'MS') "
        Sql = Sql & "GROUP BY m.id, ma.unidade, ma.descricao ORDER BY m.id "

        ' Cleared first, so a failed query leaves no stale rows.
        Me.dgvBlocoH010.Rows.Clear()

        If classMySQL.Consultar(Sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                Dim CodigoItem, Unidade, Qtd, ValorUnit, ValorItem, IndProp, codPart, descricao, codCta, ValorItemIR As String
                ' MoveNext at the end of the loop body is what advances the loop. Without it the
                ' same row would be added forever.
                While Not rs.EOF
                    CodigoItem = CType(IIf(IsDBNull(rs.Fields("v_COD_ITEM").Value), "", rs.Fields("v_COD_ITEM").Value), String)
                    Unidade = CStr(IIf(IsDBNull(rs.Fields("v_UNID").Value), "", rs.Fields("v_UNID").Value))
                    Qtd = CStr(IIf(IsDBNull(rs.Fields("v_QTD").Value), "0", rs.Fields("v_QTD").Value))
                    ValorUnit = CStr(IIf(IsDBNull(rs.Fields("v_VL_UNIT").Value), "0", rs.Fields("v_VL_UNIT").Value))
                    ValorItem = CStr(IIf(IsDBNull(rs.Fields("v_VL_ITEM").Value), "0", rs.Fields("v_VL_ITEM").Value))
                    IndProp = CStr(IIf(IsDBNull(rs.Fields("v_IND_PROP").Value), "", rs.Fields("v_IND_PROP").Value))
                    codPart = CStr(IIf(IsDBNull(rs.Fields("v_COD_PART").Value), "", rs.Fields("v_COD_PART").Value))
                    descricao = CStr(IIf(IsDBNull(rs.Fields("v_TXT_COMPL").Value), "", rs.Fields("v_TXT_COMPL").Value))
                    codCta = CStr(IIf(IsDBNull(rs.Fields("v_COD_CTA").Value), "", rs.Fields("v_COD_CTA").Value))
                    ValorItemIR = CStr(IIf(IsDBNull(rs.Fields("v_VL_ITEM_IR").Value), "0", rs.Fields("v_VL_ITEM_IR").Value))

                    Me.dgvBlocoH010.Rows.Add(CodigoItem, _
                                             Unidade, _
                                             Qtd, _
                                             Format(ValorUnit, "Standard"), _
                                             Format(ValorItem, "Standard"), _
                                             "0- Item de propriedade do informante e em seu poder", _
                                             codPart, _
                                             descricao, _
                                             codCta, _
                                             Format(ValorItemIR, "Standard"))


                    rs.MoveNext()
                End While
            End If

            ' Applied whenever the query succeeds, even with zero rows. Columns 5 to 7 keep their
            ' default alignment.
            Me.dgvBlocoH010.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            Me.dgvBlocoH010.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            Me.dgvBlocoH010.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            Me.dgvBlocoH010.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            Me.dgvBlocoH010.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            Me.dgvBlocoH010.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            Me.dgvBlocoH010.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            Me.dgvBlocoH010.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        End If

        Try
            If Not rs Is Nothing Then
                rs.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills txtMesAno before the user can press the import button.
    ''' </summary>
    Private Sub FrmInformacaoBlocoH_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.carregarCompetencia()
    End Sub


    Private Sub carregarCompetencia()
        Dim rs As New ADODB.Recordset
        Try
            Dim Sql = String.Empty

            Dim v_MES As String = String.Empty
            Dim v_ANO As String = String.Empty

            ' Selects the periods whose fechado is 0 or null. Without an ORDER BY, the first row
            ' returned is the one used when several are open.
            Sql = "Select * from fechamento_competencia where ifnull(fechado,0)=0 "

            If classMySQL.Consultar(Sql, rs, True, True) Then
                If rs.RecordCount > 0 Then
                    If Not rs.EOF Then
                        v_MES = CStr(IIf(IsDBNull(rs.Fields("mes").Value), "", rs.Fields("mes").Value))
                        v_ANO = CStr(IIf(IsDBNull(rs.Fields("ano").Value), "", rs.Fields("ano").Value))
                        ' mes and ano are joined with no separator, so mes must be two digits. A
                        ' mes of "2" with ano "2024" gives "22024", which buscar reads as month 22
                        ' and rejects.
                        Me.txtMesAno.Text = v_MES & v_ANO
                    Else
                        ' Each failure branch shows the same message and leaves txtMesAno
                        ' unchanged, so buscar later loads nothing.
                        MsgBox("Erro na obtenção da competência, não é possível prosseguir.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ERRO")
                        Exit Sub
                    End If
                Else
                    MsgBox("Erro na obtenção da competência, não é possível prosseguir.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ERRO")
                    Exit Sub
                End If
            Else
                MsgBox("Erro na obtenção da competência, não é possível prosseguir.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ERRO")
                Exit Sub
            End If

        Catch ex As Exception
            ' Any exception from the query or field access is shown, and the form stays open.
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs even after Exit Sub, and closes only an open recordset, so a never-opened one
            ' is skipped.
            If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
        End Try
    End Sub
End Class
