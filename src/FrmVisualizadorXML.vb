' Declares the FrmVisualizadorXML class, which has no members of its own here.
Imports Apoio.UI

Public Class FrmVisualizadorXML

End Class
