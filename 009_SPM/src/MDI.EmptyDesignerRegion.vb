Imports SPM.SPM_Classes
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient

Partial Public Class MDI
    Inherits System.Windows.Forms.Form
    Implements IDocManager

#Region " Windows Form Designer generated code "

#End Region

End Class
