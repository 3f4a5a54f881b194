' Loads package receipt unpacking rows for the selected site and purchase order on a background
' worker, binds them to a grid through a grid binder, and lets the user filter, tick and edit rows
' before saving them on a second worker. m_dts is the shared state: it is replaced off the UI
' thread by extractAsync, then bound to the grid in extractDone on completion. The save worker
' calls extractAsync itself after saving, so both workers complete into extractDone. Changing the
' site or purchase order filter only raises IsDataObsolete; nothing reloads until ExtractCommand
' runs. initGrid must run before any filter setter, because updateFilter reads the grid binder.
Imports TalvoVia
Imports System.Data.SqlClient
Imports System.Data
Imports SPM_Core
Imports AMS_DBTools
Imports System.Data.DataRowView
Imports System.Threading
Imports System.Globalization
Imports LorneNo
Imports System.ComponentModel
Imports System.Windows.Controls.Primitives
Imports Microsoft.Windows.Controls
Imports System.Windows
Imports System.Windows.Input

Public Class PackageReceiptViewModel
    Inherits ViewModelBase

    ''' <summary>
    ''' Wraps the site selection; any property change on it marks the loaded data obsolete instead
    ''' of reloading.
    ''' </summary>
    Dim m_siteManager As CSiteManager

    ''' <summary>
    ''' Created in initGrid; its Bind view is the DataView that updateFilter and the row commands
    ''' work against.
    ''' </summary>
    Dim m_gb As CGridBinderWPF
    Dim m_rsReceipt As RSReceipt
    Dim m_rsPer As RSPersonnalData
    Dim m_tt As PeldeRex.ITextTranslator
    Dim m_user As CUser
    Dim m_idUser As Integer
    ''' <summary>
    ''' Load and save use separate workers so that extractDone can see whether the other one is
    ''' still running.
    ''' </summary>
    Dim m_bwLoad As New BackgroundWorker
    Dim m_bwSave As New BackgroundWorker
    ''' <summary>
    ''' Starts as an empty dataset and is replaced as a whole by each successful load or save.
    ''' </summary>
    Dim m_dts As New dts_unpacking

    Public Sub New(ByVal rssite As RSSite, ByVal rsreceipt As RSReceipt, ByVal rsper As RSPersonnalData, ByVal tt As PeldeRex.ITextTranslator, ByVal user As CUser)
        m_siteManager = New CSiteManager(rssite)
        AddHandler m_siteManager.PropertyChanged, AddressOf setDataObsolete
        m_rsReceipt = rsreceipt
        m_rsPer = rsper
        m_tt = tt
        m_user = user
        m_idUser = m_user.IDUser
        SPM_WPF.User = m_user

        AddHandler m_bwLoad.DoWork, AddressOf extractAsync
        AddHandler m_bwLoad.RunWorkerCompleted, AddressOf extractDone


        AddHandler m_bwSave.DoWork, AddressOf saveAsync
        ' Saving ends with a reload inside saveAsync, so its completion is handled exactly like a
        ' load.
        AddHandler m_bwSave.RunWorkerCompleted, AddressOf extractDone

    End Sub

    ''' <summary>
    ''' Registers a custom cell template for the unpack-by column, keyed by the column name read
    ''' from a fresh dataset's schema, then builds the binder and applies the current filter, which
    ''' does nothing while no data is bound.
    ''' </summary>
    Public Overrides Sub initGrid(grid As DataGrid)

        Dim dSpecial As New Dictionary(Of String, CSpecialTemplate)
        dSpecial.Add(New dts_unpacking().TBL_REMINDER.UNPACK_BYColumn.ColumnName, New CSpecialTemplate("unpackByTemplate"))
        m_gb = New CGridBinderWPF(EAllGridDescriptor.SEO_PN_RECEIPT_UNPACKING, grid, m_tt, CGridImageTranslator.getInstance, m_idUser, m_rsPer, dSpecial, False)
        ' Raising IsOnlyOneRowSelected when the context menu opens lets menu items bound to it
        ' re-evaluate against the current selection.
        AddHandler m_gb.Grid.ContextMenuOpening, AddressOf ctxOpen
        m_gb.ShowReadOnlyColor = True

        updateFilter()
    End Sub
    Private Sub ctxOpen()
        OnPropertyChanged("IsOnlyOneRowSelected")
    End Sub
    Private Sub setDataObsolete()
        IsDataObsolete = Windows.Visibility.Visible
    End Sub

    Private m_IsDataObsolete As Visibility = Windows.Visibility.Hidden

    ''' <summary>
    ''' Visible when the site or purchase order filter has changed since the last load, or when a
    ''' load or save failed; extract and saveData hide it again.
    ''' </summary>
    Public Property IsDataObsolete() As Visibility
        Get
            Return m_IsDataObsolete
        End Get
        Set(ByVal value As Visibility)
            If m_IsDataObsolete = value Then
                Exit Property
            End If

            m_IsDataObsolete = value
            OnPropertyChanged("IsDataObsolete")
        End Set
    End Property

    Private m_hidePhysicallyReceived As Boolean = False

    ''' <summary>
    ''' Mutually exclusive with ShowAwaitingPackages: turning this on switches the other off, and
    ''' that nested setter runs updateFilter before this one does.
    ''' </summary>
    Public Property HidePhysicallyReceived() As Boolean
        Get
            Return m_hidePhysicallyReceived
        End Get
        Set(ByVal value As Boolean)
            If m_hidePhysicallyReceived = value Then
                Exit Property
            End If

            m_hidePhysicallyReceived = value
            OnPropertyChanged("HidePhysicallyReceived")
            If m_hidePhysicallyReceived Then
                ShowAwaitingPackages = False

            End If

            updateFilter()
        End Set
    End Property

    Private m_showAwaitingPackages As Boolean = False

    ''' <summary>
    ''' Turning this on clears HidePhysicallyReceived, so at most one of the two status conditions
    ''' is ever added to the row filter.
    ''' </summary>
    Public Property ShowAwaitingPackages() As Boolean
        Get
            Return m_showAwaitingPackages
        End Get
        Set(ByVal value As Boolean)
            If m_showAwaitingPackages = value Then
                Exit Property
            End If

            m_showAwaitingPackages = value
            OnPropertyChanged("ShowAwaitingPackages")
            If m_showAwaitingPackages Then
                HidePhysicallyReceived = False
            End If
            updateFilter()
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds the DataView RowFilter from the part number prefix and the two status flags. Single
    ''' quotes are doubled for the filter syntax, so a prefix AB'1 gives PN LIKE 'AB''1*'. The
    ''' awaiting condition keeps rows received physically or partially that have no unpacker, with a
    ''' null IDUNPACK_BY counted as 0.
    ''' </summary>
    Private Sub updateFilter()
        If m_gb.Bind Is Nothing Then
            Exit Sub
        End If
        Dim sFilter As String = "PN LIKE '" & Replace(PartNumberFilter, "'", "''") & "*'"
        If HidePhysicallyReceived Then
            sFilter &= " AND (PHYSICALLYRECEIVED = 0)"
        End If
        If ShowAwaitingPackages Then
            sFilter &= "  AND ((PHYSICALLYRECEIVED = 1 OR PARTIALLYRECEIVED = 1) AND (isnull(IDUNPACK_BY,0) = 0))"
        End If
        Dim dView As DataView = CType(m_gb.Bind.SourceCollection, DataView)
        dView.RowFilter = sFilter

    End Sub


    ''' <summary>
    ''' Ignores its argument and returns True only while the binder has a current item.
    ''' </summary>
    Private Function Filter(o As Object) As Boolean
        If m_gb.Bind.CurrentItem Is Nothing Then
            Return False
        End If

        Return True
    End Function


    Public Overrides ReadOnly Property DisplayName As String
        Get
            Return "Receipt unpacking"
        End Get
    End Property

    Public ReadOnly Property SiteManager As CSiteManager
        Get
            Return m_siteManager
        End Get
    End Property

  
    Private m_purchaseOrderFilter As String

    ''' <summary>
    ''' The getter turns Nothing into an empty string because the value is passed straight to the
    ''' unpacking query. The setter only flags the data as obsolete.
    ''' </summary>
    Public Property PurchaseOrderFilter As String
        Get
            If m_purchaseOrderFilter = Nothing Then
                m_purchaseOrderFilter = ""
            End If
            Return m_purchaseOrderFilter
        End Get
        Set(value As String)
            m_purchaseOrderFilter = value
            OnPropertyChanged("PurchaseOrderFilter")
            IsDataObsolete = Windows.Visibility.Visible
        End Set
    End Property

    Private m_partNumberFilter As String
    ''' <summary>
    ''' Unlike the purchase order filter, this one is applied at once on the client through the row
    ''' filter, with no reload.
    ''' </summary>
    Public Property PartNumberFilter() As String
        Get
            Return m_partNumberFilter
        End Get
        Set(ByVal value As String)
            m_partNumberFilter = value
            updateFilter()
            OnPropertyChanged("PartNumberFilter")

        End Set
    End Property
    Public Sub updateDescriptor()
        If Not m_gb Is Nothing Then
            m_gb.updateDescriptor()
        End If
    End Sub

    Private m_extractCommand As ICommand

    Public Property ExtractCommand As ICommand
        Get
            If m_extractCommand Is Nothing Then
                m_extractCommand = New RelayCommand(AddressOf extract)
            End If
            Return m_extractCommand

        End Get
        Set(value As ICommand)
            m_extractCommand = value
        End Set
    End Property

    ''' <summary>
    ''' Ignores the request while a load is running; otherwise it clears the obsolete flag and shows
    ''' the loading panel before starting the worker.
    ''' </summary>
    Private Sub extract()
        If m_bwLoad.IsBusy Then Exit Sub
        IsDataObsolete = Windows.Visibility.Hidden
        LoadPanelVisibility = Windows.Visibility.Visible
        m_bwLoad.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Runs on the worker thread with en-US culture set. It fills a new dataset and only swaps it
    ''' into m_dts at the end, so the grid keeps the previous rows until extractDone rebinds.
    ''' </summary>
    Private Sub extractAsync()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
        Dim bds = m_rsReceipt.getUnpacking(m_siteManager.SelectedSite.ID, PurchaseOrderFilter)

        Dim dts = New dts_unpacking()
        bds.ReadDataIntoDataSet(dts)

        m_dts = dts

    End Sub

    ''' <summary>
    ''' Handles completion of both workers. If the other worker is still busy it leaves everything
    ''' as is, so the loading panel stays up until the last one finishes.
    ''' </summary>
    Private Sub extractDone(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)

        If m_bwLoad.IsBusy OrElse m_bwSave.IsBusy Then
            Exit Sub
        End If
        ' A failed load or save keeps the grid as it is and marks it obsolete.
        If e.Error IsNot Nothing Then
            setDataObsolete()
            LoadPanelVisibility = Windows.Visibility.Hidden
            Exit Sub
        End If


        ' The handlers go on the freshly loaded table each time, before it is bound, so edits made
        ' in the grid run the row hooks below.
        AddHandler m_dts.TBL_REMINDER.onPhysicallyReceivedChanging, AddressOf physicallyChanging
        AddHandler m_dts.TBL_REMINDER.onIDUnpackByChanging, AddressOf idUnpackByChanging

        m_gb.setDataSource(m_dts)
        updateFilter()

        LoadPanelVisibility = Windows.Visibility.Hidden
    End Sub

    ''' <summary>
    ''' Fills the display column with the current user's first and last name whenever an unpacker id
    ''' is present, whatever that id is, and clears the column when the id is null.
    ''' </summary>
    Private Sub idUnpackByChanging(sender As System.Data.DataRow)

        If TypeOf sender("idunpack_by") Is DBNull Then
            sender("unpack_by") = DBNull.Value

        Else
            sender("unpack_by") = User.Prenom & " " & User.Nom
        End If

    End Sub
    ''' <summary>
    ''' Stamps the current time when a row is marked physically received and has no date yet, so an
    ''' existing date is kept. Unticking the flag, or setting it to null, clears the date.
    ''' </summary>
    Private Sub physicallyChanging(sender As System.Data.DataRow)
        Dim dr = CType(sender, dts_unpacking.TBL_REMINDERRow)
        If dr.IsPHYSICALLYRECEIVEDNull = False AndAlso dr.PHYSICALLYRECEIVED Then
            If dr.IsDATEPHYSICALLYNull Then
                dr.DATEPHYSICALLY = DateTime.Now
            End If
        Else
            dr.SetDATEPHYSICALLYNull()
        End If
    End Sub
    Private m_saveCommand As ICommand

    Public Property SaveCommand As ICommand
        Get
            If m_saveCommand Is Nothing Then
                m_saveCommand = New RelayCommand(AddressOf save)
            End If
            Return m_saveCommand
        End Get
        Set(value As ICommand)
            m_saveCommand = value
        End Set
    End Property

    ''' <summary>
    ''' Only asks for confirmation when the dataset has pending changes; answering Yes starts the
    ''' background save.
    ''' </summary>
    Private Sub save()
        If m_dts Is Nothing Then
            Exit Sub
        End If

        If Not m_dts.GetChanges Is Nothing Then
            Dim r As MessageBoxResult = MessageBox.Show(m_tt.getLocalStr("Question_Save"), DisplayName, MessageBoxButton.YesNo, MessageBoxImage.Question, MessageBoxResult.OK)

            If r = MessageBoxResult.Yes Then
                saveData()
            End If
        End If
    End Sub
    Private Sub saveData()
        If m_bwSave.IsBusy Then Exit Sub
        IsDataObsolete = Windows.Visibility.Hidden
        LoadPanelVisibility = Windows.Visibility.Visible
        m_bwSave.RunWorkerAsync()

    End Sub
    ''' <summary>
    ''' Sends only the changed rows, then reloads on the same worker thread so that extractDone
    ''' binds fresh server data.
    ''' </summary>
    Private Sub saveAsync()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
        m_rsReceipt.saveUnpacking(m_idUser, m_dts.GetChanges)
        extractAsync()
    End Sub

    Private m_loadPanelVisibility As Visibility = Windows.Visibility.Hidden
    Public Property LoadPanelVisibility() As Visibility
        Get
            Return m_loadPanelVisibility
        End Get
        Set(ByVal value As Visibility)
            m_loadPanelVisibility = value
            OnPropertyChanged("LoadPanelVisibility")
        End Set
    End Property

    ''' <summary>
    ''' Closing is refused only while a save is in progress.
    ''' </summary>
    Public Function allowQuit() As Boolean
        Return Not m_bwSave.IsBusy
    End Function

    ''' <summary>
    ''' Returns whether closing may proceed. No discards and allows it, Cancel blocks it, and Yes
    ''' starts an asynchronous save and allows it, leaving allowQuit to hold the close while the
    ''' save runs.
    ''' </summary>
    Public Function SaveOnQuit() As Boolean
        If m_dts Is Nothing Then
            Return False
        End If
        If Not m_dts.GetChanges Is Nothing Then
            Dim r As MessageBoxResult = MessageBox.Show(m_tt.getLocalStr("Question_SaveBeforeClosing"), DisplayName, MessageBoxButton.YesNoCancel, MessageBoxImage.Question, MessageBoxResult.Yes)

            If r = MessageBoxResult.Yes Then
                saveData()
                Return True
            End If
            If r = MessageBoxResult.Cancel Then
                Return False
            End If

        End If
        Return True
    End Function

    Private m_tickSameAWBCommand As ICommand

    Public Property TickSameAWBCommand As ICommand
        Get
            If m_tickSameAWBCommand Is Nothing Then
                m_tickSameAWBCommand = New RelayCommand(AddressOf tickSameAWB)
            End If
            Return m_tickSameAWBCommand
        End Get
        Set(value As ICommand)
            m_tickSameAWBCommand = value
        End Set
    End Property
    ''' <summary>
    ''' Takes the AWB of the grid's current row and marks every row in the whole table with that
    ''' AWB, including rows hidden by the filter, as unpacked by the current user. Rows with a null
    ''' AWB are skipped, and nothing happens if the current row has none.
    ''' </summary>
    Private Sub tickSameAWB()
        If m_dts Is Nothing Then
            Exit Sub
        End If
        Dim dr As dts_unpacking.TBL_REMINDERRow = DirectCast(DirectCast(m_gb.Bind.CurrentItem, DataRowView).Row, dts_unpacking.TBL_REMINDERRow)
        If dr.IsAWBNull Then
            Exit Sub
        End If
        For Each drRen As dts_unpacking.TBL_REMINDERRow In m_dts.TBL_REMINDER.Rows
            If drRen.IsAWBNull Then Continue For
            If drRen.AWB = dr.AWB Then
                drRen.IDUNPACK_BY = User.IDUser
            End If

        Next
    End Sub

    Private m_tickSelectionCommand As ICommand

    Public Property TickSelectionCommand As ICommand
        Get
            If m_tickSelectionCommand Is Nothing Then
                m_tickSelectionCommand = New RelayCommand(AddressOf tickSelection)
            End If
            Return m_tickSelectionCommand
        End Get
        Set(value As ICommand)
            m_tickSelectionCommand = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike tickSameAWB, this touches only the rows selected in the grid.
    ''' </summary>
    Private Sub tickSelection()
        If m_dts Is Nothing Then
            Exit Sub
        End If

        For Each dr As DataRowView In m_gb.Grid.SelectedItems
            DirectCast(dr.Row, dts_unpacking.TBL_REMINDERRow).IDUNPACK_BY = User.IDUser
        Next
    End Sub

    ''' <summary>
    ''' Read from the grid on every access and raised when the context menu opens.
    ''' </summary>
    Public ReadOnly Property IsOnlyOneRowSelected As Boolean
        Get
            Return m_gb.Grid.SelectedItems.Count = 1
        End Get
    End Property


    ''' <summary>
    ''' Raises no change notification; setAWB reads it when the command runs.
    ''' </summary>
    Private m_awbToSet As String = ""

    Public Property AWBToSet As String
        Get
            Return m_awbToSet
        End Get
        Set(value As String)
            m_awbToSet = value
        End Set
    End Property


    Private m_setAWBCommand As ICommand

    Public Property SetAWBCommand As ICommand
        Get
            If m_setAWBCommand Is Nothing Then
                m_setAWBCommand = New RelayCommand(AddressOf setAWB)
            End If
            Return m_setAWBCommand
        End Get
        Set(value As ICommand)
            m_setAWBCommand = value
        End Set
    End Property

    ''' <summary>
    ''' Overwrites the AWB of every selected row, including with an empty string.
    ''' </summary>
    Private Sub setAWB()
        If m_dts Is Nothing Then
            Exit Sub
        End If

        For Each dr As DataRowView In m_gb.Grid.SelectedItems
            DirectCast(dr.Row, dts_unpacking.TBL_REMINDERRow).AWB = AWBToSet
        Next
    End Sub

    Private m_modifyCommand As ICommand

    Public Property ModifyCommand As ICommand
        Get
            If m_modifyCommand Is Nothing Then
                m_modifyCommand = New RelayCommand(AddressOf modify)
            End If
            Return m_modifyCommand
        End Get
        Set(value As ICommand)
            m_modifyCommand = value
        End Set
    End Property

    ''' <summary>
    ''' Opens the edit dialog and, if it is confirmed, applies each of its choices to every selected
    ''' row. A flag that is neither true nor false skips both of its branches, so that field keeps
    ''' its value.
    ''' </summary>
    Private Sub modify()

        Dim modifyDialog As New PackageReceiptEditView

        If modifyDialog.ShowDialog = True Then
            For Each drv As DataRowView In m_gb.Grid.SelectedItems

                Dim dr = CType(drv.Row, dts_unpacking.TBL_REMINDERRow)
                If modifyDialog.IsUnpackMenu Then
                    dr.IDUNPACK_BY = User.IDUser
                ElseIf modifyDialog.IsUnpackMenu = False Then
                    dr.SetIDUNPACK_BYNull()
                End If

                If modifyDialog.IsPartially Then
                    dr.PARTIALLYRECEIVED = True
                ElseIf modifyDialog.IsPartially = False Then
                    dr.PARTIALLYRECEIVED = False
                End If

                If modifyDialog.IsPhysically Then
                    dr.PHYSICALLYRECEIVED = True
                    ' The physical receipt date comes from the dialog rather than from the
                    ' automatic timestamp.
                    dr.DATEPHYSICALLY = modifyDialog.DatePhysically

                ElseIf modifyDialog.IsPhysically = False Then
                    dr.PHYSICALLYRECEIVED = False

                End If

                If modifyDialog.IsAWB Then

                    dr.AWB = modifyDialog.AWB

                End If

                If modifyDialog.IsComment Then
                    dr.STORE_COMMENT = modifyDialog.Comment
                End If

                ' A quantity is written only when the dialog supplies one.
                If modifyDialog.Qty IsNot Nothing Then
                    dr.QTY_PARTIALLY = modifyDialog.Qty
                End If

            Next

        End If

    End Sub


End Class
