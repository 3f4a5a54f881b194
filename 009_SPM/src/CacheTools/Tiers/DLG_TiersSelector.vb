' A modal dialog that lets the user pick one third party of a given kind and returns its id
' through IDTiers. The constructor only stores the kind, the title and an optional starting id.
' The Load handler then sets up tbx_Tiers, the label and the icon from that kind. The control
' reports changes through onTiersChange, which records the id only when tbx_Tiers reports id and
' text as valid. OK checks validity again before closing with DialogResult.OK, and the Closing
' handler blocks any OK close while the field is invalid.
Imports TalvoVia
Imports SPM_Core

Namespace CacheTools.Tiers
Public Class DLG_TiersSelector
    ''' <summary>
    ''' getTypeCacheFromTypeTiers maps Customer_Exclu, but initChamps and initImage do not, so
    ''' loading the dialog with that kind throws.
    ''' </summary>
    Public Enum TypeTiers
        Customer = 0
        Vendor
        Manufacturer
        Repair
        Customer_Exclu
    End Enum

    ' ___________________________________________________________________ VARIABLES MEMBRES
    Private m_idTiers As Integer
    Private m_titre As String
    Private m_type As TypeTiers

    Private m_isFieldsValides As Boolean

    ' ___________________________________________________________________ CONSTRUCTEUR
    Public Sub New(ByVal type As TypeTiers, ByVal titre As String, Optional ByVal idTiers As Integer = 0)
        MyBase.New()

        InitializeComponent()

        ' Fields are only stored here, and the controls are configured later in Load, so until a
        ' valid change arrives IDTiers returns the idTiers passed in.
        m_titre = titre
        m_idTiers = idTiers
        m_type = type
    End Sub

#Region "Component"

    ' ___________________________________________________________________ FORM

    Private Sub initErrorProvider()
        ' Clears the error icon on tbx_Tiers; each change starts from this, so an earlier error
        ' never stays after a valid entry.
        ErrorProvider1.SetError(tbx_Tiers, "")
    End Sub

    Private Sub afficheErreur()

        ErrorProvider1.SetIconAlignment(tbx_Tiers, ErrorIconAlignment.MiddleRight)
        ErrorProvider1.SetError(tbx_Tiers, getLocalStr("Various_FieldCompulsory"))

    End Sub

#End Region

#Region "INIT"

    ' ___________________________________________________________________ INIT

    Private Sub onTiersChange(ByVal idTiers As Integer)
        ' On an invalid entry m_idTiers keeps its previous value, so IDTiers still returns the
        ' last valid id or the constructor's value.
        initErrorProvider()

        If tbx_Tiers.isIdAndTextValide Then
            m_idTiers = idTiers
        Else
            afficheErreur()
        End If
    End Sub

    Private Sub DLG_TiersSelector_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        initForm()
    End Sub

    ''' <summary>
    ''' initChamps and initImage each throw for a kind other than Customer, Vendor, Manufacturer or
    ''' Repair, and by then initComposant has already configured tbx_Tiers.
    ''' </summary>
    Private Sub initForm()
        initComposant()
        initChamps()
        initImage()
    End Sub

    Private Sub initComposant()

        tbx_Tiers.TypeDeTiers = getTypeCacheFromTypeTiers(m_type)

        tbx_Tiers.initControl(New SPM_Core.CacheTools.Tiers.onTiersChange(AddressOf Me.onTiersChange), True, Nothing)

        ' An id of 0 means nothing is preselected, so the control is seeded only when a starting
        ' id was given to the constructor.
        If IDTiers <> 0 Then tbx_Tiers.initIdTiers(IDTiers)

    End Sub

    Private Sub initChamps()

        Me.Text = m_titre

        Select Case m_type
            Case DLG_TiersSelector.TypeTiers.Customer
                Label.Text = getLocalStr("Header_Customer") & " :"

            Case DLG_TiersSelector.TypeTiers.Manufacturer
                Label.Text = getLocalStr("Header_Manufacturer") & " :"

            Case DLG_TiersSelector.TypeTiers.Vendor
                Label.Text = getLocalStr("Header_Vendor") & " :"

            Case DLG_TiersSelector.TypeTiers.Repair
                Label.Text = getLocalStr("Header_RepairShop") & " :"

            Case Else
                Throw New Exception("DLG_TiersSelector.initChamps : type non supporté.")
        End Select

    End Sub

    Private Sub initImage()
        Img_Customer.Visible = False
        Img_Manufacturer.Visible = False
        Img_Vendor.Visible = False

        Select Case m_type
            Case DLG_TiersSelector.TypeTiers.Customer
                Img_Customer.Visible = True

            Case DLG_TiersSelector.TypeTiers.Manufacturer
                Img_Manufacturer.Visible = True

            Case DLG_TiersSelector.TypeTiers.Vendor
                Img_Vendor.Visible = True

            Case DLG_TiersSelector.TypeTiers.Repair
                ' No icon of its own: all stay hidden.

            Case Else
                Throw New Exception("DLG_TiersSelector.initImage : type non supporté.")
        End Select
    End Sub

#End Region

#Region "Button"

    ' ___________________________________________________________________ BUTTON

    Public ReadOnly Property IDTiers() As Integer
        Get
            Return m_idTiers
        End Get
    End Property

    Private Sub BTN_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_OK.Click

        ' Gives the control one chance to process the typed text, as if Enter were pressed, before
        ' validity is checked a second time.
        If Not tbx_Tiers.isIdAndTextValide Then
            tbx_Tiers.performEnterKey()
        End If

        If Not tbx_Tiers.isIdAndTextValide Then
            afficheErreur()
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
       
    End Sub

    ''' <summary>
    ''' Reduces the five dialog kinds to two cache kinds: Vendor, Manufacturer and Repair all use
    ''' the Vendor cache, while Customer and Customer_Exclu use the Customer cache. For example,
    ''' Repair yields RSCache.typeCacheTiers.Vendor. The function is Shared, so callers can map a
    ''' kind without creating the dialog.
    ''' </summary>
    Public Shared Function getTypeCacheFromTypeTiers(ByVal type As TypeTiers) As RSCache.typeCacheTiers
        Select Case type
            Case DLG_TiersSelector.TypeTiers.Vendor
                Return RSCache.typeCacheTiers.Vendor

            Case DLG_TiersSelector.TypeTiers.Manufacturer
                Return RSCache.typeCacheTiers.Vendor

            Case DLG_TiersSelector.TypeTiers.Repair
                Return RSCache.typeCacheTiers.Vendor

            Case DLG_TiersSelector.TypeTiers.Customer
                Return RSCache.typeCacheTiers.Customer

            Case DLG_TiersSelector.TypeTiers.Customer_Exclu
                Return RSCache.typeCacheTiers.Customer

            Case Else
                Throw New Exception("DLG_TiersSelector.getTypeCacheFromTypeTiers : type non supporté.")
        End Select
    End Function

    Private Sub BTN_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

#Region "Text Changed"

    Private Sub tbx_Tiers_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbx_Tiers.TextChanged

    End Sub

#End Region

    Private Sub DLG_TiersSelector_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Covers every close that carries an OK result, not only the one from BTN_OK_Click, so the
        ' dialog cannot return OK with an invalid field; Cancel closes pass through unchecked.
        If Me.DialogResult = Windows.Forms.DialogResult.OK Then
            If Not tbx_Tiers.isIdAndTextValide Then
                e.Cancel = True
            End If
        End If
    End Sub
End Class
End Namespace
