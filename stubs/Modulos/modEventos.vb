' Stand-in for the maker's Modulos library, which can't be had here: values one form leaves for the next one it opens
' (FrmNotaEnergia picks a note, FrmConsultaItem lists its items and picks one, FrmDetalheItens shows it).
Namespace Modulos

    Public Module modEventos
        Public CODIGO_NOTA_IMPORTADA As Integer
        Public CODIGO_NOTA_IMPORTADA_ITEM As String
    End Module

End Namespace
