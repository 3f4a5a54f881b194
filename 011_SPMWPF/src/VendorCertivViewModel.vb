' Holds the vendor certification table for a grid, filters its rows by approval status and expiry,
' and approves or unapproves selected rows. Assigning DTS hooks the table's approval-changing
' event, reapplies the stored filter through the table's DefaultView RowFilter and builds View
' over a list of the table rows. Each approval change stamps or clears the approval date and user
' taken from User, so User must be set before any row is approved. Opening, saving and refreshing
' are only raised as events for the owner to handle.
Imports TalvoVia
Imports System.ComponentModel
Imports System.Windows.Data
Imports System.Windows.Input


Public Class VendorCertivViewModel
    Inherits ViewModelBase

#Region "Backing Fields"

    Private m_currentFilter As String
    Private m_dts As dts_vendorCertifications
    Private m_user As CUser
    Private m_list As List(Of dts_vendorCertifications.TBL_INFOSFOURRow)


#End Region

#Region "Constructors"
    Sub New()
        ' "All" means no status condition, so the first DTS assignment applies no approval filter.
        m_currentFilter = "All"
    End Sub
#End Region

    Public Overrides ReadOnly Property DisplayName() As String
        Get
            Return "Vendor certifications"
        End Get
    End Property


    ''' <summary>
    ''' DataSet dans lequel se trouve la liste
    ''' </summary>
    ''' <remarks></remarks>
    Public Property DTS() As dts_vendorCertifications
        Get
            Return m_dts
        End Get
        Set(ByVal value As dts_vendorCertifications)
            m_dts = value
            ' Wires approvedChanging to the table's onApprovedChanging event, which is where the
            ' approval stamps are written.
            AddHandler m_dts.TBL_INFOSFOUR.onApprovedChanging, AddressOf approvedChanging
            changeFilter(m_currentFilter)
            ' View wraps a List built from the table rows at this moment, so it is a different
            ' collection from the DefaultView that changeFilter filters.
            m_view = CollectionViewSource.GetDefaultView(m_dts.TBL_INFOSFOUR.ToList())

            OnPropertyChanged("View")
            OnPropertyChanged("DTS")
            OnPropertyChanged("Selected")
        End Set
    End Property

    ''' <summary>
    ''' Utilisateur
    ''' </summary>
    ''' <remarks></remarks>
    Public Property User() As CUser
        Get
            Return m_user
        End Get
        Set(ByVal value As CUser)
            m_user = value
        End Set
    End Property

    ''' <summary>
    ''' Change 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <remarks></remarks>
    Private Sub approvedChanging(ByVal sender As DataRow)
        Dim row As dts_vendorCertifications.TBL_INFOSFOURRow = CType(sender, dts_vendorCertifications.TBL_INFOSFOURRow)

        ' Acts only while the row holds a Proposed version, meaning an edit is pending, and only
        ' when APPROVED differs between Current and Proposed.
        If Not row.HasVersion(DataRowVersion.Proposed) Then
            Exit Sub
        End If

        If row("approved", DataRowVersion.Current) = row("approved", DataRowVersion.Proposed) Then
            Exit Sub
        End If

        row.BeginEdit()

        ' Tests the old value. Current 0 with a different Proposed value means the row is being
        ' approved, so it gets the current time, the user id, and the user's first and last name
        ' joined by a space. Any other change clears all three fields.
        If row("APPROVED", DataRowVersion.Current) = 0 Then
            row.DATEAPPROVED = DateTime.Now
            row.IDUSERAPPROVED = m_user.IDUser
            row.USERAPPROVED = m_user.Prenom & " " & m_user.Nom
        Else
            row.SetDATEAPPROVEDNull()
            row.SetIDUSERAPPROVEDNull()
            row.SetUSERAPPROVEDNull()
        End If

        row.EndEdit()
    End Sub

    ''' <summary>
    ''' liste maps sur la datagrid (il ne sert a rien de rebinder une datagrid via un 
    ''' bindingSource quand WPF nous permet aussi facilement de binder directement sur
    ''' la collection.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property List() As List(Of dts_vendorCertifications.TBL_INFOSFOURRow)
        Get
            Return m_list
        End Get
        Set(ByVal value As List(Of dts_vendorCertifications.TBL_INFOSFOURRow))
            m_list = value
            OnPropertyChanged("List")
        End Set
    End Property

#Region "Commands"


#Region "Open Vendor"
    Private m_openVendor As ICommand = Nothing
    Public ReadOnly Property OpenVendorCommand() As ICommand
        Get
            If m_openVendor Is Nothing Then
                m_openVendor = New RelayCommand(AddressOf OpenVendor)
            End If
            Return m_openVendor
        End Get
    End Property
    Public Event openVendorEvent(ByVal idVendor As Integer)
    Private Sub OpenVendor()
        If m_selected Is Nothing Then
            Exit Sub
        End If

        ' Does nothing when no row is selected; otherwise raises the event with the row's IDTIERS
        ' converted to Integer.
        RaiseEvent openVendorEvent(CType(m_selected("IDTIERS"), Integer))
    End Sub
#End Region

#Region "changeFilter"

    Private m_ChangeFilter As ICommand = Nothing
    Public ReadOnly Property ChangeFilterCommand() As ICommand
        Get
            If m_ChangeFilter Is Nothing Then
                m_ChangeFilter = New RelayCommand(AddressOf changeFilter)
            End If
            Return m_ChangeFilter
        End Get
    End Property

    Private Sub changeFilter(ByVal param As Object)
        ' The filter name is stored before the null check, so a filter chosen before DTS is set is
        ' applied when DTS is assigned.
        m_currentFilter = param.ToString
        If m_dts Is Nothing Then
            Exit Sub
        End If

        Dim dv As DataView = m_dts.TBL_INFOSFOUR.DefaultView
        Dim f As String
        ' Unknown names leave f as Nothing, the same as All. In VB, Nothing equals "" in the test
        ' below. For example, All with IsLessThanOneWeek gives "NBJOUR_BEFORE_EXPIRY < 8", and
        ' Approved with it gives "APPROVED = TRUE AND NBJOUR_BEFORE_EXPIRY < 8". All without it
        ' sets RowFilter to Nothing, which removes the filter.
        Select Case param
            Case "All"
                f = Nothing
            Case "Approved"
                f = "APPROVED = TRUE"
            Case "NotApproved"
                f = "APPROVED = FALSE"
        End Select

        If f <> "" Then
            If IsLessThanOneWeek Then
                f += " AND NBJOUR_BEFORE_EXPIRY < 8"
            End If
        Else
            If IsLessThanOneWeek Then
                f = "NBJOUR_BEFORE_EXPIRY < 8"
            End If
        End If
        dv.RowFilter = f

    End Sub

#End Region

#Region "ApproveSeleted"
    Private m_approveSelectedCommand As ICommand = Nothing
    Public ReadOnly Property ApproveSelectedCommand() As ICommand
        Get
            If m_approveSelectedCommand Is Nothing Then
                m_approveSelectedCommand = New RelayCommand(AddressOf ApproveSelected)
            End If
            Return m_approveSelectedCommand
        End Get
    End Property

    Private m_unapproveSelectedCommand As ICommand = Nothing
    Public ReadOnly Property UnApproveSelectedCommand() As ICommand
        Get
            If m_unapproveSelectedCommand Is Nothing Then
                m_unapproveSelectedCommand = New RelayCommand(AddressOf UnApproveSelected)
            End If
            Return m_unapproveSelectedCommand
        End Get
    End Property

    Private m_selectedItems As IList
    Public Property Sel() As IList
        Get
            Return m_selectedItems
        End Get
        Set(ByVal value As IList)
            m_selectedItems = value
        End Set
    End Property

    Private Sub ApproveSelected(ByVal parameter As Object)
        Dim l As IList = CType(parameter, IList)
        ' Every selected item must be a DataRowView, or Cast throws. The items are copied into a
        ' list first, so changes to the grid's selection during the loop do not change what is
        ' iterated.
        Dim lst As List(Of DataRowView) = l.Cast(Of DataRowView).ToList()
        For i As Integer = 0 To lst.Count - 1 Step 1
            Dim vendorRow As dts_vendorCertifications.TBL_INFOSFOURRow = CType(lst(i).Row, dts_vendorCertifications.TBL_INFOSFOURRow)
            ' Only APPROVED is set here; approvedChanging handles the date and user fields.
            vendorRow.APPROVED = 1
        Next
    End Sub
    Private Sub UnApproveSelected(ByVal parameter As Object)
        Dim l As IList = CType(parameter, IList)
        Dim lst As List(Of DataRowView) = l.Cast(Of DataRowView).ToList
        For i As Integer = 0 To lst.Count - 1 Step 1
            Dim vendorRow As dts_vendorCertifications.TBL_INFOSFOURRow = CType(lst(i).Row, dts_vendorCertifications.TBL_INFOSFOURRow)
            ' Mirror of ApproveSelected, setting APPROVED to 0.
            vendorRow.APPROVED = 0
        Next
    End Sub


#End Region

#Region "refresh"
    Private m_refreshCommand As ICommand = Nothing
    Public ReadOnly Property RefreshCommand() As ICommand
        Get
            If m_refreshCommand Is Nothing Then
                m_refreshCommand = New RelayCommand(AddressOf refresh)
            End If
            Return m_refreshCommand
        End Get
    End Property

#End Region

#Region "save"

    Private m_saveCommand As ICommand = Nothing
    Public ReadOnly Property SaveCommand() As ICommand
        Get
            If m_saveCommand Is Nothing Then
                m_saveCommand = New RelayCommand(AddressOf save)
            End If
            Return m_saveCommand
        End Get
    End Property

    Public Event SaveNeeded()
    Private Sub save()
        ' Nothing is written by this class; saving is left to the SaveNeeded subscribers.
        RaiseEvent SaveNeeded()
    End Sub
#End Region

#End Region

    Public Event RefreshNeeded()
    Private Sub refresh()
        ' Same pattern as save: reloading is left to the RefreshNeeded subscribers.
        RaiseEvent RefreshNeeded()
    End Sub


    Public ReadOnly Property Modified() As Boolean
        Get
            If m_dts Is Nothing Then
                Return False
            Else
                ' DataSet.GetChanges returns Nothing when no row was added, modified or deleted,
                ' so this is True only when changes are pending.
                Return m_dts.GetChanges IsNot Nothing
            End If
        End Get
    End Property

    Private m_selected As DataRowView
    Public Property Selected() As DataRowView
        Get
            Return m_selected
        End Get
        Set(ByVal value As DataRowView)
            m_selected = value
            OnPropertyChanged("Selected")
        End Set
    End Property

    Private m_droitModif As Boolean
    Public Property DroitModif() As Boolean
        Get
            Return m_droitModif
        End Get
        Set(ByVal value As Boolean)
            m_droitModif = value
        End Set
    End Property


    Public ReadOnly Property IsReadOnly() As Boolean
        Get
            Return Not DroitModif
        End Get
    End Property

    Private m_isLess As Boolean = False
    Public Property IsLessThanOneWeek() As Boolean
        Get
            Return m_isLess
        End Get
        Set(ByVal value As Boolean)
            m_isLess = value
            ' Changing the flag reapplies the current filter at once; when it is on, only rows
            ' with NBJOUR_BEFORE_EXPIRY below 8 pass.
            changeFilter(m_currentFilter)
        End Set
    End Property

    Private m_view As ICollectionView
    Public ReadOnly Property View() As ICollectionView
        Get
            Return m_view
        End Get
    End Property
End Class
