' Test helpers: the database the tests run against (the private MariaDB of .ci/run, at fiscal.ini's port) and
' the answer to the program's message boxes, which would otherwise block a test.
Imports MySqlConnector

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
<Assembly: LiberarRecursosDepoisDoTeste>

''' <summary>Runs the finalizers of the forms a test left behind while nothing else draws: mono's libgdiplus
''' aborts when a font is freed on the finalizer thread while the UI thread uses fontconfig.</summary>
Public Class LiberarRecursosDepoisDoTesteAttribute
    Inherits Xunit.Sdk.BeforeAfterTestAttribute

    Public Overrides Sub After(ByVal metodo As Reflection.MethodInfo)
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub
End Class

Public Module Ambiente

    ''' <summary>Runs SQL straight on the test server, outside the program (to arrange or check data).</summary>
    Public Function Sql(ByVal texto As String, ParamArray valores As Object()) As Object
        Dim porta = IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "fiscal.ini")).
            First(Function(l) l.StartsWith("porta=")).Substring(6)
        Using cn As New MySqlConnection("Server=127.0.0.1;Port=" & porta & ";User ID=root;Database=fiscal;AllowUserVariables=true")
            cn.Open()
            Using cmd As New MySqlCommand(texto, cn)
                For i = 0 To valores.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, valores(i))
                Next
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>Gives the program's setting nome (table configuracoes) the value valor (Nothing: no such row) and returns
    ''' what it held, which put back the same way restores it.</summary>
    Public Function MudarConfiguracao(ByVal nome As String, ByVal valor As Object) As Object
        Dim antes = Sql("SELECT valorPar FROM configuracoes WHERE nome = @p0", nome)
        If valor Is Nothing Then
            Sql("DELETE FROM configuracoes WHERE nome = @p0", nome)
        Else
            Sql("INSERT INTO configuracoes (nome, valorPar) VALUES (@p0, @p1) ON DUPLICATE KEY UPDATE valorPar = @p1", nome, valor)
        End If
        Return antes
    End Function

    ''' <summary>Answers every message box that opens while acao runs (with Enter) and returns their texts.</summary>
    Public Function ResponderMensagens(ByVal acao As Action) As List(Of String)
        Dim textos As New List(Of String)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If f.Modal AndAlso f.GetType().Name.Contains("MessageBox") Then
                                           Dim campo = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                           textos.Add(f.Text & ": " & If(campo?.GetValue(f), ""))
                                           f.Close()
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            acao()
        Finally
            timer.Stop()
        End Try
        Return textos
    End Function
End Module
