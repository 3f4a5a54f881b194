' Edit dialog for one discrepancy row, plus the bindable wrapper it uses as DataContext. The
' wrapper writes straight into the row, so the row's RowState shows whether anything was edited.
' Button1 discards edits, while Button2 and the Closing handler ask whether to save. Saving copies
' the row into a fresh dataset for RSReceipt, and AcceptChanges then returns the table to
' Unchanged. updateDate enforces one rule before each accept: no approving user id means no
' closure date.
Imports System.Data
Imports System.ComponentModel
Imports System.Windows
Imports TalvoVia
Imports TalvoVia.dts_discrepancyManager
Imports PeldeRex

'-- dialog win to edit TBL_GET_DISCREPANCY
Partial Public Class Win_discrepancyManagerEdit
    ''' <summary>
    ''' The row is the caller's instance, so RejectChanges and AcceptChanges on m_r.Table act on
    ''' every row of that table.
    ''' </summary>
    Private m_r As TBL_GET_DISCREPANCYRow
    Private m_obj As CDisEdit
    Private m_tt As ITextTranslator
    Private m_rsReceipt As RSReceipt

    Public Sub New(ByVal r As TBL_GET_DISCREPANCYRow, ByVal tt As ITextTranslator, ByVal rs As RSReceipt)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        m_r = r
        m_tt = tt

        m_rsReceipt = rs
        m_obj = New CDisEdit(r, User, m_rsReceipt)
        Me.DataContext = m_obj

    End Sub
    Public ReadOnly Property Row() As TBL_GET_DISCREPANCYRow
        Get
            Return m_r
        End Get
    End Property

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs)
        ' RejectChanges restores the last accepted values. updateDate then reapplies the date
        ' rule, and AcceptChanges commits it, so Closing finds the row Unchanged and does not
        ' prompt.
        m_r.Table.RejectChanges()
        updateDate()
        m_r.Table.AcceptChanges()
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs)
        updateDate()
        If m_r.RowState = DataRowState.Modified Then
            Dim rep As MessageBoxResult = MessageBox.Show(m_tt.getLocalStr("Question_Save"), Me.Title, MessageBoxButton.YesNo, MessageBoxImage.Question, MessageBoxResult.OK)
            If rep = MessageBoxResult.Yes Then
                saveData()
                ' After a Yes, the table is accepted, so the Close below reaches Closing with
                ' nothing pending.
                m_r.Table.AcceptChanges()
            Else
                m_r.Table.RejectChanges()
                updateDate()
            End If
        End If
        Me.Close()
    End Sub
    Private Sub saveData()
        Dim ds As New dts_discrepancyManager()
        ' ImportRow copies the row with its values and RowState, so only this row is sent to
        ' saveDiscrepancyEdit.
        ds.TBL_GET_DISCREPANCY.ImportRow(m_r)
        m_rsReceipt.saveDiscrepancyEdit(ds)
    End Sub


    ''' <summary>
    ''' Example: with IDUSERQUAL null, the closure date that CDisEdit defaulted to now is nulled,
    ''' which marks the row Modified.
    ''' </summary>
    Private Sub updateDate()
        If m_r.IsIDUSERQUALNull Then
            m_r.SetDATECLOTUREQUALNull()
        End If
    End Sub

    ''' <summary>
    ''' Runs for the window's own close and for the Close calls in both buttons.
    ''' </summary>
    Private Sub Win_discrepancyManagerEdit_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        If m_r.RowState = DataRowState.Modified Then
            ' The date rule is applied before saving, so a row whose approval was removed is saved
            ' without a closure date.
            updateDate()
            Dim rep As MessageBoxResult = MessageBox.Show(m_tt.getLocalStr("Question_Save"), Me.Title, MessageBoxButton.YesNoCancel, MessageBoxImage.Question, MessageBoxResult.OK)
            If rep = MessageBoxResult.Yes Then
                saveData()
                m_r.Table.AcceptChanges()
            ElseIf rep = MessageBoxResult.Cancel Then
                ' Cancel keeps the window open with the edits still pending.
                e.Cancel = True
            Else
                m_r.Table.RejectChanges()
                updateDate()
            End If
        Else
            ' An untouched row still gets the date rule, which is accepted locally without being
            ' saved.
            updateDate()
            m_r.Table.AcceptChanges()
        End If
    End Sub
End Class

''' <summary>
''' Each setter writes into the row and raises PropertyChanged, so bound controls refresh and the
''' row's RowState tracks edits.
''' </summary>
Public Class CDisEdit

    Implements INotifyPropertyChanged

    Private m_r As TBL_GET_DISCREPANCYRow
    Private m_user As CUser
    Private m_rsReceipt As RSReceipt

    Public Sub New(ByVal r As TBL_GET_DISCREPANCYRow, ByVal usr As CUser, ByVal rsr As RSReceipt)
        m_r = r
        ' A missing closure date defaults to now; AcceptChanges keeps this default from marking the row
        ' Modified, so an untouched row closes without a save prompt.
        If m_r.IsDATECLOTUREQUALNull Then
            m_r.DATECLOTUREQUAL = DateTime.Now
        End If
        m_r.AcceptChanges()
        m_user = usr
        ' Approval starts from whether the row already names an approving user.
        m_isApproved = Not m_r.IsUSERQUALNull
        m_rsReceipt = rsr
    End Sub

    Private Sub pr(ByVal nom As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(nom))
    End Sub
    Public Event PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Public Property USERQUAL() As String
        Get
            Return m_r.USERQUAL
        End Get
        Set(ByVal value As String)
            ' An empty or Nothing name nulls both name and id and sets OUVERTEQUAL True. Any other
            ' name records the current User's id and sets OUVERTEQUAL False.
            If value = "" Then
                m_r.SetUSERQUALNull()
                m_r.SetIDUSERQUALNull()
                m_r.OUVERTEQUAL = True

            Else
                m_r.IDUSERQUAL = User.IDUser
                m_r.USERQUAL = value
                m_r.OUVERTEQUAL = False
            End If
            pr("IDUSERQUAL")
            pr("USERQUAL")
            pr("OUVERTEQUAL")
        End Set
    End Property
    Public Property DATECLOTUREQUAL() As Date
        Get
            Return m_r.DATECLOTUREQUAL
        End Get
        Set(ByVal value As Date)
            m_r.DATECLOTUREQUAL = value
            pr("DATECLOTUREQUAL")
        End Set
    End Property
    Public Property COMMENTQUAL() As String
        Get
            Return m_r.COMMENTQUAL
        End Get
        Set(ByVal value As String)
            m_r.COMMENTQUAL = value
            ' The value is written first and then replaced by null when empty, so a blank comment
            ' is stored as null.
            If value = "" Then
                m_r.SetCOMMENTQUALNull()
            End If
            pr("COMMENTQUAL")
        End Set
    End Property
    Private m_isApproved As Boolean
    Public Property IsApproved() As Boolean
        Get
            Return m_isApproved
        End Get
        Set(ByVal value As Boolean)
            m_isApproved = value
            pr("IsApproved")
            ' Ticking stores the current user's first and last names separated by a space.
            ' Unticking clears approval through the USERQUAL setter.
            If m_isApproved Then
                Me.USERQUAL = User.Prenom & " " & User.Nom

            Else
                Me.USERQUAL = ""
            End If
        End Set
    End Property

End Class
