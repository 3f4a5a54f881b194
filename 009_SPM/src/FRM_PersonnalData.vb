' Declares a settings form with three tab pages, each pairing a grid with other controls: one grid
' for columns (weight, rank, header, visibility), one for colors with R, V and B values, and one
' for parameter and value pairs. The integer fields give each grid's column positions, so cells
' can be addressed by field instead of by literal index. The constructor builds all controls
' through InitializeComponent, and Dispose releases the components container before the base form
' cleans up.
#Region "Imports"
Imports System.Drawing.Bitmap
Imports System.ComponentModel

Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model


Imports SPM.Tools

Imports AMS
Imports AMS.Constantes
Imports AMS.Spread
Imports AMS.Controles
Imports AMS.Skin
Imports AMS.Drawing
Imports AMS.Translation
Imports AMS.Document
Imports AMS.Message
Imports AMS.Registry

#End Region

Partial Public Class FRM_PersonnalData
    Inherits System.Windows.Forms.Form

#Region "Membres"
    ''' <summary>
    ''' Three separate change flags, one per category as named, start False on each new instance of
    ''' the form.
    ''' </summary>
    Private ChangementCouleur As Boolean = False
    Private ChangementSpread As Boolean = False
    Private ChangementDivers As Boolean = False
    ''' <summary>
    ''' No initializer, so Visual Basic starts it as False.
    ''' </summary>
    Private ChargementEnCours As Boolean
    ''' <summary>
    ''' WithEvents means any Handles clauses bound to slider move to a new object whenever the field
    ''' is reassigned.
    ''' </summary>
    Private WithEvents slider As FarPoint.Win.FpSlider
    Private tt As ToolTip
    ''' <summary>
    ''' Holds the designer's component container; it can remain Nothing, which Dispose checks for.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Column positions 0 to 4 of the personal data grid; they are mutable fields rather than
    ''' constants, and must match the sheet's actual column order.
    ''' </summary>
    Private FPS_COL_PERSONNALDATA_SPREAD_IDCOLONNE As Integer = 0
    Private FPS_COL_PERSONNALDATA_SPREAD_POIDS As Integer = 1
    Private FPS_COL_PERSONNALDATA_SPREAD_RANG As Integer = 2
    Private FPS_COL_PERSONNALDATA_SPREAD_HEADER As Integer = 3
    Private FPS_COL_PERSONNALDATA_SPREAD_VISIBLE As Integer = 4
    ''' <summary>
    ''' Color grid columns 0 to 5, with the R, V and B values placed before the element and color
    ''' columns.
    ''' </summary>
    Private FPS_COL_PERSONNALDATA_COLOR_IDCOLOR As Integer = 0
    Private FPS_COL_PERSONNALDATA_COLOR_R As Integer = 1
    Private FPS_COL_PERSONNALDATA_COLOR_V As Integer = 2
    Private FPS_COL_PERSONNALDATA_COLOR_B As Integer = 3
    Private FPS_COL_PERSONNALDATA_COLOR_ELEMENT As Integer = 4
    Private FPS_COL_PERSONNALDATA_COLOR_COLOR As Integer = 5
    ''' <summary>
    ''' Miscellaneous grid columns 0 to 2: identifier, parameter name, then value.
    ''' </summary>
    Private FPS_COL_PERSONNALDATA_VARIOUS_IDPARAM As Integer = 0
    Private FPS_COL_PERSONNALDATA_VARIOUS_PARAM As Integer = 1
    Private FPS_COL_PERSONNALDATA_VARIOUS_VALUE As Integer = 2
#End Region

#Region "Constructeur"

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Constructeur
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Sub New()
        ' The base Form constructor runs first, so the window exists before any controls are added
        ' to it.
        MyBase.New()
        ' Every WithEvents control field stays Nothing until this call assigns it, so no control
        ' may be used before it.
        Call InitializeComponent()
    End Sub

#End Region

#Region "Destructeur"

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Libère toutes les ressources
    ''' </summary>
    ''' <param name="disposing"></param>
    ''' <remarks>
    ''' Libère toutes les ressources allouées par la form
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on explicit disposal; when disposing is False, they
        ' are left alone.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs whether or not disposing is True, so the base form always releases its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

#End Region

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' These Friend WithEvents control fields are assigned by InitializeComponent and can be
    ''' reached from other code in the same assembly.
    ''' </summary>
    Friend WithEvents TAB_PERSONNAL_DATA As System.Windows.Forms.TabControl
    Friend WithEvents TRV_SPREAD As System.Windows.Forms.TreeView
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents TAB_SPREAD As System.Windows.Forms.TabPage
    Friend WithEvents TAB_COLORS As System.Windows.Forms.TabPage
    Friend WithEvents CTX_PERSONNAL_DATA As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_UP As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_DOWN As System.Windows.Forms.MenuItem
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents TRV_COLOR As System.Windows.Forms.TreeView
    Friend WithEvents FPS_COLOR As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_COLOR_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ColorDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents MenuExtender1 As VelveVik.MenuExtender
    Friend WithEvents CBX_FIRSTLAST As System.Windows.Forms.ComboBox
    Friend WithEvents TBX_NBELEMENT As System.Windows.Forms.TextBox
    Friend WithEvents CBX_ORDER As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_TOP2 As System.Windows.Forms.Label
    Friend WithEvents LBL_TOP1 As System.Windows.Forms.Label
    Friend WithEvents FPS_PERSONNAL_DATA As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_PERSONNAL_DATA_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents TAB_MISC As System.Windows.Forms.TabPage
    Friend WithEvents PNL_TOP As System.Windows.Forms.Panel
    Friend WithEvents LBL_SPREAD_MESSAGE As System.Windows.Forms.Label
    Friend WithEvents LBL_COLOR_MESSAGE As System.Windows.Forms.Label
    Friend WithEvents FPS_PREFVARIOUS As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_PREFVARIOUS_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
#End Region

End Class
