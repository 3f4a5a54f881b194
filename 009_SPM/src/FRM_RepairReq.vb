' Designer-managed half of a repair-requisition window (an MDI document) that holds its controls
' and working state, and releases its component container on disposal. RepairRequisition exposes
' the request held in m_req. TiersChange runs when a different customer is chosen: it writes the
' customer id into both the request and the price calculation, and while the window is in creation
' mode it also refills the invoice address, delivery address and forwarding-agent panels from that
' customer. Both members rely on m_req and m_calcul being set beforehand.
Imports TalvoVia
Imports SPM_Core.CacheTools.Tiers


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FRM_RepairReq
    Inherits CDocMDI

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit Dispose call (disposing True) releases the components, and components
        ' stays Nothing when the designer created none, so the check avoids a null dereference.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base class is disposed last, after the container, whatever the value of disposing.
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Controls are declared WithEvents so handler methods in the other half of the partial class
    ''' can attach to their events with Handles clauses.
    ''' </summary>
    Friend WithEvents chb_CustomerChoice As System.Windows.Forms.CheckBox
    Friend WithEvents cbx_repairType As System.Windows.Forms.ComboBox
    Friend WithEvents Bind_RepairType As System.Windows.Forms.BindingSource
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tbx_TotalTva As System.Windows.Forms.TextBox
    Friend WithEvents tbx_Total As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Devise1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Devise2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Devise3 As System.Windows.Forms.Label
    Friend WithEvents tbx_Tva As System.Windows.Forms.TextBox
    Friend WithEvents cbx_tva As System.Windows.Forms.ComboBox
    Friend WithEvents Bind_TVA As System.Windows.Forms.BindingSource
    Friend WithEvents CDonneeStandardBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents tbx_markup As System.Windows.Forms.TextBox
    Friend WithEvents lbl_devise4 As System.Windows.Forms.Label
    Friend WithEvents btn_miscCosts As System.Windows.Forms.Button
    Friend WithEvents tbx_frais As SPM.CFraisTextBox
    Friend WithEvents btn_viewRO As System.Windows.Forms.Button
    Friend WithEvents tlt_btnViewRO As System.Windows.Forms.ToolTip
    Friend WithEvents Bind_Calcul As System.Windows.Forms.BindingSource
    Friend WithEvents tbx_sparesPrice As System.Windows.Forms.TextBox
    Friend WithEvents tbx_laborPrice As System.Windows.Forms.TextBox
    Friend WithEvents btn_quote As System.Windows.Forms.Button
    Friend WithEvents btn_cust_acknoledgment As System.Windows.Forms.Button
    Friend WithEvents chk_DSToCustomer As System.Windows.Forms.CheckBox
    Friend WithEvents chk_DSToRepairShop As System.Windows.Forms.CheckBox
    Friend WithEvents tbx_ExpectedSN As System.Windows.Forms.TextBox
    Friend WithEvents Tab_RepairAddress As System.Windows.Forms.TabPage
    Friend WithEvents UsR_RepairAddress1 As SPM.USR_RepairAddress
    Friend WithEvents grid_Invoices As System.Windows.Forms.DataGridView
    Friend WithEvents ctx_invoices As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctx_Invoices_View As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents d6 As System.Windows.Forms.Label
    Friend WithEvents d5 As System.Windows.Forms.Label
    Friend WithEvents tbx_reasonforremoval As System.Windows.Forms.TextBox
    Friend WithEvents ctx_generateInvoice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlertProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents lbl_percent As System.Windows.Forms.Label
    Friend WithEvents btn_certif As System.Windows.Forms.Button
    Friend WithEvents tbx_certif As SPM.CCertifTextBox

#Region "Attributs"

    ''' <summary>
    ''' The request being edited, returned by RepairRequisition and written by TiersChange; it must
    ''' be assigned before TiersChange runs.
    ''' </summary>
    Private m_req As CRepairReq
    Private m_Client As RSCustomer.CustomerSubInfo
    Private m_tiersChange As onTiersChange
    Private m_gbRfDn As PeldeRex.CGridBinder
    Private m_gbInvoice As PeldeRex.CGridBinder
    Private m_idStatutLoaded As Integer
    Private m_selManager As CDatagridviewSelectionManager
    ''' <summary>
    ''' Created with the instance, so the converter already exists before any other setup code runs.
    ''' </summary>
    Private m_deviseConverter As New CConversionDevise
    Private m_validator As CTextBoxDecimalValidator
    Private m_documentCreated As Boolean
#End Region

#Region "Document"

    ''' <summary>
    ''' Kept WithEvents so the calculation's events can be handled, and kept on the same customer as
    ''' the request by TiersChange.
    ''' </summary>
    Friend WithEvents m_calcul As CCalculPrix
    Private m_modifiedBeforeUpdate As Boolean
    Private m_flagStatut As Boolean
#End Region

    Private m_sel As CDatagridviewSelectionManager
    Private m_selInvoice As CDatagridviewSelectionManager
    Private m_dtsSite As DTS_Sites
    Private m_idRO As Integer
    Private m_DSToRepairShopChanged As Boolean


    ''' <summary>
    ''' The repair requisition shown by this window (read by its general-information panel).
    ''' </summary>
    Public ReadOnly Property RepairRequisition() As CRepairReq
        Get
            ' Returns the field as it stands, so callers get Nothing if no request has been
            ' assigned yet.
            Return m_req
        End Get
    End Property

    ''' <summary>
    ''' Called by the general-information panel when another (unlocked) customer is chosen: the
    ''' request and the price calculation take it, and while the request is created its
    ''' addresses, contacts and forwarding agent are taken from the customer.
    ''' </summary>
    Public Sub TiersChange(ByVal idTiers As Integer)
        ' The new customer id is stored in the request's IDCLIENT column.
        m_req.CMD("IDCLIENT") = idTiers
        ' The price calculation gets the same id, so both stay on one customer.
        m_calcul.IdClient = idTiers
        ' Outside creation mode the request's existing addresses, contacts and forwarding agent
        ' are left as they are, and only the customer id changes.
        If ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation Then
            UsR_InvoiceAddress1.setByTiers(idTiers)
            UsR_DeliveryAddress1.setByTiers(idTiers)
            UsR_Transitaire1.SetByTiers(idTiers)
        End If
        ' The title is refreshed last, after the request and the panels have been updated.
        setTitle()
    End Sub
End Class
