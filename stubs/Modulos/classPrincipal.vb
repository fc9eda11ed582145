' Stand-in for the maker's Modulos library, which can't be had here: the program-wide values (database names and the
' signed-in user, from fiscal.ini) and the form, key, combo, date and table helpers the forms call. A module, as the forms
' call its members unqualified both with "Imports Modulos.classPrincipal" and with "Imports Modulos" alone.
Imports System.Data
Imports System.Globalization

Namespace Modulos

    Public Module classPrincipal

        ''' <summary>The database server the program works on.</summary>
        Public strServidor As String = Configuracao.Valor("servidor", "127.0.0.1")
        Public mySqlDataBase As String = Configuracao.Valor("mySqlDataBase", "fiscal")
        Public strBancoDados As String = Configuracao.Valor("strBancoDados", mySqlDataBase)
        Public strBD_Faturamento As String = Configuracao.Valor("strBD_Faturamento", "faturamento")
        Public strBD_FatWin As String = Configuracao.Valor("strBD_FatWin", "fatwin")
        Public strBD_Almox As String = Configuracao.Valor("strBD_Almox", "almox")
        Public strBD_PlanoContas As String = Configuracao.Valor("strBD_PlanoContas", "ctb")
        Public strBD_Cep_Selteza As String = Configuracao.Valor("strBD_Cep_Selteza", "cep")
        Public strBD_Financeiro As String = Configuracao.Valor("strBD_Financeiro", "financeiro")

        ''' <summary>The program's name, the title of its messages.</summary>
        Public pstrSistema As String = "fiscal.NET - Módulo Fiscal"

        ''' <summary>The signed-in user; there is no sign-in screen, so it comes from fiscal.ini (id, login, nome).</summary>
        Public usuario As New UsuarioLogado With {
            .id = CInt(Configuracao.Valor("id", "0")),
            .login = Configuracao.Valor("login", Environment.UserName),
            .nome = Configuracao.Valor("nome", Environment.UserName)}

        Public Class UsuarioLogado
            Public id As Integer
            Public login As String
            Public nome As String
        End Class

        ''' <summary>An entry of a combo filled by CarregaTabelaComboBox: shows the description, keeps the id.</summary>
        Private Class ItemComboBox
            Public Id As Object
            Public Descricao As String
            Public Overrides Function ToString() As String
                Return Descricao
            End Function
        End Class

        ''' <summary>Empties the input boxes of a form and of every container in it, unticks its check boxes and leaves its
        ''' combos with no choice (their lists stay).</summary>
        Public Sub LimparForm(ByVal controle As Control)
            For Each filho As Control In controle.Controls
                If TypeOf filho Is TextBoxBase Then
                    filho.Text = ""
                ElseIf TypeOf filho Is ComboBox Then
                    Dim combo = DirectCast(filho, ComboBox)
                    combo.SelectedIndex = -1
                    If combo.DropDownStyle <> ComboBoxStyle.DropDownList Then combo.Text = ""
                ElseIf TypeOf filho Is CheckBox Then
                    DirectCast(filho, CheckBox).Checked = False
                End If
                LimparForm(filho)
            Next
        End Sub

        ''' <summary>KeyPress filter: lets digits and control keys (Backspace, Ctrl+C/V ...) through and cancels any other key
        ''' by setting it to Chr(0) (callers pass e.KeyChar). aceitaNegativo also lets a leading minus through.</summary>
        Public Sub SomenteInteger(ByRef tecla As Char, ByVal caixa As TextBoxBase, ByVal aceitaNegativo As Boolean)
            If Char.IsDigit(tecla) OrElse Char.IsControl(tecla) OrElse Negativo(tecla, caixa, aceitaNegativo) Then Return
            tecla = ChrW(0)
        End Sub

        ''' <summary>KeyPress filter for amounts: as SomenteInteger, plus one decimal separator (the comma in pt-BR).</summary>
        Public Sub SomenteDouble(ByRef tecla As Char, ByVal caixa As TextBoxBase, ByVal aceitaNegativo As Boolean)
            Dim separador = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            If tecla = separador AndAlso Not caixa.Text.Contains(separador) Then Return
            SomenteInteger(tecla, caixa, aceitaNegativo)
        End Sub

        Private Function Negativo(ByVal tecla As Char, ByVal caixa As TextBoxBase, ByVal aceitaNegativo As Boolean) As Boolean
            Return aceitaNegativo AndAlso tecla = "-"c AndAlso caixa.SelectionStart = 0 AndAlso Not caixa.Text.Contains("-")
        End Function

        ''' <summary>A number as SQL writes it (point as decimal separator); a null is 0.</summary>
        Public Function SetDoubleMySql(ByVal valor As Object) As String
            If valor Is Nothing OrElse IsDBNull(valor) Then Return "0"
            Return CDec(valor).ToString(CultureInfo.InvariantCulture)
        End Function

        ''' <summary>A date as SQL writes it, yyyy-MM-dd, with the time when comHora.</summary>
        Public Function SetDateMySql(ByVal data As Date, ByVal comHora As Boolean) As String
            Return data.ToString(If(comHora, "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd"), CultureInfo.InvariantCulture)
        End Function

        Public Function GetUltimoDiaMes(ByVal mes As Integer, ByVal ano As Integer) As Integer
            Return Date.DaysInMonth(ano, mes)
        End Function

        ''' <summary>The database server's clock (the local one if the server can't be asked).</summary>
        Public Function GetDataHoraMySQL() As Date
            Dim rs As ADODB.Recordset = Nothing
            If classMySQL.Consultar("SELECT NOW()", rs, True, True) Then Return CDate(rs.Fields(0).Value)
            Return Now
        End Function

        ''' <summary>Truncates (never rounds) a value to the given number of decimals: 2.349 to 2 gives 2.34.</summary>
        Public Function Truncate(ByVal valor As Double, ByVal casas As Integer) As Double
            Dim fator = CDec(10 ^ casas)
            Return CDbl(Math.Truncate(CDec(valor) * fator) / fator)
        End Function

        ''' <summary>Whether the table exists in the given database ("" is the program's own database).</summary>
        Public Function VerificaSeExisteTabela(ByVal tabela As String, ByVal banco As String) As Boolean
            Dim rs As ADODB.Recordset = Nothing
            Dim sql = "SELECT COUNT(*) FROM information_schema.tables WHERE table_schema = IF(@p1 = '', DATABASE(), @p1) AND table_name = @p0"
            Return classMySQL.Consultar(sql, rs, True, True, {tabela, banco}) AndAlso CInt(rs.Fields(0).Value) > 0
        End Function

        ''' <summary>The value of one column in the first row of a table (callers give column and table as SQL, backticks
        ''' included), optionally filtered by condicao and sorted by ordem; padrao when there is no row.</summary>
        Public Function GetValorCampoTabela(ByVal campo As String, ByVal tabela As String, Optional ByVal condicao As String = "",
                                        Optional ByVal ordem As String = "", Optional ByVal mostrarErro As Boolean = False,
                                        Optional ByVal padrao As String = "") As String
            Dim rs As ADODB.Recordset = Nothing
            Dim sql = "SELECT " & campo & " FROM " & tabela
            If condicao <> "" Then sql &= " WHERE " & condicao
            If ordem <> "" Then sql &= " ORDER BY " & ordem
            If Not classMySQL.Consultar(sql & " LIMIT 1", rs, mostrarErro, True) OrElse rs.RecordCount = 0 Then Return padrao
            Return Convert.ToString(rs.Fields(0).Value)
        End Function

        ''' <summary>Fills a combo with the rows of a table (id kept per entry, description shown); limpar empties it first.
        ''' selecionar, when given, is the id chosen afterwards.</summary>
        Public Sub CarregaTabelaComboBox(ByVal combo As ComboBox, ByVal tabela As String, ByVal campoId As String, ByVal campoDescricao As String,
                                     ByVal condicao As String, ByVal ordem As String, ByVal direcao As String,
                                     ByVal selecionar As Object, ByVal limpar As Boolean)
            Dim rs As ADODB.Recordset = Nothing
            Dim sql = "SELECT " & campoId & ", " & campoDescricao & " FROM " & tabela
            If condicao <> "" Then sql &= " WHERE " & condicao
            If ordem <> "" Then sql &= " ORDER BY " & ordem & " " & direcao
            If limpar Then combo.Items.Clear()
            If Not classMySQL.Consultar(sql, rs, True, True) Then Return
            Do While Not rs.EOF
                combo.Items.Add(New ItemComboBox With {.Id = rs.Fields(0).Value, .Descricao = Convert.ToString(rs.Fields(1).Value)})
                rs.MoveNext()
            Loop
            If selecionar IsNot Nothing Then combo.SelectedIndex = GetSelectedIndexComboBoxDDS(combo, selecionar)
        End Sub

        ''' <summary>The id of the chosen entry of a combo filled by CarregaTabelaComboBox; padrao when none is chosen.</summary>
        Public Function GetValorComboBoxDDS(ByVal combo As ComboBox, Optional ByVal padrao As Object = 0) As Object
            Dim item = TryCast(combo.SelectedItem, ItemComboBox)
            Return If(item Is Nothing, padrao, item.Id)
        End Function

        ''' <summary>The position of the entry with that id in a combo filled by CarregaTabelaComboBox; -1 when there is none.</summary>
        Public Function GetSelectedIndexComboBoxDDS(ByVal combo As ComboBox, ByVal id As Object) As Integer
            For i = 0 To combo.Items.Count - 1
                Dim item = TryCast(combo.Items(i), ItemComboBox)
                If item IsNot Nothing AndAlso Convert.ToString(item.Id) = CStr(id) Then Return i
            Next
            Return -1
        End Function

        ''' <summary>The header of every report (subreport relatorioCabecalhoPadrao): the company's row of `empresa` with the
        ''' report's titulo, subtitulo and complemento beside it.</summary>
        Public Function GetCabecalhoRelatorio(ByVal titulo As String, ByVal subtitulo As String, ByVal complemento As String) As DataTable
            Dim sql = "SELECT e.*, @p0 AS titulo, @p1 AS subtitulo, @p2 AS complemento FROM `empresa` e ORDER BY e.id LIMIT 1"
            Return classMySQL.LerTabela(sql, True, True, {titulo, subtitulo, complemento})
        End Function

        ''' <summary>Writes a setting of the config table (ModPrincipal.getConfig reads it): a new name is inserted with all its
        ''' data, a known one only gets the new value.</summary>
        Public Sub SetConfig(ByVal nome As String, ByVal tipo As String, ByVal valor As String, ByVal descricao As String,
                             ByVal grupo As String, ByVal ordem As Integer, ByVal opcoes As String, ByVal ajuda As String)
            Dim sql = "INSERT INTO `configuracoes` (`nome`, `tipo`, `valorPar`, `descricao`, `grupo`, `ordem`, `opcoes`, `ajuda`) " &
                      "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7) ON DUPLICATE KEY UPDATE `valorPar` = VALUES(`valorPar`)"
            classMySQL.Executar(sql, True, True, Nothing, {nome, tipo, valor, descricao, grupo, ordem, opcoes, ajuda})
        End Sub

        ''' <summary>The stored proxy password is kept scrambled: each printable character is turned half way round the
        ''' printable range, so the same call scrambles and unscrambles.</summary>
        Public Function Crypt(ByVal texto As Object) As String
            Dim resultado = Convert.ToString(texto).ToCharArray()
            For i = 0 To resultado.Length - 1
                Dim codigo = AscW(resultado(i))
                If codigo >= 33 AndAlso codigo <= 126 Then resultado(i) = ChrW(33 + (codigo - 33 + 47) Mod 94)
            Next
            Return New String(resultado)
        End Function

    End Module

End Namespace
