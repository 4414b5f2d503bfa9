Imports System.IO.Path
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.FileIO.FileSystem
Partial Public Class WordTrainerForm
    Inherits System.Windows.Forms.Form

#Region "     Deklarations:  mnuAuswahl eingegebenes Wort oder PrintButtons;  und variables"

#End Region 


End Class
