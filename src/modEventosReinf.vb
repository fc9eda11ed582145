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

End Module
