' Configures the requisition part-number info form: it locks or unlocks the fields and colours the
' form by opening mode, and it shows or hides context menu items and the part-number tab from the
' user's rights table. It also lets a document manager identify and close the form through IDoc.
' Callers fill the form's state through write-only setters before it is initialised.
' InitModeOuverture disables the add menus only if they are visible when it runs, so whether it
' follows InitMenus changes the result.
Imports System.Data.SqlClient
Imports SPM.Constantes
Imports SPM_Core.Module1
Imports AMS.DB

Partial Public Class FRM_RequisitionInfos
    Inherits System.Windows.Forms.Form
    Implements IDoc

#Region "Declaration"

#End Region

#Region "Liste Droit Utilisateur"

    ''' <summary>
    ''' Consultation passes False to InhibeRecursifChamps, and every other mode passes True. The
    ''' background colour distinguishes consultation, creation and any remaining mode, which is
    ''' treated as modification. Add menus stay enabled in creation mode. In modification mode they
    ''' are disabled only when InterSite is set.
    ''' </summary>
    Private Sub InitModeOuverture()
        Select Case ModeOuverture
            Case SPM_Core.Module1.ModeOuverture.Consultation
                InhibeRecursifChamps(Me, False)
                InitBackgroundColor(Me, Constantes.K_COLOR_FORM_VIEWMODE)
                ' Only a visible item is disabled, so an item that InitMenus hid keeps its Enabled
                ' state.
                If CTXMNU_STOCK_ADD.Visible = True Then
                    CTXMNU_STOCK_ADD.Enabled = False
                End If
                If CTXMNU_VENDOR_ADD.Visible = True Then
                    CTXMNU_VENDOR_ADD.Enabled = False
                End If
            Case Else
                InhibeRecursifChamps(Me, True)
                If ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation Then
                    InitBackgroundColor(Me, Constantes.K_COLOR_FORM_CREATIONMODE)
                Else
                    InitBackgroundColor(Me, Constantes.K_COLOR_FORM_MODIFICATIONMODE)
                    If (InterSite = True) Then
                        If CTXMNU_STOCK_ADD.Visible = True Then
                            CTXMNU_STOCK_ADD.Enabled = False
                        End If
                        If CTXMNU_VENDOR_ADD.Visible = True Then
                            CTXMNU_VENDOR_ADD.Enabled = False
                        End If
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Each loop scans CATEGORIES for the first row whose LIBELLE matches and stops there. If no
    ''' row matches, the control keeps the visibility it already had. MODIFIER and CONSULTER are
    ''' converted to Boolean for Visible. For example, a Category_Requisition row with MODIFIER True
    ''' and CONSULTER False shows both add items and hides the requisition view item.
    ''' </summary>
    Private Sub InitMenus()
        For iCounter As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            ' Category_Requisition is read twice: here for its MODIFIER right, and again below for
            ' CONSULTER.
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("LIBELLE") = "Category_Requisition" Then
                CTXMNU_STOCK_ADD.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("MODIFIER")
                CTXMNU_VENDOR_ADD.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("MODIFIER")
                Exit For
            End If
        Next

        For iCounter As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("LIBELLE") = "Category_Store" Then
                CTXMNU_STOCK_VIEW.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("CONSULTER")
                Exit For
            End If
        Next
        For iCounter As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("LIBELLE") = "Category_Vendors" Then
                CTXMNU_VENDOR_VIEW.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("CONSULTER")
                Exit For
            End If
        Next
        For iCounter As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("LIBELLE") = "Category_Quotation" Then
                CTXMNU_QUOT_VIEW.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("CONSULTER")
                Exit For
            End If
        Next
        For iCounter As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("LIBELLE") = "Category_Requisition" Then
                CTXMNU_REQ_VIEW.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("CONSULTER")
                Exit For
            End If
        Next
        For iCounter As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("LIBELLE") = "Category_RFQ" Then
                CTXMNU_RFQ_VIEW.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("CONSULTER")
                Exit For
            End If
        Next
        For iCounter As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("LIBELLE") = "Category_PO" Then
                CTXMNU_PO_VIEW.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("CONSULTER")
                Exit For
            End If
        Next
        ' The whole part-number tab, not only a menu item, depends on the Category_PN consult
        ' right.
        For iCounter As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("LIBELLE") = "Category_PN" Then
                TAB_PN.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("CONSULTER")
                Exit For
            End If
        Next
    End Sub

#End Region


#Region "IDoc"

    ''' <summary>
    ''' Always reports the same document type, whatever part number is loaded.
    ''' </summary>
    Public ReadOnly Property DocType() As TalvoVia.CDeleteDoc_Infos.eTypeDocument Implements IDoc.DocType
        Get
            Return TalvoVia.CDeleteDoc_Infos.eTypeDocument.PNInfosReq
        End Get
    End Property

    ''' <summary>
    ''' Reads and writes the same IDPN field as SetIDPN, so either route sets the identifier.
    ''' </summary>
    Public Property Id() As Integer Implements IDoc.Id
        Get
            Return IDPN
        End Get
        Set(ByVal value As Integer)
            IDPN = value
        End Set
    End Property

    ''' <summary>
    ''' The request argument is not used; the form closes through its normal Close path.
    ''' </summary>
    Public Sub forceClose(ByVal request As CRequestObject) Implements IDoc.forceClose
        Me.Close()
    End Sub

    Public Overloads Sub refresh(ByVal request As CRequestObject) Implements IDoc.refresh
    End Sub

#End Region


    ''' <summary>
    ''' Hands the form and its MenuExtender1 to AjouteIconesFenetre, which attaches the icons.
    ''' </summary>
    Private Sub AfficheIcones()
        AjouteIconesFenetre(Me, MenuExtender1)
    End Sub


#Region "Propriétés"

    ''' <summary>
    ''' The mode in which the windows opened from here show their documents.
    ''' </summary>
    Private Enum ModeDocument
        ''' <summary>
        ''' Has the same numeric value as the Consultation opening mode, so it can be compared with
        ''' ModeOuverture.
        ''' </summary>
        Visualisation = SPM_Core.Module1.ModeOuverture.Consultation
    End Enum

    ''' <summary>
    ''' Set while the child sheets follow a scroll of the stock sheet, so their own scroll does not
    ''' start another one.
    ''' </summary>
    Private v As Boolean

    Public WriteOnly Property SetIDPN() As Integer
        Set(ByVal value As Integer)
            IDPN = value
        End Set
    End Property

    ''' <summary>
    ''' Stores the part-number label for the form to use later; nothing here reads it back.
    ''' </summary>
    Public WriteOnly Property SetLibellePN() As String
        Set(ByVal value As String)
            LibellePN = value
        End Set
    End Property

    ''' <summary>
    ''' Stores the requisition number shown or used by the form.
    ''' </summary>
    Public WriteOnly Property SetNumberReq() As String
        Set(ByVal value As String)
            NumberReq = value
        End Set
    End Property

    ''' <summary>
    ''' InitModeOuverture reads this flag only in modification mode, so it has to be set before that
    ''' method runs.
    ''' </summary>
    Public WriteOnly Property SetInterSite() As Boolean
        Set(ByVal value As Boolean)
            InterSite = value
        End Set
    End Property

    ''' <summary>
    ''' The row of the document's spread whose part number this window shows.
    ''' </summary>
    Public Property IndexLigneSpread() As Integer
        Get
            Return IndexPN
        End Get
        Set(ByVal value As Integer)
            IndexPN = value
        End Set
    End Property

    ''' <summary>
    ''' Exposes IndexSV, the sheet index paired with IndexLigneSpread to locate the row in the
    ''' document's spread.
    ''' </summary>
    Public Property IndexSheetView() As Integer
        Get
            Return IndexSV
        End Get
        Set(ByVal value As Integer)
            IndexSV = value
        End Set
    End Property

    ''' <summary>
    ''' Holds an Integer compared against the ModeOuverture enum values. A change made after
    ''' InitModeOuverture has run alters neither colours nor field state until that method runs
    ''' again.
    ''' </summary>
    Public Property Mode() As Integer
        Get
            Return ModeOuverture
        End Get
        Set(ByVal value As Integer)
            ModeOuverture = value
        End Set
    End Property

    ''' <summary>
    ''' The parent window is kept in FenParent and cannot be read back through this property.
    ''' </summary>
    Public WriteOnly Property FenetreParent() As I_Document_InfosAble
        Set(ByVal value As I_Document_InfosAble)
            FenParent = value
        End Set
    End Property

    ''' <summary>
    ''' The part number chosen here: element 0 its id, element 1 its label.
    ''' </summary>
    Public ReadOnly Property GetInfosPN() As ArrayList
        Get
            ' Returns the form's own list rather than a copy, so the caller sees later changes the
            ' form makes to it.
            Return InfosPN
        End Get
    End Property

#End Region

End Class
