' Declares a Windows form that sets a tree view, a splitter, a FarPoint spread grid, a message
' label and a context menu side by side. The menu has new, modify, delete, generator and
' visibility check/uncheck items. For many lists it keeps an array of SpreadColumn descriptors and
' integer constants that give each column's position. Five small structures group the fields of a
' currency, certification code, incoterm, alternate type and alternate relation, and plain fields
' hold IDs, labels, two flags, two SpreadView references, a row index and an ArrayList of windows.
#Region "Imports"
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports TalvoVia.FaceSheetGenerator
#End Region
Partial Public Class FRM_GeneralData
    Inherits System.Windows.Forms.Form

#Region " Code généré par le Concepteur Windows Form "

	''' <summary>
	''' Builds the form by running the base Form constructor and then InitializeComponent. Every
	''' WithEvents field below is Nothing until it is assigned, so no code may use those controls
	''' before InitializeComponent has returned.
	''' </summary>
	Public Sub New()
		' VB requires the base constructor call to be the first statement of a constructor, so the
		' Form is fully built before the designer code adds anything to it.
		MyBase.New()

		' Cet appel est requis par le Concepteur Windows Form.
		InitializeComponent()

	End Sub

	'La méthode substituée Dispose du formulaire pour nettoyer la liste des composants.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		' disposing is True when the call comes through Dispose() and False when it comes from the
		' finalizer. Other managed objects are released only in the first case, because during
		' finalization they may already have been collected.
		If disposing Then
			' components stays Nothing when no container-owned component was ever added to it, so
			' this check avoids a NullReferenceException.
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		' Runs outside both Ifs, so the base Form releases its own window handle and resources on
		' every path.
		MyBase.Dispose(disposing)
	End Sub


    ''' <summary>
    ''' WithEvents lets methods attach to this control's events with Handles clauses, and assigning
    ''' a new TreeView to the field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents TREE_GENERAL_DATA As System.Windows.Forms.TreeView
    Friend WithEvents SPT_SPLITTER As System.Windows.Forms.Splitter
    ''' <summary>
    ''' The MenuItem fields that follow are the items of this context menu, and each is declared
    ''' WithEvents so its Click can be handled.
    ''' </summary>
    Friend WithEvents CTXMENU As System.Windows.Forms.ContextMenu
    Friend WithEvents CTXMNU_NEW As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_MODIFY As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_DEL As System.Windows.Forms.MenuItem
    Friend WithEvents MenuExtender1 As VelveVik.MenuExtender
    Friend WithEvents CTXMNU_GENERATOR As System.Windows.Forms.MenuItem
	Friend WithEvents LBL_MESSAGE As System.Windows.Forms.Label
    Friend WithEvents FPS_GENERAL_DATA As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FPS_GENERAL_DATA_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents CTXMNU_VISIBLE As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_VISIBLE_CHECK As System.Windows.Forms.MenuItem
    Friend WithEvents CTXMNU_VISIBLE_UNCHECK As System.Windows.Forms.MenuItem
	''' <summary>
	''' The container that Dispose releases; it is Nothing unless components have been added to it.
	''' </summary>
	Private components As System.ComponentModel.IContainer
#End Region

#Region "Declaration"

    ''' <summary>
    ''' In VB the number in parentheses is the upper bound, not the length. colsModePayment(1)
    ''' therefore has two slots, 0 and 1, matching the two FPS_COL_MODEPAYMENT constants, and each
    ''' array below that has constants follows the same rule.
    ''' </summary>
    Private colsModePayment(1) As SpreadColumn
    Private Const FPS_COL_MODEPAYMENT_IDMODE As Integer = 0
    Private Const FPS_COL_MODEPAYMENT_LIBELLE As Integer = 1

    Private colsDelayPayment(1) As SpreadColumn
    Private Const FPS_COL_DELAYPAYMENT_IDDELAY As Integer = 0
    Private Const FPS_COL_DELAYPAYMENT_LIBELLE As Integer = 1

    ''' <summary>
    ''' Upper bound 2 gives three slots: identifier, label and security rate at positions 0, 1 and
    ''' 2.
    ''' </summary>
    Private colsCurrency(2) As SpreadColumn
    Private Const FPS_COL_CURRENCIES_IDCURRENCY As Integer = 0
    Private Const FPS_COL_CURRENCIES_LIBELLE As Integer = 1
    Private Const FPS_COL_CURRENCIES_SECURITYRATE As Integer = 2

    Private colsVAT(1) As SpreadColumn
    Private Const FPS_COL_VAT_IDVAT As Integer = 0
    Private Const FPS_COL_VAT_LIBELLE As Integer = 1

    Private colsReliability(2) As SpreadColumn
    Private Const FPS_COL_RELIABILITY_IDRELIABILITY As Integer = 0
    Private Const FPS_COL_RELIABILITY_LIBELLE As Integer = 1
    Private Const FPS_COL_RELIABILITY_PREVENTION As Integer = 2

    Private colsFamily(1) As SpreadColumn
    Private Const FPS_COL_FAMILY_IDFAMILY As Integer = 0
    Private Const FPS_COL_FAMILY_LIBELLE As Integer = 1

    Private colsDescription(1) As SpreadColumn
    Private Const FPS_COL_DESCRIPTION_IDDESCRIPTION As Integer = 0
    Private Const FPS_COL_DESCRIPTION_LIBELLE As Integer = 1

    Private colsMaintenanceAction(1) As SpreadColumn
    Private Const FPS_COL_MAINTENANCEACTION_IDACTION As Integer = 0
    Private Const FPS_COL_MAINTENANCEACTION_LIBELLE As Integer = 1

    Private colsCertifType(1) As SpreadColumn
    Private Const FPS_COL_CERTIFTYPE_IDCERTIF As Integer = 0
    Private Const FPS_COL_CERTIFTYPE_LIBELLE As Integer = 1

    ''' <summary>
    ''' Five slots, 0 to 4; the category ID and category name columns line up with the IDCategorie
    ''' and Categorie fields of CertifCode.
    ''' </summary>
    Private colsCertifCodes(4) As SpreadColumn
    Private Const FPS_COL_CERTIFCODE_IDCODE As Integer = 0
    Private Const FPS_COL_CERTIFCODE_LIBELLE As Integer = 1
    Private Const FPS_COL_CERTIFCODE_IDCATEGORY As Integer = 2
    Private Const FPS_COL_CERTIFCODE_CATEGORY As Integer = 3
    Private Const FPS_COL_CERTIFCODE_PREVENTION As Integer = 4

    Private colsTypeAlternate(3) As SpreadColumn
    Private Const FPS_COL_TYPEALTERNATE_IDTYPE As Integer = 0
    Private Const FPS_COL_TYPEALTERNATE_LIBELLE As Integer = 1
    Private Const FPS_COL_TYPEALTERNATE_NONINTERCHANGE As Integer = 2
    Private Const FPS_COL_TYPEALTERNATE_INCONNU As Integer = 3

    ''' <summary>
    ''' Six slots, 0 to 5. The A and B type IDs and the two labels line up with the fields of
    ''' RelationTypeAlternate, while its IsFullAlternate has no column of its own.
    ''' </summary>
    Private colsRelationTypeAlternate(5) As SpreadColumn
    Private Const FPS_COL_RELATIONTYPEALTERNATE_IDRELATION As Integer = 0
    Private Const FPS_COL_RELATIONTYPEALTERNATE_IDRECIPROCITE As Integer = 1
    Private Const FPS_COL_RELATIONTYPEALTERNATE_IDTYPEA As Integer = 2
    Private Const FPS_COL_RELATIONTYPEALTERNATE_IDTYPEB As Integer = 3
    Private Const FPS_COL_RELATIONTYPEALTERNATE_LIBELLE As Integer = 4
    Private Const FPS_COL_RELATIONTYPEALTERNATE_LIBELLERECIPROCITE As Integer = 5

    Private colsCond(2) As SpreadColumn
    Private Const FPS_COL_COND_IDCOND As Integer = 0
    Private Const FPS_COL_COND_LIBELLE As Integer = 1
    Private Const FPS_COL_COND_ILS_PARTSBASE As Integer = 2

    ''' <summary>
    ''' Five slots, 0 to 4, one per FPS_COL_UOM constant.
    ''' </summary>
    Private colsUOM(4) As SpreadColumn
    Private Const FPS_COL_UOM_IDUOM As Integer = 0
    Private Const FPS_COL_UOM_LIBELLE As Integer = 1
    Private Const FPS_COL_UOM_DEFAULT As Integer = 2
    Private Const FPS_COL_UOM_COEF As Integer = 3
    Private Const FPS_COL_UOM_UNITE As Integer = 4


    Private colsLocalisation(1) As SpreadColumn
    Private Const FPS_COL_LOCA_IDLOCA As Integer = 0
    Private Const FPS_COL_LOCA_LIBELLE As Integer = 1

    Private colsCountries(2) As SpreadColumn
    Private Const FPS_COL_COUNTRY_IDCOUNTRY As Integer = 0
    Private Const FPS_COL_COUNTRY_LIBELLE As Integer = 1
    Private Const FPS_COL_COUNTRY_VISIBLE As Integer = 2

    Private colsFormat(2) As SpreadColumn
    Private Const FPS_COL_FORMAT_IDFORMAT As Integer = 0
    Private Const FPS_COL_FORMAT_FORMAT As Integer = 1
    Private Const FPS_COL_FORMAT_DOCTYPE As Integer = 2

    Private colsSubDocType(3) As SpreadColumn
    Private Const FPS_COL_SUBDOCTYPE_IDSUBDOCTYPE As Integer = 0
    Private Const FPS_COL_SUBDOCTYPE_SUBDOCTYPE As Integer = 1
    Private Const FPS_COL_SUBDOCTYPE_DOCTYPE As Integer = 2
    Private Const FPS_COL_SUBDOCTYPE_DEFAULT As Integer = 3

    Private colsCustomerCategory(1) As SpreadColumn
    Private Const FPS_COL_CUSTOMERCATEGORY_IDCATEGORY As Integer = 0
    Private Const FPS_COL_CUSTOMERCATEGORY_LIBELLE As Integer = 1

    Private colsVendorCategory(1) As SpreadColumn
    Private Const FPS_COL_VENDORCATEGORY_IDCATEGORY As Integer = 0
    Private Const FPS_COL_VENDORCATEGORY_LIBELLE As Integer = 1

    Private colsDepartment(1) As SpreadColumn
    Private Const FPS_COL_DEPARTMENT_IDDEPARTMENT As Integer = 0
    Private Const FPS_COL_DEPARTMENT_LIBELLE As Integer = 1

    Private colsIncoterm(2) As SpreadColumn
    Private Const FPS_COL_INCOTERM_IDINCOTERM As Integer = 0
    Private Const FPS_COL_INCOTERM_LIBELLE As Integer = 1
    Private Const FPS_COL_INCOTERM_ACRONYM As Integer = 2

    ''' <summary>
    ''' Five slots, indexes 0 to 4, with no FPS_COL_ constants of their own.
    ''' </summary>
    Private colsReceiptDelivery(4) As SpreadColumn


    Private colsMiscParam(3) As SpreadColumn
    Private Const FPS_COL_MISCPARAM_IDMISCPARAM As Integer = 0
    Private Const FPS_COL_MISCPARAM_IDPTYMISCPARAM As Integer = 1
    Private Const FPS_COL_MISCPARAM_MISCPARAM As Integer = 2
    Private Const FPS_COL_MISCPARAM_VALUE As Integer = 3

    ''' <summary>
    ''' These five checklist positions, 0 to 4, have no SpreadColumn array beside them, unlike the
    ''' other groups.
    ''' </summary>
    Private Const FPS_COL_CHECKLIST_IDINSPECTION As Integer = 0
    Private Const FPS_COL_CHECKLIST_LIBELLE As Integer = 1
    Private Const FPS_COL_CHECKLIST_DEFAULT As Integer = 2
    Private Const FPS_COL_CHECKLIST_NEUTRAL As Integer = 3
    Private Const FPS_COL_CHECKLIST_ACTIF As Integer = 4

    Private colsJob(1) As SpreadColumn
    Private Const FPS_COL_JOB_IDJOB As Integer = 0
    Private Const FPS_COL_JOB_LIBELLE As Integer = 1

    Private colsEffectivity(1) As SpreadColumn
    Private Const FPS_COL_EFFECTIVITY_IDEFFECTIVITY As Integer = 0
    Private Const FPS_COL_EFFECTIVITY_LIBELLE As Integer = 1

    Private colsCharacteristic(1) As SpreadColumn
    Private Const FPS_COL_CARACT_IDCARACT As Integer = 0
    Private Const FPS_COL_CARACT_LIBELLE As Integer = 1

    Private colsMilSpec(1) As SpreadColumn
    Private Const FPS_COL_MILSPEC_IDMILSPEC As Integer = 0
    Private Const FPS_COL_MILSPEC_LIBELLE As Integer = 1

    Private colsNATOSpec(1) As SpreadColumn
    Private Const FPS_COL_NATOSPEC_IDNATOSPEC As Integer = 0
    Private Const FPS_COL_NATOSPEC_LIBELLE As Integer = 1

    Private colsOtherSpec(1) As SpreadColumn
    Private Const FPS_COL_OTHERSPEC_IDOTHERSPEC As Integer = 0
    Private Const FPS_COL_OTHERSPEC_LIBELLE As Integer = 1

    Private colsCustomTariffHeading(1) As SpreadColumn
    Private Const FPS_COL_CUSTOMTARIFFHEADING_IDCUSTOMTARIFFHEADING As Integer = 0
    Private Const FPS_COL_CUSTOMTARIFFHEADING_LIBELLE As Integer = 1

    Private colsDocumentation(1) As SpreadColumn
    Private Const FPS_COL_DOCUMENTATION_IDDOCUMENTATION As Integer = 0
    Private Const FPS_COL_DOCUMENTATION_LIBELLE As Integer = 1

    Private colsImportLicence(1) As SpreadColumn
    Private Const FPS_COL_IMPORTLICENCE_IDIMPORTLICENCE As Integer = 0
    Private Const FPS_COL_IMPORTLICENCE_LIBELLE As Integer = 1

    Private colsCosts(1) As SpreadColumn
    Private Const FPS_COL_COST_IDCOST As Integer = 0
    Private Const FPS_COL_COST_LIBELLE As Integer = 1

    Private colsATAChapter(1) As SpreadColumn
    Private Const FPS_COL_ATACHAPTER_IDATACHAPTER As Integer = 0
    Private Const FPS_COL_ATACHAPTER_LIBELLE As Integer = 1


    Private colsCertifications(1) As SpreadColumn
    Private Const FPS_COL_CERTIF_IDCERTIF As Integer = 0
    Private Const FPS_COL_CERTIF_LIBELLE As Integer = 1

    Private colsReceiptType(1) As SpreadColumn
    Private Const FPS_COL_RECEIPTTYPE_IDTYPE As Integer = 0
    Private Const FPS_COL_RECEIPTTYPE_LIBELLE As Integer = 1

    Private colsDeliveryType(1) As SpreadColumn
    Private Const FPS_COL_DELIVERYTYPE_IDTYPE As Integer = 0
    Private Const FPS_COL_DELIVERYTYPE_LIBELLE As Integer = 1

    Private colsComments(1) As SpreadColumn
    Private Const FPS_COL_COMMENTS_IDCOMMENT As Integer = 0
    Private Const FPS_COL_COMMENTS_TITLE As Integer = 1

    ''' <summary>
    ''' Five slots, 0 to 4: tray identifier, tray, site, department and sub-document type.
    ''' </summary>
    Private colsTrays(4) As SpreadColumn
    Private Const FPS_COL_TRAYS_IDTRAY As Integer = 0
    Private Const FPS_COL_TRAYS_TRAY As Integer = 1
    Private Const FPS_COL_TRAYS_SITE As Integer = 2
    Private Const FPS_COL_TRAYS_DEPARTMENT As Integer = 3
    Private Const FPS_COL_TRAYS_SUBDOCTYPE As Integer = 4

    ''' <summary>
    ''' Two slots, 0 and 1, with no FPS_COL_ constants of their own.
    ''' </summary>
    Private colsTrace(1) As SpreadColumn

    ''' <summary>
    ''' Typed As Object, so it can hold a value of any type. It is Nothing until assigned, and
    ''' reading it as a specific type needs a conversion.
    ''' </summary>
    Private NewValue As Object
    ''' <summary>
    ''' A single instance per form is shared across all entries of this type, because "As New" runs
    ''' only once, at construction.
    ''' </summary>
    ''' <summary>
    ''' What the edit dialogs of the currencies, certification codes, incoterms and alternate
    ''' relations give back; an empty label or code means the dialog was cancelled.
    ''' </summary>
    Private Structure Currency
        Public Libelle As String
        ''' <summary>
        ''' Decimal keeps the rate exact in base 10, so a value such as 0.1 is stored without binary
        ''' rounding.
        ''' </summary>
        Public TauxSecurite As Decimal
    End Structure
    Private Structure CertifCode
        Public Code As String
        Public Categorie As String
        Public IDCategorie As Integer
    End Structure
    Private Structure Incoterm
        Public Sigle As String
        Public Libelle As String
    End Structure
    Private Structure TypeAlternate
        Public Libelle As String
    End Structure
    Private Structure RelationTypeAlternate
        Public Libelle As String
        Public LibelleReciprocite As String
        Public IDTypeA As Integer
        Public IDTypeB As Integer
        ''' <summary>
        ''' A Boolean member that starts False in every new instance.
        ''' </summary>
        Public IsFullAlternate As Boolean
    End Structure

    ''' <summary>
    ''' Because CertifCode is a structure, As New only zero-initialises it: Code and Categorie start
    ''' as Nothing and IDCategorie as 0. Assigning the field to another variable copies all its
    ''' members rather than sharing them.
    ''' </summary>
    Private NewCertif As New CertifCode
    Private NewIncoterm As New Incoterm
    ''' <summary>
    ''' Starts with Libelle as Nothing and TauxSecurite as 0.
    ''' </summary>
    Private NewCurrency As New Currency
    Private NewTypeAlternate As New TypeAlternate
    ''' <summary>
    ''' Starts with both labels Nothing, both type IDs 0 and IsFullAlternate False.
    ''' </summary>
    Private NewRelation As New RelationTypeAlternate

    ''' <summary>
    ''' Integers start at 0 and Strings at Nothing, so an ID of 0 here cannot be told apart from one
    ''' never set.
    ''' </summary>
    Private IDCond As Integer
    Private LibelleCond As String
    Private IDUOM As Integer
    Private LibelleUOM As String
    Private IDDesc As Integer
    Private LibelleDesc As String

    Private Noeud As String
    Private Libelle As String

    ''' <summary>
    ''' Both flags start False when the form is created.
    ''' </summary>
    Private IsModal As Boolean
    Private ChargementEnCours As Boolean

    ''' <summary>
    ''' Both SpreadView references start as Nothing until something assigns them.
    ''' </summary>
    Private SpreadEnfant As FarPoint.Win.Spread.SpreadView
    Private ss As FarPoint.Win.Spread.SpreadView
    ''' <summary>
    ''' Starts at 0, which is also the index of the first row in a FarPoint sheet.
    ''' </summary>
    Private LigneModifiee As Integer
    ''' <summary>
    ''' The ArrayList is created with the form, so the field is not Nothing from construction on.
    ''' Because the list is untyped, each item must be cast back when it is read.
    ''' </summary>
    Private FenetresEnfants As New ArrayList
#End Region


End Class
