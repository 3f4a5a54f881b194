' Sets up a vendor form: a factory that configures and opens it, its disposal, and the fields the
' rest of the partial class shares. CreateForm sets the opening mode, record id and parent windows
' before it calls open, so those values are already there when opening runs. The combo fields use
' WithEvents, so Handles clauses anywhere in the class can bind to their events. The public
' Boolean fields and lists start out False or empty for each new instance.
Imports SPM_Core.Module1
Imports SPM_Core.I_MdiDocument
Imports System.Windows.Forms
Imports VelveVik
Imports TalvoVia.Third
Imports TalvoVia.FunctionGeneric
Partial Public Class FRM_VENDOR
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument
#Region "Déclarations"
#Region "Classe"

    ''' <summary>
    ''' Filter combos carry the Filtre suffix, and most of them pair with a non-filter combo of the
    ''' same name.
    ''' </summary>
    Private WithEvents ComboSpreadSiteVAT As CSpreadCombo
    Private WithEvents ComboSpreadSiteVATFiltre As CSpreadCombo
    Private WithEvents ComboSpreadSiteCurrency As CSpreadCombo
    Private WithEvents ComboSpreadSiteCurrencyFiltre As CSpreadCombo
    Private WithEvents ComboSpreadPriceListCond As CSpreadCombo
    Private WithEvents ComboSpreadPriceListCondFiltre As CSpreadCombo
    Private WithEvents ComboSpreadPriceListUOMFiltre As CSpreadCombo
    Private WithEvents ComboSpreadPriceListCurrency As CSpreadCombo
    Private WithEvents ComboSpreadPriceListCurrencyFiltre As CSpreadCombo
    Private WithEvents ComboSpreadRepairPriceListUOM As CSpreadCombo
    Private WithEvents ComboSpreadRepairPriceListUOMFiltre As CSpreadCombo
    Private WithEvents ComboSpreadRepairPriceListJob As CSpreadCombo
    Private WithEvents ComboSpreadRepairPriceListJobFiltre As CSpreadCombo
    Private WithEvents ComboSpreadRepairPriceListCurrency As CSpreadCombo
    Private WithEvents ComboSpreadRepairPriceListCurrencyFiltre As CSpreadCombo
    Private WithEvents ComboSpreadSiteDefaultFiltre As SPM.CSpreadCombo
    Private WithEvents ComboSpreadContactDefaultFiltre As SPM.CSpreadCombo
    Private WithEvents ComboSpreadContactDepartmentFiltre As SPM.CSpreadCombo
    Private WithEvents ComboSpreadForwardAgentDefaultFiltre As SPM.CSpreadCombo
    Private WithEvents ComboSpreadRFQStatusFiltre As CSpreadCombo
    Private WithEvents ComboSpreadOrdersStatusFiltre As CSpreadCombo
    Private WithEvents ComboSpreadInvoiceStatusFiltre As CSpreadCombo
#End Region
#End Region

    ''' <summary>
    ''' Returns the opened form, or Nothing when open returns False. In that case the caller gets no
    ''' reference to the built instance.
    ''' </summary>
    Friend Shared Function CreateForm(ByVal modeouverture As ModeOuverture, ByVal id As Integer, ByVal WndParent As Form) As FRM_VENDOR
        Dim res As New FRM_VENDOR
        ' The enum is stored as its Integer value, because Mode is assigned an Integer here.
        res.Mode = CInt(modeouverture)
        res.IDTiers = id
        ' The new form joins the caller's MDI container instead of becoming its child. WndParent
        ' must not be Nothing, or this line throws NullReferenceException.
        res.MdiParent = WndParent.MdiParent
        res.FenetreParent = WndParent
        If res.open() Then Return res
        Return Nothing
    End Function

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Designer components are released only on an explicit dispose (disposing True). The base call
    ''' always runs so the form's own handle is freed too.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "Declarations"
#Region "Variables Globales"

    ''' <summary>
    ''' Vendor and VendorSave are two separate CVendor instances, created when the form is
    ''' constructed.
    ''' </summary>
    Public Vendor As New CVendor
    Public VendorSave As New CVendor
    ''' <summary>
    ''' Every change flag starts False for each new form, so nothing is treated as pending until
    ''' code elsewhere in the class sets one.
    ''' </summary>
    Public Changement As Boolean = False
    Public ChangementCoordPrinc As Boolean = False
    Public ChangementCoordSite As Boolean = False
    Public ChangementContact As Boolean = False
    Public ChangementTrans As Boolean = False
    Public ChangementCertification As Boolean = False
    Public ChangementCatalogue As Boolean = False
    Public ChangementCatalogueReparation As Boolean = False
    Public ChangementCategory As Boolean = False
    Public ChangementDistributeurDe As Boolean = False
    Public ChangementDistribuePar As Boolean = False
    Public ModifCatEnCours As Boolean = False
    Public CurrentTabPage As Integer = 0
    ''' <summary>
    ''' One DejaActive flag per tab, all False at construction.
    ''' </summary>
    Public TABCONTACTDejaActive As Boolean = False
    Public TABFORWARDAGENTDejaActive As Boolean = False
    Public TABSITEDejaActive As Boolean = False
    Public TABREPRESENTEDBYDejaActive As Boolean = False
    Public TABDISTRIBUTORFORDejaActive As Boolean = False
    Public TABCERTIFICATIONDejaActive As Boolean = False
    Public TABPRICELISTDejaActive As Boolean = False
    Public TABREPAIRPRICELISTDejaActive As Boolean = False
    Public TABCATEGORYDejaActive As Boolean = False
    Public TABRFQDejaActive As Boolean = False
    Public TABORDERSDejaActive As Boolean = False
    Public TABINVOICEDejaActive As Boolean = False
    Public TABRODejaActive As Boolean = False
    Public TABEODejaActive As Boolean = False
    ''' <summary>
    ''' These are untyped ArrayLists, so any object can be added and callers must cast items when
    ''' they read them.
    ''' </summary>
    Public CondDoublonsList As New ArrayList
    Public UOMDoublonsList As New ArrayList
    Public DescDoublonsList As New ArrayList
    Public FenetresEnfants As New ArrayList
#End Region
#End Region
End Class
