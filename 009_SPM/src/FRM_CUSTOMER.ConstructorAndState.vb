Imports VB = Microsoft.VisualBasic

Imports SPM_Core.AspectTools
Imports TalvoVia.Third

Imports FarPoint.Win.Spread
Imports System.Web.HttpUtility

Partial Public Class FRM_CUSTOMER
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent creates every control. Until it returns, all control fields are Nothing,
    ''' so any setup must go after it.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only the managed path disposes the designer's components. On the finalizer path
        ' disposing is False, and other objects must not be touched.
        If disposing Then
            ' components stays Nothing when the designer added no components, so this check
            ' prevents a NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Base disposal runs on both paths and comes after the form's own resources are released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

#End Region

#Region "Properties Customer"

    ''' <summary>
    ''' Customer and CustomerSave are two separate instances, both created when the form is
    ''' constructed, so neither is Nothing before the form loads.
    ''' </summary>
    Public Customer As New CCustomer
    Public CustomerSave As New CCustomer

#End Region

#Region "Variable DECLARATION"

    'Changement
    ' Changement des coordonnées principales
    Public Changement As Boolean = False
    ''' <summary>
    ''' All change flags start False, so a new form reports no unsaved changes until one is set.
    ''' </summary>
    Public ChangementCoordPrinc As Boolean = False
    Public ChangementCoordFact As Boolean = False
    Public ChangementCoordLiv As Boolean = False
    'Changement against TABCONTACT
    Public ChangementContact As Boolean = False
    'Changement against TABFORWARDAGENT
    Public ChangementTrans As Boolean = False
    Public ChangementCategory As Boolean = False

    ' TAB PAGE
    Public CurrentTabPage As Integer = 0

    'Variable permettant de savoir si un tab est déjà activé 
    Public TABCONTACTDejaActive As Boolean = False
    ''' <summary>
    ''' These tab flags also start False on every new form instance.
    ''' </summary>
    Public TABFORWARDAGENTDejaActive As Boolean = False
    Public TABINVOICINGDejaActive As Boolean = False
    Public TABDELIVERYDejaActive As Boolean = False
    Public TABCATEGORYDejaActive As Boolean = False
    Public TABQUOTATIONSDejaActive As Boolean = False
    Public TABREQUISITIONSDejaActive As Boolean = False
    Public TABREPAIRQUOTDejaActive As Boolean = False
    Public TABREPAIRREQDejaActive As Boolean = False
    Public TABINVOICEDejaActive As Boolean = False
    Public TABEXCHANGEDejaActive As Boolean = False

    ''' <summary>
    ''' The ArrayList is untyped: any object can be added, and items come back as Object, so they
    ''' need a cast before use.
    ''' </summary>
    Public FenetresEnfants As New ArrayList

    'STRUCTURE
    Public SafetyOK As Boolean = False

#End Region

End Class
