' Declares the field half of a partial Windows Forms class that also implements I_MdiDocument. It
' holds the controls, per-row state arrays, index arrays and helper objects that the class's other
' members share. Each list area keeps three things under one suffix: a current Etat array, a Save
' copy of it, and an Integer index array. Most list tabs pair a FarPoint result spread with a
' filter spread, a Timer and a context menu with a display-all item. The two DataGridView tabs
' instead use a PeldeRex grid binder and a selection manager each.
Imports System.Windows.Forms.Cursor
Imports System.Windows.Forms.Cursors
Imports System.Convert
Imports SPM_Core.Module1
Imports TalvoVia
Imports TalvoVia.Module1
Imports SPM_Core
Imports System.Windows.Forms.ListBox
Imports System.Windows.Forms.ListBox.ObjectCollection
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.DataSourceCellType
Imports FarPoint.CalcEngine
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports FarPoint.Win.Spread.ChangeEventArgs
Imports System.ComponentModel
Imports AMS_Wizard_2000.CWizForm
Imports System.Threading
Imports System.Windows.Forms.Screen
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports AMS_Wizard_2000.cls_DBTOOL
Imports AMS_Wizard_2000.cls_WIZTOOL
Imports AMS_Wizard_2000.cls_DBCommand
Imports AMS_Wizard_2000.cls_DBResultset
Imports AMS_Wizard_2000.cls_DBError
Imports System.Runtime.Serialization.Formatters.Binary
Imports Microsoft.VisualBasic

Imports System
Imports System.Windows
Imports System.Drawing
Imports FarPoint.Win.Spread.CellType.NumberCellType
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports TalvoVia.Module2


Imports SPM_Core.CONSTANTES_VENDOR

Imports PeldeRex.CGridBinder
Imports PeldeRex.C_GridTools

Partial Public Class FRM_VENDOR
  Inherits System.Windows.Forms.Form
  Implements I_MdiDocument

#Region " Variables "

  'Mode d'ouverture de la fiche
  Private ModeOuverture As ModeOuverture

  'Pour le cv de ligne contexte

  Private ChargementEnCours As Boolean

  'Les états pour les lignes modifiables ou non versions actuelles
  Private EtatsCoordonnees As Etat()
  ''' <summary>
  ''' Same shape as EtatsCoordonnees but for the contacts grid; the arrays down to EtatsDistribuePar
  ''' each cover their own grid, so their lengths need not match one another.
  ''' </summary>
  Private EtatsContacts As Etat()
  Private EtatsTransitaires As Etat()
  Private EtatsCertifications As Etat()
  Private EtatsCatalogue As Etat()
  Private EtatsCatalogueReparation As Etat()
  Private EtatsDistributeurDe As Etat()
  Private EtatsDistribuePar As Etat()

  'Les états pour les lignes modifiables ou non versions initiales pour le cancel
  Private EtatsCoordonneesSave As Etat()
  ''' <summary>
  ''' Each Save array pairs with the current array of the same suffix. A Save array is only useful
  ''' as long as it describes the same rows as its partner.
  ''' </summary>
  Private EtatsContactsSave As Etat()
  Private EtatsTransitairesSave As Etat()
  Private EtatsCertificationsSave As Etat()
  Private EtatsCatalogueSave As Etat()
  Private EtatsCatalogueReparationSave As Etat()
  Private EtatsDistributeurDeSave As Etat()
  Private EtatsDistribueParSave As Etat()

  'Met en mémoire l'onglet actif pour l'onglet précédent

  'Définit si les onglets ont été ou non déjà actif au moins une fois

#Region "Combos Site"

#End Region

#Region "Combos Exports"

  'ComboBox Spread Export Pricelist

#End Region

#Region "Combos Exports"

  'ComboBox Spread Export Repair Pricelist

#End Region

#Region "Combos Contacts"

#End Region

  'Pour la ligne sélectionnée du price list dans l'export excel
  Private LignePriceList As Integer
  ''' <summary>
  ''' Counterpart of LignePriceList for the repair price list export, so each export keeps its own
  ''' selected row; both default to 0 until set.
  ''' </summary>
  Private LigneRepairPriceList As Integer

  'Le folder pour la price list
  Private PriceListFolder As String
  ''' <summary>
  ''' Kept apart from PriceListFolder so the repair export can target a different folder; like any
  ''' String field it is Nothing, not an empty string, until assigned.
  ''' </summary>
  Private RepairPriceListFolder As String

  ''' <summary>
  ''' DataSet for catalogue import data; it stays Nothing until assigned, so code reading it must
  ''' first check that it exists.
  ''' </summary>
  Private CatImport As System.Data.DataSet

  ''' <summary>
  ''' Defaults to False when the form is created; only an explicit assignment turns it on.
  ''' </summary>
  Private SupprimeCatalogue As Boolean

#End Region

#Region " Propriétés "
#End Region

#Region " Gestion des fenetres enfants "

  ''' <summary>
  ''' Form reference kept under the child-window region; Nothing until assigned.
  ''' </summary>
  Private FenParent As Form

#End Region

#Region "Index"

#Region "Status"

  ''' <summary>
  ''' The Integer arrays in this region are Nothing until sized. Each belongs to the grid with the
  ''' same suffix as the Etats arrays above, so IndexContact goes with EtatsContacts, and so on.
  ''' </summary>
  Private IndexCoordonnees() As Integer

  Private IndexContact() As Integer

  Private IndexTrans() As Integer

  Private IndexCertification() As Integer

  Private IndexCatalogue() As Integer

  Private IndexCatalogueReparation() As Integer

  Private IndexDistributeurDe() As Integer

  Private IndexDistribuePar() As Integer

  ''' <summary>
  ''' A single Integer rather than an array, unlike the other index fields; defaults to 0.
  ''' </summary>
  Private IndexVendor As Integer

#End Region


#End Region

  ''' <summary>
  ''' Controls declared WithEvents so that Handles clauses in the class can attach to their events.
  ''' </summary>
  Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
  Friend WithEvents chk_excludeFromStat As System.Windows.Forms.CheckBox
  Friend WithEvents TAB_EO As System.Windows.Forms.TabPage

  ''' <summary>
  ''' ArrayList holds elements as Object, so values read from it need conversion before use as typed
  ''' IDs; Nothing until created.
  ''' </summary>
  Private m_IDContactFromIndex As ArrayList
  Friend WithEvents grid_eo As System.Windows.Forms.DataGridView
  Friend WithEvents grid_ro As System.Windows.Forms.DataGridView
  ''' <summary>
  ''' The RO and EO DataGridViews each get their own grid binder and selection manager, so state for
  ''' one tab never passes through the other's objects.
  ''' </summary>
  Private m_gbRO As PeldeRex.CGridBinder
  Private m_gbEO As PeldeRex.CGridBinder
  Private m_cdRO As CDatagridviewSelectionManager
  Friend WithEvents Label2 As System.Windows.Forms.Label
  ''' <summary>
  ''' The approval date picker, approved-by text box and approved check box form one group of
  ''' approval fields.
  ''' </summary>
  Friend WithEvents dtp_approved As System.Windows.Forms.DateTimePicker
  Friend WithEvents tbx_approvedBy As System.Windows.Forms.TextBox
  Friend WithEvents chk_approved As System.Windows.Forms.CheckBox
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Private m_cdEO As CDatagridviewSelectionManager
  ''' <summary>
  ''' Container that the Windows Forms designer uses to own non-visual components, so they are
  ''' disposed with the form.
  ''' </summary>
  Private components As System.ComponentModel.IContainer
  Friend WithEvents LBL_CURRENCY As System.Windows.Forms.Label
  Friend WithEvents LBL_DISCOUNT As System.Windows.Forms.Label
  ''' <summary>
  ''' Discount is entered as free text in a TextBox, so any numeric use needs parsing of the typed
  ''' string.
  ''' </summary>
  Friend WithEvents TBX_DISCOUNT As System.Windows.Forms.TextBox
  Friend WithEvents LBL_VAT As System.Windows.Forms.Label
  Friend WithEvents TBX_CODE As System.Windows.Forms.TextBox

  Friend WithEvents TAB_ADDRESS As System.Windows.Forms.TabControl
  Friend WithEvents TAB_MAIN_ADDRESS As System.Windows.Forms.TabPage
  Friend WithEvents LBL_MAIN_ADDRESS As System.Windows.Forms.Label
  Friend WithEvents LBL_MAIN_ZC As System.Windows.Forms.Label
  Friend WithEvents LBL_MAIN_CITY As System.Windows.Forms.Label
  Friend WithEvents LBL_MAIN_COUNTRY As System.Windows.Forms.Label

  'Spreads de filtre
  Friend WithEvents FPS_CONTACT_FILTRE As FarPoint.Win.Spread.FpSpread
  ''' <summary>
  ''' Each filter spread sits with the result spread of the same name, and every FpSpread has its
  ''' own SheetView field for reaching its first sheet.
  ''' </summary>
  Friend WithEvents FPS_CONTACT_FILTRE_Sheet1 As FarPoint.Win.Spread.SheetView
  Friend WithEvents FPS_CERTIFICATION_FILTRE As FarPoint.Win.Spread.FpSpread
  Friend WithEvents FPS_CERTIFICATION_FILTRE_Sheet1 As FarPoint.Win.Spread.SheetView

  ''' <summary>
  ''' One Windows Forms Timer per list area; these raise Tick on the UI thread, so tick handlers can
  ''' update spreads and controls directly.
  ''' </summary>
  Friend WithEvents Timer_Site As System.Windows.Forms.Timer
  Friend WithEvents Timer_Contact As System.Windows.Forms.Timer
  Friend WithEvents Timer_Certification As System.Windows.Forms.Timer
  Friend WithEvents Timer_RFQ As System.Windows.Forms.Timer

  Friend WithEvents Timer_PriceList As System.Windows.Forms.Timer

  Friend WithEvents Timer_Orders As System.Windows.Forms.Timer


  ''' <summary>
  ''' RFQ results have a filter spread and a context menu here, but no result spread field is
  ''' declared alongside them.
  ''' </summary>
  Friend WithEvents FPS_RFQ_FILTRE As FarPoint.Win.Spread.FpSpread
  Friend WithEvents FPS_RFQ_FILTRE_Sheet1 As FarPoint.Win.Spread.SheetView

  Friend WithEvents FPS_PRICELIST_FILTRE As FarPoint.Win.Spread.FpSpread
  Friend WithEvents FPS_PRICELIST_FILTRE_Sheet1 As FarPoint.Win.Spread.SheetView

  ''' <summary>
  ''' Display-all items for the site, contact, certification and price list menus; the forwarder,
  ''' represented-by, RFQ, PO, distributor and invoice menus declare their own further down.
  ''' </summary>
  Friend WithEvents CTXMNU_SITE_DISPLAYALL As System.Windows.Forms.MenuItem
  Friend WithEvents CTXMNU_CONTACT_DISPLAYALL As System.Windows.Forms.MenuItem
  Friend WithEvents CTXMNU_CERTIFICATION_DISPLAYALL As System.Windows.Forms.MenuItem
  Friend WithEvents CTXMNU_PRICELIST_DISPLAYALL As System.Windows.Forms.MenuItem

  Friend WithEvents LBL_MLV As System.Windows.Forms.Label
  Friend WithEvents TBX_MLV As System.Windows.Forms.TextBox
  ''' <summary>
  ''' Represented-by tab: result spread, filter spread, context menu and Timer_RepresentedBy make up
  ''' one list area.
  ''' </summary>
  Friend WithEvents TAB_REPRESENTED_BY As System.Windows.Forms.TabPage
  Friend WithEvents FPS_REPRESENTED_BY As FarPoint.Win.Spread.FpSpread
  Friend WithEvents FPS_REPRESENTED_BY_Sheet1 As FarPoint.Win.Spread.SheetView
  Friend WithEvents FPS_REPRESENTED_BY_FILTRE As FarPoint.Win.Spread.FpSpread
  Friend WithEvents FPS_REPRESENTED_BY_FILTRE_Sheet1 As FarPoint.Win.Spread.SheetView
  ''' <summary>
  ''' Forwarder tab: spread, filter spread, context menu with view, add, new, remove and display-all
  ''' items, and Timer_ForwardAgent make up one list area.
  ''' </summary>
  Friend WithEvents TAB_FORWARDAGENT As System.Windows.Forms.TabPage
  Friend WithEvents FPS_FORWARDAGENT As FarPoint.Win.Spread.FpSpread
  Friend WithEvents CTXMNU_FORWARDAGENT As ContextMenu
  Friend WithEvents FPS_FORWARDAGENT_Sheet1 As FarPoint.Win.Spread.SheetView
  Friend WithEvents FPS_FORWARDAGENT_FILTRE As FarPoint.Win.Spread.FpSpread
  Friend WithEvents FPS_FORWARDAGENT_FILTRE_Sheet1 As FarPoint.Win.Spread.SheetView
  Friend WithEvents CTXMNU_FORWARDAGENT_VIEW As System.Windows.Forms.MenuItem
  Friend WithEvents CTXMNU_FORWARDAGENT_ADD As System.Windows.Forms.MenuItem
  Friend WithEvents CTXMNU_FORWARDAGENT_NEW As System.Windows.Forms.MenuItem
  Friend WithEvents CTXMNU_FORWARDAGENT_REMOVE As System.Windows.Forms.MenuItem
  Friend WithEvents CTXMNU_FORWARDAGENT_DISPLAYALL As System.Windows.Forms.MenuItem
  ''' <summary>
  ''' The category tab has a spread but no filter spread, timer or context menu.
  ''' </summary>
  Friend WithEvents TAB_CATEGORY As System.Windows.Forms.TabPage
  Friend WithEvents FPS_CATEGORY As FarPoint.Win.Spread.FpSpread
  Friend WithEvents FPS_CATEGORY_Sheet1 As FarPoint.Win.Spread.SheetView
  Friend WithEvents Timer_ForwardAgent As System.Windows.Forms.Timer
  Friend WithEvents Timer_RepresentedBy As System.Windows.Forms.Timer
  ''' <summary>
  ''' Create-from item on the site context menu, next to its display-all item.
  ''' </summary>
  Friend WithEvents CTXMNU_SITE_CREATEFROM As System.Windows.Forms.MenuItem
  Friend WithEvents CTXMNU_REPRESENTEDBY As System.Windows.Forms.ContextMenu
  Friend WithEvents CTXMNU_REPRESENTEDBY_VIEW As System.Windows.Forms.MenuItem
  Friend WithEvents CTXMNU_REPRESENTEDBY_ADD As System.Windows.Forms.MenuItem
  Friend WithEvents CTXMNU_REPRESENTEDBY_REMOVE As System.Windows.Forms.MenuItem
  Friend WithEvents CTXMNU_REPRESENTEDBY_DISPLAYALL As System.Windows.Forms.MenuItem
  Friend WithEvents CTXMNU_REPRESENTEDBY_NEW As System.Windows.Forms.MenuItem
  Friend WithEvents LBL_DELAYPAYMENT As System.Windows.Forms.Label
  Friend WithEvents CBX_DELAY_PAYMENT As System.Windows.Forms.ComboBox
  Friend WithEvents CTXMNU_RFQ As System.Windows.Forms.ContextMenu
  Friend WithEvents CTXMNU_RFQ_DISPLAYALL As System.Windows.Forms.MenuItem
  Friend WithEvents CTXMNU_RFQ_VIEWRFQ As System.Windows.Forms.MenuItem
  ''' <summary>
  ''' TAB_RO and TAB_PO are separate pages; the PO result spread and its filter spread are declared
  ''' right after TAB_RO.
  ''' </summary>
  Friend WithEvents TAB_RO As System.Windows.Forms.TabPage
  Friend WithEvents FPS_PO_FILTRE As FarPoint.Win.Spread.FpSpread
  Friend WithEvents FPS_PO_FILTRE_Sheet1 As FarPoint.Win.Spread.SheetView
  Friend WithEvents FPS_PO As FarPoint.Win.Spread.FpSpread
  Friend WithEvents FPS_PO_Sheet1 As FarPoint.Win.Spread.SheetView
  Friend WithEvents CTXMNU_PO As System.Windows.Forms.ContextMenu
  Friend WithEvents CTXMNU_PO_VIEWPO As System.Windows.Forms.MenuItem
  Friend WithEvents CTXMNU_PO_DISPLAYALL As System.Windows.Forms.MenuItem
  Friend WithEvents TAB_PO As System.Windows.Forms.TabPage
  ''' <summary>
  ''' The state field extends the main address block next to the address, zip, city and country
  ''' labels.
  ''' </summary>
  Friend WithEvents LBL_MAIN_STATE As System.Windows.Forms.Label
  Friend WithEvents TBX_MAIN_STATE As System.Windows.Forms.TextBox
  Friend WithEvents FPS_DISTRIBUTOR_FOR As FarPoint.Win.Spread.FpSpread
  ''' <summary>
  ''' This menu field is spelled DISTIRBUTORFOR while its items use DISTRIBUTORFOR; Handles clauses
  ''' and code must use each name exactly as declared.
  ''' </summary>
  Friend WithEvents CTXMNU_DISTIRBUTORFOR As System.Windows.Forms.ContextMenu
  Friend WithEvents CTXMNU_DISTRIBUTORFOR_VIEW As System.Windows.Forms.MenuItem
  Friend WithEvents CTXMNU_DISTRIBUTORFOR_NEW As MenuItem
  Friend WithEvents CTXMNU_DISTRIBUTORFOR_ADD As System.Windows.Forms.MenuItem
  Friend WithEvents CTXMNU_DISTRIBUTORFOR_REMOVE As System.Windows.Forms.MenuItem
  Friend WithEvents CTXMNU_DISTRIBUTORFOR_DISPLAYALL As System.Windows.Forms.MenuItem
  Friend WithEvents FPS_DISTRIBUTOR_FOR_Sheet1 As FarPoint.Win.Spread.SheetView
  Friend WithEvents FPS_DISTRIBUTOR_FOR_FILTRE As FarPoint.Win.Spread.FpSpread
  Friend WithEvents FPS_DISTRIBUTOR_FOR_FILTRE_Sheet1 As FarPoint.Win.Spread.SheetView
  ''' <summary>
  ''' Timer for the distributor-for list, matching the per-area timer pattern above.
  ''' </summary>
  Friend WithEvents Timer_DistributorFor As System.Windows.Forms.Timer
  Friend WithEvents TAB_DISTRIBUTOR_FOR As System.Windows.Forms.TabPage
  Friend WithEvents TAB_NOTE As System.Windows.Forms.TabPage
  ''' <summary>
  ''' Free-text note on its own tab.
  ''' </summary>
  Friend WithEvents TBX_NOTE As System.Windows.Forms.TextBox
  Friend WithEvents TAB_INVOICE As System.Windows.Forms.TabPage
  Friend WithEvents FPS_INVOICE As FarPoint.Win.Spread.FpSpread
  Friend WithEvents FPS_INVOICE_Sheet1 As FarPoint.Win.Spread.SheetView
  Friend WithEvents FPS_INVOICE_FILTRE As FarPoint.Win.Spread.FpSpread
  Friend WithEvents FPS_INVOICE_FILTRE_Sheet1 As FarPoint.Win.Spread.SheetView
  Friend WithEvents CTXMNU_INVOICE As System.Windows.Forms.ContextMenu
  Friend WithEvents CTXMNU_INVOICE_VIEW As System.Windows.Forms.MenuItem
  Friend WithEvents CTXMNU_INVOICE_DISPLAYALL As System.Windows.Forms.MenuItem
  ''' <summary>
  ''' Invoice tab closes the list areas with the same pattern of spread, filter spread, context menu
  ''' with view and display-all items, and timer.
  ''' </summary>
  Friend WithEvents Timer_Invoice As System.Windows.Forms.Timer


End Class
