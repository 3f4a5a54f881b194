' Holds the state of a site editing form that acts as an MDI document: combo spreads whose events
' it can handle, two site objects, change flags, tab activation flags and a child-window list. The
' constructor builds the designer controls, and Dispose releases the component container before
' the base form.
Imports SPM.SPMTools.CCache
Imports SPM.SPMTools.CGlobalListing
Imports SPM.SPMTools.CToolBarGestion
Imports SPM.SPMTools.Messages
Imports TalvoVia.Messages
Imports TalvoVia.Third


Partial Public Class FRM_Site
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "OBJETS D'AFFICHAGE"

#End Region

#Region "Variables de classe"

#Region "Spread de combo"

    Private WithEvents ComboSpreadDeliveryCurrency As CSpreadCombo
    Private WithEvents ComboSpreadDeliveryCurrencyFiltre As CSpreadCombo
    Private WithEvents ComboSpreadInvoicingDefaultFiltre As CSpreadCombo
    Private WithEvents ComboSpreadDeliveryDefaultFiltre As CSpreadCombo
    Private WithEvents ComboSpreadDepotDefaultFiltre As CSpreadCombo
    Private WithEvents ComboSpreadContactDefaultFiltre As CSpreadCombo
    Private WithEvents ComboSpreadContactDepartmentFiltre As CSpreadCombo

#End Region

#Region "Variables de la structure principale"

    ''' <summary>
    ''' Both site objects are separate instances created with the form, so neither starts as
    ''' Nothing.
    ''' </summary>
    Private CSite As CSite = New CSite
    Private CSiteSave As CSite = New CSite

#End Region

#Region "Sauvegarde"

    ''' <summary>
    ''' All change flags start False, so no edits are pending when the form opens.
    ''' </summary>
    Private Changement As Boolean = False
    Private ChangementCoordPrinc As Boolean = False
    Private ChangementCoordFact As Boolean = False
    Private ChangementCoordLiv As Boolean = False
    Private ChangementContact As Boolean = False
    Private ChangementDepot As Boolean = False
    Private ChangementLicence As Boolean = False

#End Region

#Region "Tab"

    Private CurrentTabPage As Integer = 0
    Private TABCONTACTDejaActive As Boolean = False
    Private TABDEPOTDejaActive As Boolean = False
    Private TABDELIVERYDejaActive As Boolean = False
    Private TABINVOICINGDejaActive As Boolean = False
    Private TABLICENCEDejaActive As Boolean = False

#End Region

#Region "Autres variables"

    Private FenetresEnfants As ArrayList = New ArrayList()


#End Region

#End Region

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The component container is disposed only on an explicit Dispose, and only when the designer
    ''' created it; MyBase.Dispose runs in both cases.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
