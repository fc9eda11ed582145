Imports Modulos

''' <summary>
''' The pending eventos_reinf row through which the EFD-Reinf generation finds a register's record, as
''' FrmCadastroR4010 writes it: one 'PendenteEnvio' row per record, its description starting with the
''' event's code ("R-1050 …"), identificador and info_complementar as the generation reads them for that event.
''' </summary>
Module modEventosReinf

    Public Sub RegistrarEventoReinf(ByVal descricao As String, ByVal identificador As String, ByVal infoComplementar As String)
        Dim rst As New ADODB.Recordset
        Dim sql As String = "SELECT `id` FROM `eventos_reinf` WHERE substring(`evento`,1,6) = @p0 AND `identificador` = @p1 " &
                            "AND `info_complementar` = @p2 AND `status` = 'PendenteEnvio'"
        If classMySQL.Consultar(sql, rst, True, True, {Left(descricao, 6), identificador, infoComplementar}) AndAlso rst.RecordCount > 0 Then Exit Sub

        sql = "INSERT INTO `eventos_reinf` (`id`, `evento`, `status`, `data`, `id_empresa`, `identificador`, `pkey`, `info_complementar`) " &
              "SELECT IFNULL(MAX(`id`),0) + 1, @p0, 'PendenteEnvio', NOW(), (SELECT IFNULL(MAX(`id`),0) FROM `empresa`), @p1, @p2, @p3 FROM `eventos_reinf`"
        classMySQL.Executar(sql, True, True, 0, {descricao, identificador, Guid.NewGuid().ToString(), infoComplementar})
    End Sub

    ''' <summary>
    ''' Returns 2 when the month is closed, 1 when it is open and 3 after an exception. If Consultar
    ''' returns False, no Return runs and the Integer result is 0.
    ''' </summary>
    Public Function VerificarFechCompetencia(ByVal strCompetencia As String) As Integer
        Try
            Dim rs As New ADODB.Recordset
            Dim strCampoVerifReg As String

            ' Taking the right 4 and left 2 characters works for both "03/2024" and "032024".
            Dim strAno As String = Strings.Right(strCompetencia, 4)
            Dim strMes As String = Strings.Left(strCompetencia, 2)

            '''''''''''''''''''''''''''''''''''''''''''''''''''''
            '''''''''''' Verificando Fechamento ''''''''''''''''''
            strCampoVerifReg = "SELECT * "
            strCampoVerifReg += "FROM `fechamento_competencia` "
            strCampoVerifReg += "WHERE `fechado` = '1' "
            ' The backslash is doubled because MySQL reads it as an escape character inside quoted
            ' strings, and quotes are doubled so the value cannot end the literal.
            strCampoVerifReg += "AND `ano` = '" & Replace(Replace(strAno, "\", "\\"), "'", "''") & "' "
            strCampoVerifReg += "AND `mes` = '" & Replace(Replace(strMes, "\", "\\"), "'", "''") & "' "
            ' A month counts as closed only when `fechado` is '1' and `fechamento` holds a value.
            ' IFNULL makes a NULL read as empty.
            strCampoVerifReg += "AND IFNULL(`fechamento`,'') <> '' "
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''

            If classMySQL.Consultar(strCampoVerifReg, rs, True, True) Then
                If rs.RecordCount > 0 Then
                    Return 2 ' Documento está fechado nessa competência
                Else
                    Return 1 ' Documento não está fechado nessa competência
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return 3 ' Deu erro
        End Try
    End Function

End Module
