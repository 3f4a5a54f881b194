' Declares the controls, binding sources and private state of an MDI child form built on CDocMDI,
' and overrides Dispose to release the form's component container. The controls are Friend
' WithEvents fields, so other parts of the partial class can handle their events. The private
' fields in the Attributes region hold the loaded record, its strategy object and helper objects
' that the rest of the class shares.
Imports TalvoVia
Imports PeldeRex
Imports AMS_DBTools
Imports SPM_Core
Imports System.ComponentModel
Imports SPM.CacheTools
Imports SPM.CacheTools.Utils
Imports AMS_Wizard
Imports VelveVik
Imports WelreRex
Imports TelteRel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FRM_ExcClient
    Inherits CDocMDI

    'Déclaration requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with a Handles clause receive these controls' events, and assigning
    ''' a new instance to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents PRIXUNITATextBox As System.Windows.Forms.TextBox
    Friend WithEvents IDDEVISEVComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents IDDEVISEAComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents COMMENTAIRETextBox As System.Windows.Forms.TextBox
    Friend WithEvents Bind_Devise As System.Windows.Forms.BindingSource
    Friend WithEvents Bind_DeviseA As System.Windows.Forms.BindingSource
    Friend WithEvents Bind_DeviseV As System.Windows.Forms.BindingSource
    Friend WithEvents Bind_Incoterm As System.Windows.Forms.BindingSource
    Friend WithEvents Bind_TVA As System.Windows.Forms.BindingSource
    Friend WithEvents Bind_Condition As System.Windows.Forms.BindingSource
    Friend WithEvents Bind_TypeRepair As System.Windows.Forms.BindingSource
    Friend WithEvents Bind_Site As System.Windows.Forms.BindingSource
    Friend WithEvents Bind_PriorityLevels As System.Windows.Forms.BindingSource
    Friend WithEvents cbx_PriorityLevels As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Two ErrorProvider instances, here and AlertProvider, can each have their own icon and blink
    ''' settings, so the two kinds of message can be shown side by side on one control.
    ''' </summary>
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents Bind_Calcul As System.Windows.Forms.BindingSource
    Friend WithEvents TBX_TRAY As System.Windows.Forms.TextBox
    Friend WithEvents BTN_TRAY As System.Windows.Forms.Button
    Friend WithEvents btn_pnInfos As System.Windows.Forms.Button
    Friend WithEvents Usr_Exc_Status1 As Usr_Exc_Status
    Friend WithEvents tbx_Cond As System.Windows.Forms.TextBox
    Friend WithEvents ctx_rfdn As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctx_rfdn_open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbl_four As System.Windows.Forms.Label
    Friend WithEvents ctx_invoices As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctx_Invoices_View As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pb_leadtime_returnfromcust As System.Windows.Forms.PictureBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tbx_DeliveryLeadTime As System.Windows.Forms.TextBox
    Friend WithEvents TBT_Customer As SPM_Core.CacheTools.Tiers.TextBoxTiers
    Friend WithEvents LBL_cust As System.Windows.Forms.Label
    Friend WithEvents ctx_generateInvoice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlertProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents lbl_percent As System.Windows.Forms.Label
    Friend WithEvents btn_certif As System.Windows.Forms.Button
    Friend WithEvents tbx_certif As CCertifTextBox

#Region "Attributes"
    Private m_exc As CExcClient
    Private m_strat As CExcClient_Strategy ''< objet Strategy permettant de gérer les différence entre automobile,poid-lourds et naval

    Private m_validator As CTextBoxDecimalValidator ''< Validateur qui sert à vérifier le decimal saisi dans les textboxs

    '<summary> attribut contenant l'id du status au moment du chargement </summary>
    Public m_idStatutLoaded As Integer
    Private m_gbRfDn As CGridBinder
    Private m_frmPNInfos As FRM_ExcPNINFOS
    ''' <summary>
    ''' Both names take the type after As, so m_sel and m_selInvoice are each a
    ''' CDatagridviewSelectionManager.
    ''' </summary>
    Private m_sel, m_selInvoice As CDatagridviewSelectionManager
    Private m_gbInvoice As PeldeRex.CGridBinder
#End Region

    ''' <summary>
    ''' The debugger steps over this method instead of stopping inside it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose (disposing True). The
        ' Nothing check covers a form whose designer created no container, and AndAlso skips the
        ' check when disposing is False.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base form's cleanup always happens after the components are
        ' released.
        MyBase.Dispose(disposing)
    End Sub
End Class
