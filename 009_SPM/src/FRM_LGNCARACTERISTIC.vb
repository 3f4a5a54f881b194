''' <summary>
''' Edits the characteristic rows of invoice lines in a modal grid. The constructor loads every
''' characteristic of the invoice into m_dts and binds it. ShowFRM then binds a copy filtered to one
''' line's ID, and only an OK result replaces m_dts with that copy, so Cancel drops the dialog's
''' edits. getChange hands the pending rows of m_dts to the caller, and AcceptChanges passes the ID
''' list to CIDAffecter.ReAffect before clearing the pending state.
''' </summary>
Public Class FRM_LGNCARACTERISTIC

#Region "declaration"
    Private m_idfacture As Integer
    Private m_dts As TalvoVia.DTS_LGNFACTURE_CARACT
    Private m_gb As PeldeRex.CGridBinder
    'contiendra l'ID de la ligne de facture courante
    Private m_currentIdLgn As Integer

    Private m_Item As String
    Private m_defaultTitle As String
#End Region

    Private Sub LoadData()
        ' Loads rows for all lines of the invoice; showing only one line comes from the filter set
        ' in ShowFRM.
        m_dts = webCustomerInvoice.getCaractLignesFacture(m_idfacture)
        m_gb.setDataSource(m_dts)
    End Sub


    Private Sub init()

        m_gb = New CGridBinderSPM(SPM_Core.Module1.me_FACTURE_CARACT, Grid)

    End Sub

    Public Sub New(ByVal idfacture As Integer, ByVal Item As String)

        MyBase.New()

        m_idfacture = idfacture
        m_Item = Item

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Read after InitializeComponent, so ShowFRM always appends the item to the designer title
        ' and never to a title it built earlier.
        m_defaultTitle = Me.Text

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        init()
        LoadData()
    End Sub

    Private Sub FRM_LGNCARACTERISTIC_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Validate and EndEdit push a half-finished cell edit into the bound row before
        ' updateDescriptor runs.
        Me.Validate()
        m_gb.Bind.EndEdit()
        m_gb.updateDescriptor()
    End Sub

    ''' <summary>
    ''' For m_currentIdLgn = 42 the filter becomes IDLGNFACTURE = 42, so the field must be set
    ''' before this is called.
    ''' </summary>
    Private Sub filtreByIDLGN()
        'Filtre le binding avec l'ID de la ligne en cours de traitement.
        'CODERMODIF ID=FILTER
        m_gb.Bind.Filter = "IDLGNFACTURE = " & m_currentIdLgn
    End Sub

    Public Function ShowFRM(ByVal idLigneFacture As Integer, ByVal item As String) As System.Windows.Forms.DialogResult
        'ajout de la copy du dataset.
        Dim dtsCopy As TalvoVia.DTS_LGNFACTURE_CARACT

        dtsCopy = CType(m_dts.Copy(), TalvoVia.DTS_LGNFACTURE_CARACT)

        m_Item = item

        ' Each call binds a fresh copy of m_dts, so edits from a cancelled dialog never reach
        ' m_dts.
        m_gb.Bind.DataSource = dtsCopy


        Me.Text = m_defaultTitle & m_Item

        m_currentIdLgn = idLigneFacture

        filtreByIDLGN()

        'Lance la fenêtre
        ShowFRM = Me.ShowDialog()
        If ShowFRM = Windows.Forms.DialogResult.OK Then
            'je recopie mes modification sur le dataset principale.
            m_dts = dtsCopy
        End If

    End Function

    Public Function getChange() As TalvoVia.DTS_LGNFACTURE_CARACT
        If Not m_dts Is Nothing Then
            ' GetChanges yields Nothing when no row was added, changed or deleted.
            Return CType(m_dts.GetChanges, TalvoVia.DTS_LGNFACTURE_CARACT)
        End If
        Return Nothing
    End Function

    Public Function refreshData()
        LoadData()
    End Function

    Public Sub AcceptChanges(ByVal ids As ArrayList)

        If Not m_dts Is Nothing Then
            Dim idAffecter As New PeldeRex.CIDAffecter
            ' AcceptChanges clears every row state, so getChange returns Nothing until the next
            ' edit.
            idAffecter.ReAffect(m_dts.TBL_LGNFACTURE_CARACT, ids, SPM_Core.Module1.me_FACTURE_CARACT)
            m_dts.AcceptChanges()
        End If
    End Sub

    Private Sub BTN_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_OK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BTN_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btn_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Add.Click
        Dim row As TalvoVia.DTS_LGNFACTURE_CARACT.TBL_LGNFACTURE_CARACTRow

        ' The new row gets the current line's ID so it belongs to that line and passes the filter.
        row = CType(m_gb.Bind.AddNew, DataRowView).Row
        'Affecte l'ID de la ligne de facture à ce nouveau enregistrement
        'CODERMODIF ID=GRID_COL_IDLGN
        row.IDLGNFACTURE = m_currentIdLgn

        Grid.SelectedRows(0).Cells(0).Selected = True
        Grid.BeginEdit(True)

    End Sub

    Private Sub btn_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Del.Click
        ' The row is removed from the copy only; m_dts sees the deletion after an OK result.
        m_gb.Bind.RemoveCurrent()
    End Sub
End Class
