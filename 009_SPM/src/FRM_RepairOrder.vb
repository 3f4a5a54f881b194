' Declares the designer-side half of the repair-order form, which inherits SPM.CDocMDI: the
' Windows Forms controls it shows and the private state behind them. That state covers the order
' on screen, its customer, grid binders and selection managers, a currency converter and flags for
' changes and document creation. Dispose releases the designer's component container first and
' then hands cleanup to the base class. Each control field is declared WithEvents so handlers can
' attach with Handles clauses.
Imports System.Data.SqlClient
Imports DRADEREX_DBTools.CSQLServerTableTools
Imports PeldeRex
Imports SPM_Core.CacheTools.Tiers
Imports System.Collections.Generic
Imports WelreRex
Imports TalvoVia


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FRM_RepairOrder
    Inherits SPM.CDocMDI

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose; when disposing is False, managed
        ' components are left alone, and a Nothing container is skipped rather than dereferenced.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs after this form's components are gone; without it the base class
        ' would never run its own cleanup.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Grid, context menu and menu item make a group; grid_invoices, ctx_invoice and
    ''' ctx_Invoice_open further down repeat the same shape.
    ''' </summary>
    Friend WithEvents grid_rfdn As System.Windows.Forms.DataGridView
    Friend WithEvents ctx_rfdn As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctx_rfdn_open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbx_CustomerChoice As System.Windows.Forms.ComboBox
    Friend WithEvents chb_quotationSended As System.Windows.Forms.CheckBox
    Friend WithEvents CHB_WAITINGVALIDATION As System.Windows.Forms.CheckBox
    Friend WithEvents TBX_STATUS As System.Windows.Forms.TextBox
    Friend WithEvents TBX_VALIDATEDBY As System.Windows.Forms.TextBox
    Friend WithEvents CHB_VALIDATED As System.Windows.Forms.CheckBox
    Friend WithEvents LBL_STATUS As System.Windows.Forms.Label
    Friend WithEvents chb_CustomerChoice As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cbx_repairType As System.Windows.Forms.ComboBox
    Friend WithEvents Bind_RepairType As System.Windows.Forms.BindingSource
    Friend WithEvents btn_scrap As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbx_tva As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_Devise3 As System.Windows.Forms.Label
    Friend WithEvents tbx_Tva As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Devise2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Devise1 As System.Windows.Forms.Label
    Friend WithEvents tbx_Total As System.Windows.Forms.TextBox
    Friend WithEvents tbx_TotalTva As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Custom SPM text box types, here and in tbx_certif, take the place of plain TextBox controls,
    ''' so code using them depends on SPM's classes and not only on Windows Forms.
    ''' </summary>
    Friend WithEvents tbx_frais As SPM.CFraisTextBox
    Friend WithEvents btn_miscCosts As System.Windows.Forms.Button
    Friend WithEvents lbl_devise4 As System.Windows.Forms.Label
    Friend WithEvents btn_certif As System.Windows.Forms.Button
    Friend WithEvents tbx_certif As SPM.CCertifTextBox
    ''' <summary>
    ''' A single ErrorProvider can flag any number of controls on this form, each with its own
    ''' message.
    ''' </summary>
    Friend WithEvents errorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents dtp_exchangeRateDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Bind_TVA As System.Windows.Forms.BindingSource
    Friend WithEvents btn_viewRRQ As System.Windows.Forms.Button
    Friend WithEvents Bind_Calcul As System.Windows.Forms.BindingSource
    Friend WithEvents btn_teardown As System.Windows.Forms.Button
    Friend WithEvents tbx_laborPrice As System.Windows.Forms.TextBox
    Friend WithEvents tbx_sparesPrice As System.Windows.Forms.TextBox
    Friend WithEvents chk_DSToCustomer As System.Windows.Forms.CheckBox
    Friend WithEvents Tab_RepairAddress As System.Windows.Forms.TabPage
    Friend WithEvents UsR_RepairAddress1 As USR_RepairAddress
    Friend WithEvents grid_invoices As System.Windows.Forms.DataGridView
    Friend WithEvents ctx_invoice As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctx_Invoice_open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bindtest As System.Windows.Forms.BindingSource
    Friend WithEvents tbx_reasonforremoval As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tbx_warranty_cycles As System.Windows.Forms.TextBox
    Friend WithEvents tbx_warranty_hours As System.Windows.Forms.TextBox
    Friend WithEvents tbx_warranty_month As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ctx_generateInvoice As System.Windows.Forms.ToolStripMenuItem

#Region "Attributs"

    '''<summary>l'ordre affiché à l'écran</summary>
    Private m_ro As CRepairCmdFour
    ''' <summary>
    ''' Reference fields like this one stay Nothing until assigned; only m_deviseConverter is
    ''' created inline, so it exists as soon as the form is constructed.
    ''' </summary>
    Private m_Client As RSCustomer.CustomerSubInfo
    Private m_tiersChange As onTiersChange
    Private m_gb_rfdn As CGridBinder
    ''' <summary>
    ''' Statut de l'ordre de réparation au chargement effectif des données
    ''' </summary>
    ''' <remarks></remarks>
    Private m_idStatutLoaded As Integer

    ''' <summary>
    ''' This selection manager and m_selInvoice are separate instances of the same type, so each
    ''' keeps its own selection state.
    ''' </summary>
    Private m_selManager As CDatagridviewSelectionManager
    ''' <summary>
    ''' Pour vérifier les champs numériques
    ''' </summary>
    ''' <remarks></remarks>
    Private m_validator As CTextBoxDecimalValidator
    ''' <summary>
    ''' Permet de convertir vers toutes les devises affichées à l'écran
    ''' </summary>
    ''' <remarks></remarks>
    Private m_deviseConverter As New CConversionDevise
    ''' <summary>
    ''' Indique si le CMD réparation a déjà été créé ou non
    ''' </summary>
    ''' <remarks></remarks>
    Private m_documentCreated As Boolean
    ''' <summary>
    ''' Like m_gb_rfdn, this binder is Nothing until created.
    ''' </summary>
    Private m_gbInvoice As CGridBinder

#End Region

    ''' <summary>
    ''' Boolean fields start False, so this flag and m_DSToCustomerChanged report no change until
    ''' code sets them.
    ''' </summary>
    Private m_modifiedBeforeUpdate As Boolean
    Private m_selInvoice As CDatagridviewSelectionManager
    ''' <summary>
    ''' Defaults to 0 until assigned.
    ''' </summary>
    Private m_idRRQ As Integer
    Private m_DSToCustomerChanged As Boolean

End Class
