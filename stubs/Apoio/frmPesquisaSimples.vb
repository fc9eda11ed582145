' Stand-in for the maker's UI library (Apoio.UI), which can't be had here: the simple search dialog behind F3
' and the "Pesquisar" buttons. It lists the rows of a table, filters them as the user types, and hands the
' chosen row's first column to a method of the calling form, named by that form.
Namespace Apoio.UI

    Public Class frmPesquisaSimples
        Inherits Form

        ''' <summary>The form whose method p2MetodoOrigem receives the chosen row.</summary>
        Public Property p1FormOrigem As Form
        Public Property p2MetodoOrigem As String
        ''' <summary>The table to list, as the SQL names it (may be db.table or backticked).</summary>
        Public Property p3Tabela As String
        ''' <summary>A WHERE fragment that every listing keeps.</summary>
        Public Property p4CriterioOpcional As String
        Public Property p5OrdemListagem As String
        ''' <summary>One row per listed column: {caption, alignment "D" (right) or "E" (left)}.</summary>
        Public Property p6Colunas As String(,)
        ''' <summary>The expressions listed; the first one is handed back.</summary>
        Public Property p7ColunasLista As String()
        ''' <summary>The expressions the user can filter on, in the order of p6.</summary>
        Public Property p8ColunasFiltro As String()
        ''' <summary>Set by the callers that want the chosen row back: the chosen row always goes to p2MetodoOrigem.</summary>
        Public Property p9RetornarResultado As Boolean

        Private ReadOnly cboColuna As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 200}
        Private ReadOnly txtFiltro As New TextBox With {.Width = 380}
        Private ReadOnly lvLista As New ListView With {.View = View.Details, .FullRowSelect = True, .GridLines = True,
            .MultiSelect = False, .HideSelection = False, .Dock = DockStyle.Fill}

        Public Sub New()
            Text = "Pesquisa"
            Size = New Size(720, 480)
            StartPosition = FormStartPosition.CenterParent
            KeyPreview = True
            Dim topo As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 32}
            topo.Controls.Add(New Label With {.Text = "Pesquisar por:", .AutoSize = True, .Margin = New Padding(3, 8, 3, 0)})
            topo.Controls.Add(cboColuna)
            topo.Controls.Add(txtFiltro)
            Controls.Add(lvLista)
            Controls.Add(topo)
            AddHandler txtFiltro.TextChanged, Sub() Carregar()
            AddHandler cboColuna.SelectedIndexChanged, Sub() If txtFiltro.Text <> "" Then Carregar()
            AddHandler lvLista.DoubleClick, Sub() Escolher()
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            MyBase.OnLoad(e)
            For i = 0 To p6Colunas.GetUpperBound(0)
                lvLista.Columns.Add(p6Colunas(i, 0), 150, If(p6Colunas(i, 1) = "D", HorizontalAlignment.Right, HorizontalAlignment.Left))
            Next
            For i = 0 To p8ColunasFiltro.Length - 1
                cboColuna.Items.Add(If(i <= p6Colunas.GetUpperBound(0), p6Colunas(i, 0), p8ColunasFiltro(i)))
            Next
            If cboColuna.Items.Count > 0 Then cboColuna.SelectedIndex = 0
            ActiveControl = txtFiltro
            Carregar()
        End Sub

        ''' <summary>Lists the rows of p3Tabela; the typed text narrows them on the chosen p8 column.</summary>
        Private Sub Carregar()
            Dim condicoes As New List(Of String)
            Dim parametros As Object() = Nothing
            If p4CriterioOpcional <> "" Then condicoes.Add("(" & p4CriterioOpcional & ")")
            If txtFiltro.Text <> "" AndAlso cboColuna.SelectedIndex >= 0 Then
                condicoes.Add(p8ColunasFiltro(cboColuna.SelectedIndex) & " LIKE @p0")
                parametros = {"%" & txtFiltro.Text & "%"}
            End If
            Dim sql = "SELECT " & String.Join(", ", p7ColunasLista) & " FROM " & p3Tabela
            If condicoes.Count > 0 Then sql &= " WHERE " & String.Join(" AND ", condicoes)
            If p5OrdemListagem <> "" Then sql &= " ORDER BY " & p5OrdemListagem

            Dim rs As New ADODB.Recordset
            lvLista.BeginUpdate()
            lvLista.Items.Clear()
            If Modulos.classMySQL.Consultar(sql, rs, True, True, parametros) Then
                While Not rs.EOF
                    Dim item = lvLista.Items.Add(rs.Fields(0).Value & "")
                    item.Tag = rs.Fields(0).Value
                    For i = 1 To rs.Fields.Count - 1
                        item.SubItems.Add(rs.Fields(i).Value & "")
                    Next
                    rs.MoveNext()
                End While
                rs.Close()
            End If
            lvLista.EndUpdate()
            If lvLista.Items.Count > 0 Then lvLista.Items(0).Selected = True
        End Sub

        ''' <summary>Hands the chosen row's first column to the origin form's method (late bound, so the
        ''' value is converted to the method's parameter type) and closes.</summary>
        Private Sub Escolher()
            If lvLista.SelectedItems.Count = 0 Then Return
            CallByName(p1FormOrigem, p2MetodoOrigem, CallType.Method, lvLista.SelectedItems(0).Tag)
            Close()
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                Escolher()
            ElseIf e.KeyCode = Keys.Escape Then
                Close()
            End If
        End Sub
    End Class

End Namespace
