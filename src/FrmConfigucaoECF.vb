' Fills a form with the ECF header settings: on Load it first fills every dropdown with fixed
' options, then calls a fixed sequence of loaders that read saved values from the database into
' the controls. Each option's text starts with its code, such as "3 - …" or "S – …". The loaders
' select entries by searching for that code prefix, so the combos must be filled before any loader
' runs. The header loader shown here reads the ecf_registro0000 table, and a key filter keeps the
' version-code box to integer input.
Imports Modulos
Imports Modulos.classPrincipal

Partial Public Class FrmConfigucaoECF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This handler only closes the form. Nothing here writes the control values back to the
    ''' database.
    ''' </summary>
    Private Sub btFechar_Click(sender As System.Object, e As System.EventArgs) Handles btFechar.Click
        Me.Close()

    End Sub


    ''' <summary>
    ''' Load fires once, before the form is first shown, so the lists and stored values are already
    ''' in place when the user sees them.
    ''' </summary>
    Private Sub FrmConfigucaoECF_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Call carregarInformacoes()

    End Sub

    ''' <summary>
    ''' The order is required. The loaders find combo entries by item text, so if they ran before
    ''' carregarCombos, FindString would return -1 and every combo would stay unselected.
    ''' </summary>
    Private Sub carregarInformacoes()
        Call carregarCombos()

        ' The loaders run one after another in this fixed order. Each one fills only the controls
        ' for its own record.
        Call carregarRegistro0000()
        Call carregarRegistro0010()
        Call carregarRegistro0020()
        Call carregarRegistro0021()
        Call carregarRegistro0030()

        Call carregarRegistro0930()

    End Sub


    ''' <summary>
    ''' Every list is cleared before it is filled, so calling this again rebuilds the items instead
    ''' of duplicating them. It also drops any current selection.
    ''' </summary>
    Private Sub carregarCombos()
        cboIndInicioPeriodo.Items.Clear()
        ' Format(0, "0") gives "0", so the item reads "0 - Regular …". The "0" pattern writes a
        ' whole number without padding, which keeps the code prefix identical to what the loaders
        ' search for.
        cboIndInicioPeriodo.Items.Add(Format(0, "0") & " - Regular (Início no primeiro dia do ano)")
        cboIndInicioPeriodo.Items.Add(Format(1, "0") & " - Abertura (Início de atividades no ano-calendário)")
        cboIndInicioPeriodo.Items.Add(Format(2, "0") & " - Resultante de cisão/fusão ou remanescente de cisão, ou realizou incorporação")
        cboIndInicioPeriodo.Items.Add(Format(3, "0") & " - Resultante de Mudança de Qualificação da Pessoa Jurídica")
        cboIndInicioPeriodo.Items.Add(Format(4, "0") & " - Início de obrigatoriedade da entrega no curso do ano calendário")

        cboSituacaoEspecial.Items.Clear()
        cboSituacaoEspecial.Items.Add(Format(0, "0") & " - Normal (Sem ocorrência de situação especial ou evento)")
        cboSituacaoEspecial.Items.Add(Format(1, "0") & " - Extinção")
        cboSituacaoEspecial.Items.Add(Format(2, "0") & " - Fusão")
        cboSituacaoEspecial.Items.Add(Format(3, "0") & " - Incorporação \ Incorporada")
        cboSituacaoEspecial.Items.Add(Format(4, "0") & " - Incorporação \ Incorporadora")
        cboSituacaoEspecial.Items.Add(Format(5, "0") & " - Cisão Total")
        cboSituacaoEspecial.Items.Add(Format(6, "0") & " - Cisão Parcial")
        cboSituacaoEspecial.Items.Add(Format(7, "0") & " - Mudança de Qualificação da Pessoa Jurídica")
        cboSituacaoEspecial.Items.Add(Format(8, "0") & " - Desenquadramento de Imune/Isenta")
        cboSituacaoEspecial.Items.Add(Format(9, "0") & " - Inclusão no Simples Nacional")

        ' These items use an en dash, not a hyphen. The loader searches only by the bare stored
        ' letter, so "N" matches "N – ECF original" whatever dash follows it.
        cboRetificadora.Items.Clear()
        cboRetificadora.Items.Add("S – ECF retificadora")
        cboRetificadora.Items.Add("N – ECF original")
        cboRetificadora.Items.Add("F – ECF original com mudança de forma de tributação")

        cboTipoECF.Items.Clear()
        cboTipoECF.Items.Add(Format(0, "0") & " - ECF de empresa não participante de SCP como sócio ostensivo")
        cboTipoECF.Items.Add(Format(1, "0") & " - ECF de empresa participante de SCP como sócio ostensivo")
        cboTipoECF.Items.Add(Format(2, "0") & " - ECF da SCP")

        cmbOptanteRefis.Items.Clear()
        cmbOptanteRefis.Items.Add("Sim")
        cmbOptanteRefis.Items.Add("Não")

        cboOptantePaes.Items.Clear()
        cboOptantePaes.Items.Add("Sim")
        cboOptantePaes.Items.Add("Não")

        cboOptanteRtt.Items.Clear()
        cboOptanteRtt.Items.Add("Sim")
        cboOptanteRtt.Items.Add("Não")

        ' The codes here start at 1, so an item's position is its code minus one. Looking items up
        ' by their text avoids depending on that offset.
        cboTributacaoLucro.Items.Clear()
        cboTributacaoLucro.Items.Add(Format(1, "0") & " - Lucro Real")
        cboTributacaoLucro.Items.Add(Format(2, "0") & " - Lucro Real/Arbitrado")
        cboTributacaoLucro.Items.Add(Format(3, "0") & " - Lucro Presumido/Real")
        cboTributacaoLucro.Items.Add(Format(4, "0") & " - Lucro Presumido/Real/Arbitrado")
        cboTributacaoLucro.Items.Add(Format(5, "0") & " - Lucro Presumido")
        cboTributacaoLucro.Items.Add(Format(6, "0") & " - Lucro Arbitrado")
        cboTributacaoLucro.Items.Add(Format(7, "0") & " - Lucro Presumido/Arbitrado")
        cboTributacaoLucro.Items.Add(Format(8, "0") & " - Imune do IRPJ")
        cboTributacaoLucro.Items.Add(Format(9, "0") & " - Isenta do IRPJ")

        ' This list also separates the letter from its label with an en dash. A search that
        ' included " - " would not match these items.
        cboPeridoApuracao.Items.Clear()
        cboPeridoApuracao.Items.Add("A – Anual")
        cboPeridoApuracao.Items.Add("T – Trimestral")

        cboQualificacaoPJ.Items.Clear()
        cboQualificacaoPJ.Items.Add(Format(1, "0") & " - PJ em Geral")
        cboQualificacaoPJ.Items.Add(Format(2, "0") & " - PJ Componente do Sistema Financeiro")
        cboQualificacaoPJ.Items.Add(Format(3, "0") & " - Sociedades Seguradoras, de Capitalização ou Entidade Aberta de Previdência Complementar")

        ' The four quarterly combos get the same five options. "0" comes first and marks a quarter
        ' outside the period.
        cboTribucao1.Items.Clear()
        cboTribucao1.Items.Add("0 - ZERO - Não informado – trimestre não compreendido no período de apuração")
        cboTribucao1.Items.Add("R - Real")
        cboTribucao1.Items.Add("P - Presumido")
        cboTribucao1.Items.Add("A - Arbitrado")
        cboTribucao1.Items.Add("E - Real Estimativa")

        cboTribucao2.Items.Clear()
        cboTribucao2.Items.Add("0 - ZERO - Não informado – trimestre não compreendido no período de apuração")
        cboTribucao2.Items.Add("R - Real")
        cboTribucao2.Items.Add("P - Presumido")
        cboTribucao2.Items.Add("A - Arbitrado")
        cboTribucao2.Items.Add("E - Real Estimativa")

        cboTribucao3.Items.Clear()
        cboTribucao3.Items.Add("0 - ZERO - Não informado – trimestre não compreendido no período de apuração")
        cboTribucao3.Items.Add("R - Real")
        cboTribucao3.Items.Add("P - Presumido")
        cboTribucao3.Items.Add("A - Arbitrado")
        cboTribucao3.Items.Add("E - Real Estimativa")

        cboTribucao4.Items.Clear()
        cboTribucao4.Items.Add("0 - ZERO - Não informado – trimestre não compreendido no período de apuração")
        cboTribucao4.Items.Add("R - Real")
        cboTribucao4.Items.Add("P - Presumido")
        cboTribucao4.Items.Add("A - Arbitrado")
        cboTribucao4.Items.Add("E - Real Estimativa")


        ' Each of the twelve monthly combos gets the same three options in the same order, so any
        ' one of them can be selected by the same code letter.
        cboJaneiro.Items.Clear()
        cboJaneiro.Items.Add("0 - Fora do período de apuração/ Forma de tributação diferente de 'R' ou 'E'")
        cboJaneiro.Items.Add("E - Receita Bruta: Estimativa com base na receita bruta e acréscimos")
        cboJaneiro.Items.Add("B - Balanço ou Balancete: Estimativa com base no balanço ou balancete de suspensão/redução")

        cboFevereiro.Items.Clear()
        cboFevereiro.Items.Add("0 - Fora do período de apuração/ Forma de tributação diferente de 'R' ou 'E'")
        cboFevereiro.Items.Add("E - Receita Bruta: Estimativa com base na receita bruta e acréscimos")
        cboFevereiro.Items.Add("B - Balanço ou Balancete: Estimativa com base no balanço ou balancete de suspensão/redução")

        cboMarco.Items.Clear()
        cboMarco.Items.Add("0 - Fora do período de apuração/ Forma de tributação diferente de 'R' ou 'E'")
        cboMarco.Items.Add("E - Receita Bruta: Estimativa com base na receita bruta e acréscimos")
        cboMarco.Items.Add("B - Balanço ou Balancete: Estimativa com base no balanço ou balancete de suspensão/redução")

        cboAbril.Items.Clear()
        cboAbril.Items.Add("0 - Fora do período de apuração/ Forma de tributação diferente de 'R' ou 'E'")
        cboAbril.Items.Add("E - Receita Bruta: Estimativa com base na receita bruta e acréscimos")
        cboAbril.Items.Add("B - Balanço ou Balancete: Estimativa com base no balanço ou balancete de suspensão/redução")

        cboMaio.Items.Clear()
        cboMaio.Items.Add("0 - Fora do período de apuração/ Forma de tributação diferente de 'R' ou 'E'")
        cboMaio.Items.Add("E - Receita Bruta: Estimativa com base na receita bruta e acréscimos")
        cboMaio.Items.Add("B - Balanço ou Balancete: Estimativa com base no balanço ou balancete de suspensão/redução")

        cboJunho.Items.Clear()
        cboJunho.Items.Add("0 - Fora do período de apuração/ Forma de tributação diferente de 'R' ou 'E'")
        cboJunho.Items.Add("E - Receita Bruta: Estimativa com base na receita bruta e acréscimos")
        cboJunho.Items.Add("B - Balanço ou Balancete: Estimativa com base no balanço ou balancete de suspensão/redução")

        cboJulho.Items.Clear()
        cboJulho.Items.Add("0 - Fora do período de apuração/ Forma de tributação diferente de 'R' ou 'E'")
        cboJulho.Items.Add("E - Receita Bruta: Estimativa com base na receita bruta e acréscimos")
        cboJulho.Items.Add("B - Balanço ou Balancete: Estimativa com base no balanço ou balancete de suspensão/redução")

        cboAgosto.Items.Clear()
        cboAgosto.Items.Add("0 - Fora do período de apuração/ Forma de tributação diferente de 'R' ou 'E'")
        cboAgosto.Items.Add("E - Receita Bruta: Estimativa com base na receita bruta e acréscimos")
        cboAgosto.Items.Add("B - Balanço ou Balancete: Estimativa com base no balanço ou balancete de suspensão/redução")

        cboSetembro.Items.Clear()
        cboSetembro.Items.Add("0 - Fora do período de apuração/ Forma de tributação diferente de 'R' ou 'E'")
        cboSetembro.Items.Add("E - Receita Bruta: Estimativa com base na receita bruta e acréscimos")
        cboSetembro.Items.Add("B - Balanço ou Balancete: Estimativa com base no balanço ou balancete de suspensão/redução")

        cboOutubro.Items.Clear()
        cboOutubro.Items.Add("0 - Fora do período de apuração/ Forma de tributação diferente de 'R' ou 'E'")
        cboOutubro.Items.Add("E - Receita Bruta: Estimativa com base na receita bruta e acréscimos")
        cboOutubro.Items.Add("B - Balanço ou Balancete: Estimativa com base no balanço ou balancete de suspensão/redução")

        cboNovembro.Items.Clear()
        cboNovembro.Items.Add("0 - Fora do período de apuração/ Forma de tributação diferente de 'R' ou 'E'")
        cboNovembro.Items.Add("E - Receita Bruta: Estimativa com base na receita bruta e acréscimos")
        cboNovembro.Items.Add("B - Balanço ou Balancete: Estimativa com base no balanço ou balancete de suspensão/redução")

        cboDezembro.Items.Clear()
        cboDezembro.Items.Add("0 - Fora do período de apuração/ Forma de tributação diferente de 'R' ou 'E'")
        cboDezembro.Items.Add("E - Receita Bruta: Estimativa com base na receita bruta e acréscimos")
        cboDezembro.Items.Add("B - Balanço ou Balancete: Estimativa com base no balanço ou balancete de suspensão/redução")


    End Sub

    ''' <summary>
    ''' Key presses are passed to SomenteInteger together with the textbox and False. That helper
    ''' decides which characters stay in the box.
    ''' </summary>
    Private Sub txtCodigoVersao_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoVersao.KeyPress
        Call SomenteInteger(e.KeyChar, txtCodigoVersao, False)

    End Sub

    ''' <summary>
    ''' Loads the header settings into their controls from the single row it uses in
    ''' ecf_registro0000. If the query fails or returns no rows, every control keeps whatever it
    ''' held after carregarCombos.
    ''' </summary>
    Private Sub carregarRegistro0000()
        Dim strSQL As String
        Dim rsDados As ADODB.Recordset

        strSQL = "select * from `ecf_registro0000`"
        rsDados = New ADODB.Recordset
        ' Consultar returns a Boolean and fills rsDados. The recordset is closed only inside this
        ' success branch.
        If classMySQL.Consultar(strSQL, rsDados, True, True) Then
            ' Only the current row, the first one after the query, is read. Any other rows are
            ' ignored.
            If rsDados.RecordCount > 0 Then
                txtCodigoPrincipal.Text = rsDados.Fields("id").Value
                ' A NULL version becomes an empty string, and any other value is shown through
                ' ToString.
                txtCodigoVersao.Text = IIf(IsDBNull(rsDados.Fields("cod_versao").Value), "", rsDados.Fields("cod_versao").Value.ToString)

                If Not IsDBNull(rsDados.Fields("indicador_inicio").Value) Then
                    ' Example: a stored 3 becomes "3", and the search "3 - " selects "3 -
                    ' Resultante de Mudança…". FindString matches a case-insensitive prefix. A
                    ' code with no matching item returns -1, which leaves the combo with nothing
                    ' selected.
                    cboIndInicioPeriodo.SelectedIndex = cboIndInicioPeriodo.FindString(Format(rsDados.Fields("indicador_inicio").Value, "0") & " - ")
                End If

                If Not IsDBNull(rsDados.Fields("sistema_especial").Value) Then
                    ' The sistema_especial column feeds the special-situation combo. It uses the
                    ' same code-plus-" - " lookup as above.
                    cboSituacaoEspecial.SelectedIndex = cboSituacaoEspecial.FindString(Format(rsDados.Fields("sistema_especial").Value, "0") & " - ")
                End If


                ' Each date is formatted as yyyy-MM-dd before it is assigned to Value, so only the
                ' year, month and day carry over. A NULL column leaves that control's current
                ' value unchanged.
                If Not IsDBNull(rsDados.Fields("data_sistema_especial").Value) Then txtDataSituacaoEspecial.Value = Format(rsDados.Fields("data_sistema_especial").Value, "yyyy-MM-dd")
                If Not IsDBNull(rsDados.Fields("data_inicio").Value) Then txtDataInicial.Value = Format(rsDados.Fields("data_inicio").Value, "yyyy-MM-dd")
                If Not IsDBNull(rsDados.Fields("data_fim").Value) Then txtDataFinal.Value = Format(rsDados.Fields("data_fim").Value, "yyyy-MM-dd")

                ' The stored letter is searched without a separator. For example, "F" selects "F –
                ' ECF original com mudança…", and because the match is case-insensitive a
                ' lowercase "f" selects it too.
                If Not IsDBNull(rsDados.Fields("retificadora").Value) Then cboRetificadora.SelectedIndex = cboRetificadora.FindString(rsDados.Fields("retificadora").Value)

                ' Example: tipo_ecf 2 produces the search "2 - ", which selects "2 - ECF da SCP".
                If Not IsDBNull(rsDados.Fields("tipo_ecf").Value) Then cboTipoECF.SelectedIndex = cboTipoECF.FindString(Format(rsDados.Fields("tipo_ecf").Value, "0") & " - ")

            End If

            ' The recordset is closed here only after a successful query. When Consultar returns
            ' False, this Close is not reached.
            rsDados.Close()
        End If

    End Sub

End Class
