Imports System
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.DateTime
Imports ADODB
Imports Apoio
Public Module modFaturamento

    ''' <summary>
    ''' Sums the numbers carried by ";"-terminated "code?value" segments whose code starts with
    ''' astrBusca, scanning from astrBusca's first match onward, and returns 0 when astrBusca is
    ''' absent. For example, "0101?2.5$x;0102?3;" with "01" gives 2.5 + 3 = 5.5.
    ''' </summary>
    Public Function BuscaValorItem(ByVal astrTexto As String, ByVal astrBusca As String) As Double

        Dim inPosInicio As Integer
        Dim inPosFim As Integer
        Dim inPosDec As Integer
        Dim inPosDecChar As Integer
        Dim strConteudo As String
        Dim dblValor As Double
        Dim strCodigoTexto As String
        Dim dblVal As Double

        inPosInicio = 1
        ' The scan starts where astrBusca first appears, not at a segment boundary, so text before
        ' that point is never read.
        inPosInicio = InStr(inPosInicio, astrTexto, astrBusca)

        dblVal = 0

        If inPosInicio > 0 Then

            Do While inPosInicio <= Len(astrTexto)
                ' Every segment, the last included, must end with ";" and contain "?", or Mid or
                ' Left gets a negative length and raises.
                inPosFim = InStr(inPosInicio, astrTexto, ";")
                strConteudo = Trim(Mid(astrTexto, inPosInicio, inPosFim - inPosInicio))

                inPosDec = InStr(1, strConteudo, "?")
                inPosDecChar = InStr(1, strConteudo, "$")
                strCodigoTexto = Microsoft.VisualBasic.Left(strConteudo, inPosDec - 1)
                dblValor = 0

                ' When a "$" is present, the value is the text between "?" and "$", and an empty
                ' span ("?$") gives 0.
                If inPosDecChar > 0 Then

                    ' Segments with this code always contribute 0, whatever value they carry.
                    If strCodigoTexto <> "0302080099" Then

                        If inPosDec + 1 = inPosDecChar Then
                            dblValor = 0
                        Else
                            ' The dot becomes a comma because the string-to-Double conversion
                            ' follows the current culture, taken here to use a comma decimal
                            ' separator.
                            dblValor = Replace(Mid(strConteudo, inPosDec + 1, IIf(inPosDecChar - 1 - inPosDec <= 0, 1, inPosDecChar - 1 - inPosDec)), ".", ",")
                        End If

                    End If

                Else

                    If strCodigoTexto <> "0302080099" Then

                        ' Without a "$", the value runs from after "?" to the end of the segment,
                        ' and nothing after "?" gives 0.
                        If inPosDec + 1 > Len(strConteudo) Then
                            dblValor = 0
                        Else
                            ' Assigning the string to a Double relies on implicit conversion,
                            ' which raises on non-numeric text.
                            dblValor = Replace(Mid(strConteudo, inPosDec + 1, IIf(Len(strConteudo) - inPosDec <= 0, 1, Len(strConteudo) - inPosDec)), ".", ",")
                        End If
                    End If

                End If

                ' This is a prefix test: with astrBusca "01", the codes "0101" and "0102" both
                ' count.
                If Microsoft.VisualBasic.Left(strCodigoTexto, Len(astrBusca)) = astrBusca Then
                    dblVal = dblVal + dblValor
                End If

                ' This moves past the ";" so the next segment is read, and the loop ends once it
                ' passes the end of the text.
                inPosInicio = inPosFim + 1

            Loop

        End If

        Return dblVal

    End Function

End Module
