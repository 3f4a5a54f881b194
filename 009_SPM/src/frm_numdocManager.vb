' Edits document-number formats for each document sub-type and site. The grid shows the formats
' that match the two combo selections. Two filtered views of one counter dataset show the selected
' format's rang 0 site-specific part and its rang 1 counter. Edits stay in the bound datasets
' until the selection changes; askIfKeepModif then either merges them into the pending DTS_ fields
' or rolls them back. On save or close, askIfSaveModif merges the last edits and passes the
' pending sets to rs_DocType.saveNumdocFormat. m_loaded gates most handlers, so they do nothing
' while loading and while changes are being accepted.
Imports TalvoVia
Imports PeldeRex
Imports SPM_Core
Public Class frm_numdocManager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Grid binder over the format dataset, created in loadInfosNumdoc; handlers that use it must
    ''' not run before that.
    ''' </summary>
    Private m_gbFormat As CGridBinder
    ''' <summary>
    ''' True once all data sources are bound; handlers check it to ignore events raised during
    ''' loading, inside acceptChange and after closing.
    ''' </summary>
    Private m_loaded As Boolean = False

    ''' <summary>
    ''' Pending changes kept across selections: acceptChange merges into these, and save sends them
    ''' and then replaces them with empty sets.
    ''' </summary>
    Private DTS_SousTypeDoc As New DTS_SousTypeDoc
    Private DTS_format As New DTS_format
    ''' <summary>
    ''' Pending copies for the rang 0 and rang 1 counter views, which are both bound to one dataset
    ''' instance.
    ''' </summary>
    Private DTS_formattypecompteur1 As New DTS_formatTypeCompteur
    Private DTS_formattypecompteur2 As New DTS_formatTypeCompteur
    ''' <summary>
    ''' Reentrancy guard for askIfKeepModif, since the message box or accepting and rejecting can
    ''' raise the combo selection events again.
    ''' </summary>
    Private isalreadyasking As Boolean = False
    ''' <summary>
    ''' IDFORMAT given to the rows made by btn_add_Click, linking a new format to its two counter
    ''' rows.
    ''' </summary>
    Private m_idformat As Integer = -1
    ''' <summary>
    ''' Set by the quit and save buttons so FormClosing skips its check and the save prompt.
    ''' </summary>
    Private m_forceClose As Boolean = False
    ''' <summary>
    ''' Set only by the save button; askIfSaveModif then saves without asking, and askIfKeepModif
    ''' accepts without asking.
    ''' </summary>
    Private m_silentMode As Boolean = False

    ''' <summary>
    ''' initialise les droits
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub initDroits()
        ' Text fields and the manual checkbox need the modify or create right; save and grid need
        ' any of modify, create or delete. Bind_formatTypeCompteur_2_PositionChanged reapplies the
        ' field rule.
        Dim oRights As New Module_UserRights.CUserRights(Module_UserRights.eCategories.Category_Parameters, Module_UserRights.eRights.Right_DocType)

        tbx_currentValue.Enabled = oRights.R_Modify OrElse oRights.R_Create
        tbx_digits.Enabled = oRights.R_Modify OrElse oRights.R_Create
        tbx_outletSpecific.Enabled = oRights.R_Modify OrElse oRights.R_Create
        tbx_racine.Enabled = oRights.R_Modify OrElse oRights.R_Create
        chk_manual.Enabled = oRights.R_Modify OrElse oRights.R_Create

        btn_add.Enabled = oRights.R_Create
        btn_remove.Enabled = oRights.R_Delete
        btn_save.Enabled = oRights.R_Modify OrElse oRights.R_Create OrElse oRights.R_Delete
        grid_format.Enabled = oRights.R_Modify OrElse oRights.R_Create OrElse oRights.R_Delete
    End Sub

    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez les initialisations dans la liste d'arguments de Sub New().


    End Sub

    Private Sub frm_numdocManager_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing other than through the quit or save buttons offers to save pending changes.
        If Not m_forceClose Then
            'si on n'est pas forcé
            If Not verifIfAtLeastOneFormatDefault() Then
                e.Cancel = True
                Exit Sub
            End If

            askIfSaveModif()
        End If

        ' Runs for every close that is not cancelled, forced ones included; clearing m_loaded
        ' stops later handlers from touching the data.
        m_gbFormat.updateDescriptor()
        m_loaded = False
    End Sub

    Private Sub askIfSaveModif()
        ' Nothing is merged if loading never finished or the form already closed.
        If Me.m_loaded Then
            ' encore chargé
            Me.Validate()
            Bind_Document.EndEdit()
            m_gbFormat.Bind.EndEdit()
            Bind_formatTypeCompteur_1.EndEdit()
            Bind_formatTypeCompteur_2.EndEdit()
            ' m_loaded is dropped while acceptChange runs, so position changes it causes do not
            ' trigger updateFilters, the grid handlers or the checkbox handler.
            m_loaded = False
            acceptChange()
            m_loaded = True


            ' Changes count as present when any pending set holds rows. Pending sub-type rows also
            ' set MDI.RefreshDocInfos.
            Dim hasmodif As Boolean = False
            If DTS_SousTypeDoc.TBL_SOUSTYPEDOC.Rows.Count > 0 Then
                MDI.RefreshDocInfos = True
                hasmodif = True
            End If
            If DTS_format.TBL_FORMAT.Rows.Count > 0 Then hasmodif = True
            If Not hasmodif Then
                If DTS_formattypecompteur1.TBL_FORMATTYPECOMPTEUR.Rows.Count > 0 Then hasmodif = True
            End If
            If Not hasmodif Then
                If DTS_formattypecompteur2.TBL_FORMATTYPECOMPTEUR.Rows.Count > 0 Then hasmodif = True
            End If


            ' In silent mode save runs even without rows, so the pending sets are still sent and
            ' reset.
            If m_silentMode Then
                save()
            Else
                If hasmodif Then
                    If MessageBox.Show(GetLocalStr("numdoc_saveChange"), Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                        save()
                    End If
                End If
            End If

        End If

    End Sub

    Private Sub save()
        ' Added or modified rang 0 rows copy VALEUR into VALEURINIT before sending; only the first
        ' counter pending set is scanned.
        For Each row As DTS_formatTypeCompteur.TBL_FORMATTYPECOMPTEURRow In DTS_formattypecompteur1.TBL_FORMATTYPECOMPTEUR.Rows
            If row.RowState = DataRowState.Added OrElse row.RowState = DataRowState.Modified Then
                If row.RANG = 0 Then row.VALEURINIT = row.VALEUR
            End If
        Next
        ' After the call, all four pending datasets are replaced by empty ones, so a later save
        ' does not resend the same rows.
        rs_DocType.saveNumdocFormat(DTS_SousTypeDoc, DTS_format, DTS_formattypecompteur1, DTS_formattypecompteur2, User.IDUser)
        DTS_SousTypeDoc = New DTS_SousTypeDoc
        DTS_format = New DTS_format
        DTS_formattypecompteur1 = New DTS_formatTypeCompteur
        DTS_formattypecompteur2 = New DTS_formatTypeCompteur

    End Sub

    Private Sub frm_numdocManager_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Order matters: the combos are filled while m_loaded is false and m_gbFormat is Nothing,
        ' so their selection events return early. loadInfosNumdoc then sets m_loaded and applies
        ' the first filter.
        initDroits()
        loadSite()
        loadSousTypeDoc()
        loadInfosNumdoc()
    End Sub

    Private Sub loadSite()
        DebutAttente()
        ' The first table feeds the outlet combo, showing "site" and giving "idsite" as the value
        ' used in the format filter.
        Dim ds As DataSet = webSite.getListeCombo(True)
        cbx_outlet.DisplayMember = "site"
        cbx_outlet.ValueMember = "idsite"
        cbx_outlet.DataSource = ds.Tables(0)
        FinAttente(False)
    End Sub


#Region "load"
    Private Sub loadSousTypeDoc()
        DebutAttente()
        Dim dtsSousTypeDoc As DTS_SousTypeDoc = rs_DocType.getSousTypeDoc
        ' Labels are translated in place, then AcceptChanges runs so hasChange does not treat the
        ' translation as a user edit.
        CDatasetTranslator.getInstance.translate(dtsSousTypeDoc.TBL_SOUSTYPEDOC, dtsSousTypeDoc.TBL_SOUSTYPEDOC.libelleColumn.ColumnName)
        dtsSousTypeDoc.AcceptChanges()
        Bind_Document.DataSource = dtsSousTypeDoc

        FinAttente(False)
    End Sub

    Private Sub loadInfosNumdoc()
        DebutAttente()
        m_gbFormat = New CGridBinderSPM(eFieldId.NUMDOC_FORMAT, grid_format)
        ' The full format set is bound here; updateFilters narrows it to the selected document and
        ' site.
        m_gbFormat.setDataSource(rs_DocType.getFormat)

        Dim dtsFormatTypeCompteur As DTS_formatTypeCompteur = rs_DocType.getFormatTypeCompteur
        ' Both binding sources share one dataset; updateFilters splits it by rang, 0 for the site
        ' part and 1 for the counter.
        Bind_formatTypeCompteur_1.DataSource = dtsFormatTypeCompteur
        Bind_formatTypeCompteur_2.DataSource = dtsFormatTypeCompteur

        ' Must be true before updateFilters, which otherwise returns at once.
        m_loaded = True
        updateFilters()
        FinAttente(False)

    End Sub

#End Region

#Region "update filters"

    Private Sub updateFilters()
        If m_loaded = False Then Return
        ' Example: document 4 and site 2 give the filter "idsoustypedoc = 4 and idsite = 2".
        Dim id_document As Integer = Me.cbx_document.SelectedValue
        Dim id_site As Integer = Me.cbx_outlet.SelectedValue
        m_gbFormat.Bind.Filter = "idsoustypedoc = " & id_document & " and idsite = " & id_site
        If m_gbFormat.Bind.Current Is Nothing Then
            ' With no format for this pair, both counter views get a filter that leaves them empty
            ' as long as no row has that id.
            Bind_formatTypeCompteur_1.Filter = "idFormat = -1000"
            Bind_formatTypeCompteur_2.Filter = "idFormat = -1000"
        Else
            Dim rowFormat As DTS_format.TBL_FORMATRow = CType(CType(m_gbFormat.Bind.Current, DataRowView).Row, DTS_format.TBL_FORMATRow)
            ' Example: IDFORMAT 12 gives "idformat = 12 and rang = 0" for view 1 and "idformat =
            ' 12 and rang = 1" for view 2.
            Dim filter As String = "idformat = " & rowFormat.IDFORMAT & " and rang = "
            Bind_formatTypeCompteur_1.Filter = filter & "0"
            Bind_formatTypeCompteur_2.Filter = filter & "1"
            ' The checkbox follows the rang 1 row's counter type: type 2 clears it, type 3 checks
            ' it, other types leave it. chk_manual_CheckedChanged writes back only on a
            ' difference, so this sync does not mark rows modified.
            If Bind_formatTypeCompteur_2.Current IsNot Nothing Then
                Dim incrementType As Integer = CType(CType(Bind_formatTypeCompteur_2.Current, DataRowView).Row, DTS_formatTypeCompteur.TBL_FORMATTYPECOMPTEURRow).IDTYPECOMPTEUR
                If incrementType = 2 Then
                    If chk_manual.Checked Then chk_manual.Checked = False
                ElseIf incrementType = 3 Then
                    If Not chk_manual.Checked Then chk_manual.Checked = True
                End If
            End If
            ' The preview is refreshed only when a format is selected.
            updateExample()
        End If
    End Sub

    Private Sub cbx_document_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbx_document.Click
        verifIfAtLeastOneFormatDefault()
    End Sub

    Private Sub cbx_outlet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbx_outlet.Click
        verifIfAtLeastOneFormatDefault()
    End Sub

    Private Function verifIfAtLeastOneFormatDefault() As Boolean
        Return True
    End Function

    Private Sub cbx_document_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbx_document.SelectedIndexChanged
        ' Must run before updateFilters so edits on the old selection are kept or rejected before
        ' the views switch. This handler and SelectedValueChanged both do this; the second call
        ' finds no changes left.
        askIfKeepModif()
        updateFilters()
    End Sub

    Private Sub cbx_document_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbx_document.SelectedValueChanged
        askIfKeepModif()
        updateFilters()
    End Sub

    Private Sub grid_format_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grid_format.CellContentClick

        If Not m_loaded Then Exit Sub
        ' Clicks on a row that is already default stop here. Otherwise, ticking DEFAUT clears it
        ' on every other format in the filtered view, so a document and site pair keeps one
        ' default.
        If CType(CType(m_gbFormat.Bind.Current, DataRowView).Row, DTS_format.TBL_FORMATRow).DEFAUT Then
            Exit Sub
        End If

        If grid_format.Columns(e.ColumnIndex).Name = CType(m_gbFormat.Bind.DataSource, DTS_format).TBL_FORMAT.DEFAUTColumn.ColumnName Then
            Dim cell As DataGridViewCheckBoxCell = grid_format.Rows(e.RowIndex).Cells(e.ColumnIndex)
            If Not CType(cell.Value, Boolean) Then Exit Sub
            For Each drv As DataRowView In CType(m_gbFormat.Bind.List, DataView)
                If drv Is m_gbFormat.Bind.Current Then Continue For
                CType(drv.Row, DTS_format.TBL_FORMATRow).DEFAUT = False
            Next

        End If

    End Sub

    Private Sub grid_format_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grid_format.CellValueChanged
        If Not m_loaded Then Exit Sub
        ' Same exclusive default as the click handler, without the early exit for a row already
        ' default.
        If grid_format.Columns(e.ColumnIndex).Name = CType(m_gbFormat.Bind.DataSource, DTS_format).TBL_FORMAT.DEFAUTColumn.ColumnName Then
            Dim cell As DataGridViewCheckBoxCell = grid_format.Rows(e.RowIndex).Cells(e.ColumnIndex)
            If Not CType(cell.Value, Boolean) Then Exit Sub
            For Each drv As DataRowView In CType(m_gbFormat.Bind.List, DataView)
                If drv Is m_gbFormat.Bind.Current Then Continue For
                CType(drv.Row, DTS_format.TBL_FORMATRow).DEFAUT = False
            Next

        End If
    End Sub

    Private Sub grid_format_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grid_format.CurrentCellDirtyStateChanged
        If TypeOf grid_format.CurrentCell Is DataGridViewCheckBoxCell Then
            ' Commits checkbox edits at once, so CellValueChanged fires on the click rather than
            ' when the cell loses focus.
            grid_format.CommitEdit(DataGridViewDataErrorContexts.Commit)

        End If
    End Sub

    Private Sub grid_format_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grid_format.SelectionChanged
        ' Selecting another format re-filters the counter views to that format's rows.
        updateFilters()
    End Sub

    Private Sub cbx_outlet_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbx_outlet.SelectedValueChanged
        askIfKeepModif()
        updateFilters()
    End Sub


    Private Function isError() As Boolean
        ' The concatenation is empty only when neither the digits box nor the preview box holds an
        ' error.
        If err.GetError(tbx_digits) & err.GetError(tbx_preview) = "" Then Return False Else Return True
    End Function

#End Region

    Private Sub askIfKeepModif()
        If m_loaded Then
            ' encore chargé
            If isalreadyasking Then Exit Sub
            ' Set before any prompt; nested calls raised by the message box or by accept and
            ' reject return at once.
            isalreadyasking = True

            ' In normal mode the user chooses: yes merges edits into the pending sets, no rolls
            ' back all four bound datasets.
            If hasChange() And Not m_silentMode Then
                If MessageBox.Show(GetLocalStr("numdoc_keepChange"), Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    acceptChange()
                Else
                    rejectChange()
                End If
            End If
            ' In silent mode changes are accepted without asking; in normal mode hasChange is
            ' already false here.
            If hasChange() And m_silentMode Then acceptChange()


            isalreadyasking = False
        End If

    End Sub


#Region "acceptation/refus changement"

    Private Sub acceptChange()
        ' This index is written back to Bind_Document.Position at the end, keeping the document
        ' selection across the merge.
        Dim tempindex As Integer = cbx_document.SelectedIndex
        ' GetChanges returns Nothing when there are no changes, hence the checks. Merging lets
        ' edits from several document and site pairs build up until saved.
        If CType(Bind_Document.DataSource, DataSet).GetChanges() IsNot Nothing Then
            DTS_SousTypeDoc.Merge(CType(Bind_Document.DataSource, DataSet).GetChanges)
        End If
        If CType(m_gbFormat.Bind.DataSource, DataSet).GetChanges() IsNot Nothing Then
            DTS_format.Merge(CType(m_gbFormat.Bind.DataSource, DataSet).GetChanges)
        End If
        If CType(Bind_formatTypeCompteur_1.DataSource, DataSet).GetChanges() IsNot Nothing Then
            DTS_formattypecompteur1.Merge(CType(Bind_formatTypeCompteur_1.DataSource, DataSet).GetChanges)
        End If
        If CType(Bind_formatTypeCompteur_2.DataSource, DataSet).GetChanges() IsNot Nothing Then
            DTS_formattypecompteur2.Merge(CType(Bind_formatTypeCompteur_2.DataSource, DataSet).GetChanges)
        End If

        ' Clearing the change state makes hasChange false and keeps the same edit from being
        ' merged twice.
        CType(Bind_Document.DataSource, DataSet).AcceptChanges()
        CType(m_gbFormat.Bind.DataSource, DataSet).AcceptChanges()
        CType(Bind_formatTypeCompteur_1.DataSource, DataSet).AcceptChanges()
        CType(Bind_formatTypeCompteur_2.DataSource, DataSet).AcceptChanges()
        Bind_Document.Position = tempindex
    End Sub

    Private Sub rejectChange()
        ' Rows return to their last accepted state, and rows added since then by btn_add_Click are
        ' removed.
        CType(Bind_Document.DataSource, DataSet).RejectChanges()
        CType(m_gbFormat.Bind.DataSource, DataSet).RejectChanges()
        CType(Bind_formatTypeCompteur_1.DataSource, DataSet).RejectChanges()
        CType(Bind_formatTypeCompteur_2.DataSource, DataSet).RejectChanges()
    End Sub

    ''' <summary>
    ''' indique s'il y a des modifications ou non
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function hasChange() As Boolean
        ' Validate and EndEdit commit edits still in controls so HasChanges sees them.
        Me.Validate()
        Bind_Document.EndEdit()
        m_gbFormat.Bind.EndEdit()
        Bind_formatTypeCompteur_1.EndEdit()
        Bind_formatTypeCompteur_2.EndEdit()

        Dim myretour As Boolean
        Dim temp As Boolean = False

        ' The datasets are checked in turn until one reports changes; myretour stays False when
        ' none does.
        temp = CType(Bind_Document.DataSource, DataSet).HasChanges
        If temp Then
            myretour = temp
        Else
            temp = CType(m_gbFormat.Bind.DataSource, DataSet).HasChanges
            If temp Then
                myretour = temp
            Else
                temp = CType(Bind_formatTypeCompteur_1.DataSource, DataSet).HasChanges
                If temp Then
                    myretour = temp
                Else
                    temp = CType(Bind_formatTypeCompteur_2.DataSource, DataSet).HasChanges
                    If temp Then myretour = temp
                End If
            End If
        End If

        Return myretour
    End Function

#End Region


    Private Sub updateExample()
        ' Clears old errors so only the current problems show.
        err.Clear()
        Dim rootStr As String = ""
        ' The root is used only with a current document row, and the site part only with a rang 0
        ' row.
        If Bind_Document.Current IsNot Nothing Then rootStr = tbx_racine.Text
        Dim outletSpecifyStr As String = ""
        If Bind_formatTypeCompteur_1.Current IsNot Nothing Then outletSpecifyStr = tbx_outletSpecific.Text
        Dim increasingStr As String = ""
        If Bind_formatTypeCompteur_2.Current IsNot Nothing Then
            Dim str As String = tbx_digits.Text
            Dim numdigits As Integer = 0
            ' Zero padding is built to the digit count, then the current value replaces its
            ' rightmost characters. Example: digits "6" and value "42" give "000000", then "0000",
            ' then "000042"; with root "FA" and site part "P1" the preview is "FAP1000042".
            If Integer.TryParse(str, numdigits) Then
                For i As Integer = 0 To CInt(tbx_digits.Text) - 1
                    increasingStr &= "0"
                Next i
            Else
                ' A non-numeric digit count adds no zeros, so any non-empty current value is
                ' longer than the padding and also flags the preview.
                err.SetError(tbx_digits, GetLocalStr("Error_Warranty_Month"))
            End If

            If tbx_currentValue.Text.Length <= increasingStr.Length Then
                increasingStr = increasingStr.Substring(0, increasingStr.Length - tbx_currentValue.Text.Length)
                increasingStr &= tbx_currentValue.Text
            Else
                ' Example: "1234567" with 6 digits flags the preview, and the counter part stays
                ' all zeros.
                err.SetError(tbx_preview, GetLocalStr("numdoc_currentValueToHigh"))
            End If
        End If
        tbx_preview.Text = rootStr & outletSpecifyStr & increasingStr

    End Sub

#Region "gestion des changements d'état des textBox"


    Private Sub tbx_racine_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbx_racine.TextChanged
        updateExample()
    End Sub

    Private Sub tbx_currentValue_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbx_currentValue.TextChanged
        If tbx_currentValue.Text = "" Then
            ' The assignment raises TextChanged again; that nested call updates the preview before
            ' this one does.
            tbx_currentValue.Text = "0"
            tbx_currentValue.SelectAll()
        End If

        updateExample()
    End Sub

    Private Sub tbx_digits_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbx_digits.TextChanged
        If tbx_digits.Text = "" Then
            ' Same refill pattern, with 6 digits, the count btn_add_Click gives new counters.
            tbx_digits.Text = "6"
            tbx_digits.SelectAll()
        End If

        updateExample()
    End Sub

    Private Sub tbx_outletSpecific_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbx_outletSpecific.TextChanged
        updateExample()
    End Sub

#End Region

    Private Sub chk_manual_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_manual.CheckedChanged
        ' Checked maps to counter type 3 and unchecked to type 2, the reverse of the mapping in
        ' updateFilters; assigning only on a difference leaves unchanged rows unmodified.
        If Not m_loaded Then Exit Sub
        If Not Bind_formatTypeCompteur_2.Current Is Nothing Then
            Dim row As DTS_formatTypeCompteur.TBL_FORMATTYPECOMPTEURRow = CType(CType(Bind_formatTypeCompteur_2.Current, DataRowView).Row, DTS_formatTypeCompteur.TBL_FORMATTYPECOMPTEURRow)


            If chk_manual.Checked Then
                If row.IDTYPECOMPTEUR <> 3 Then row.IDTYPECOMPTEUR = 3
            Else
                If row.IDTYPECOMPTEUR <> 2 Then row.IDTYPECOMPTEUR = 2
            End If
        End If
    End Sub

#Region "gestion des ajoutes suppression"

    Private Sub btn_remove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_remove.Click
        If Not m_gbFormat.Bind.Current Is Nothing Then
            ' Removal needs another format left in the filtered view, so a document and site pair
            ' keeps at least one. The current rang 0 and rang 1 counter rows are deleted with the
            ' format.
            If m_gbFormat.Bind.List.Count > 1 Then
                If Not Bind_formatTypeCompteur_1.Current Is Nothing Then
                    CType(Bind_formatTypeCompteur_1.Current, DataRowView).Delete()
                End If
                If Not Bind_formatTypeCompteur_2.Current Is Nothing Then
                    CType(Bind_formatTypeCompteur_2.Current, DataRowView).Delete()
                End If
                CType(m_gbFormat.Bind.Current, DataRowView).Delete()
            End If

        End If

    End Sub

    Private Sub btn_add_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_add.Click
        ' The new format becomes default after every format in the view loses DEFAUT; IDTYPEDOC is
        ' fixed at 1.
        Dim rowFormat As DTS_format.TBL_FORMATRow = CType(CType(m_gbFormat.Bind.DataSource, DTS_format).TBL_FORMAT.NewRow, DTS_format.TBL_FORMATRow)
        ' idformat = -1 donc on l'incrémente automatiquement avant de le rentrer dans la base
        rowFormat.DEFAUT = True
        For Each drv As DataRowView In CType(m_gbFormat.Bind.List, DataView)
            CType(drv.Row, DTS_format.TBL_FORMATRow).DEFAUT = False
        Next
        rowFormat.IDSITE = CInt(cbx_outlet.SelectedValue)
        rowFormat.IDSOUSTYPEDOC = CInt(cbx_document.SelectedValue)
        rowFormat.IDTYPEDOC = 1
        rowFormat.LIBELLE = ""
        rowFormat.IDFORMAT = m_idformat 'valeur non valide

        ' Each new format gets two counter rows: rang 0, type 1, with an empty value; and rang 1,
        ' type 2 (manual unchecked), value "1", increment 1, 6 digits.
        Dim rowTypeCompteur1 As DTS_formatTypeCompteur.TBL_FORMATTYPECOMPTEURRow = CType(CType(Bind_formatTypeCompteur_1.DataSource, DTS_formatTypeCompteur).TBL_FORMATTYPECOMPTEUR.NewRow, DTS_formatTypeCompteur.TBL_FORMATTYPECOMPTEURRow)
        rowTypeCompteur1.IDTYPECOMPTEUR = 1
        rowTypeCompteur1.RANG = 0
        rowTypeCompteur1.VALEUR = ""
        rowTypeCompteur1.VALEURINIT = "1"
        rowTypeCompteur1.IDFORMAT = m_idformat 'valeur non valide
        ' Created from the first view's table, which is the same dataset the second view is bound
        ' to.
        Dim rowTypeCompteur2 As DTS_formatTypeCompteur.TBL_FORMATTYPECOMPTEURRow = CType(CType(Bind_formatTypeCompteur_1.DataSource, DTS_formatTypeCompteur).TBL_FORMATTYPECOMPTEUR.NewRow, DTS_formatTypeCompteur.TBL_FORMATTYPECOMPTEURRow)
        rowTypeCompteur2.IDTYPECOMPTEUR = 2
        rowTypeCompteur2.RANG = 1
        rowTypeCompteur2.VALEUR = "1"
        rowTypeCompteur2.VALEURINIT = "0"
        rowTypeCompteur2.IDFORMAT = m_idformat 'valeur non valide
        rowTypeCompteur2.INCREMENT = 1
        rowTypeCompteur2.NBDIGIT = 6

        ' Rows are added only after all fields are set; updateFilters then refreshes the views.
        CType(m_gbFormat.Bind.DataSource, DTS_format).TBL_FORMAT.AddTBL_FORMATRow(rowFormat)
        CType(Bind_formatTypeCompteur_1.DataSource, DTS_formatTypeCompteur).TBL_FORMATTYPECOMPTEUR.AddTBL_FORMATTYPECOMPTEURRow(rowTypeCompteur1)
        CType(Bind_formatTypeCompteur_2.DataSource, DTS_formatTypeCompteur).TBL_FORMATTYPECOMPTEUR.AddTBL_FORMATTYPECOMPTEURRow(rowTypeCompteur2)
        updateFilters()
    End Sub

#End Region

    Private Sub btn_quit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_quit.Click
        ' A forced close skips the save prompt, so unsaved and pending changes are not sent.
        m_forceClose = True
        Me.Close()
    End Sub

    Private Sub btn_save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_save.Click
        ' Silent mode makes askIfSaveModif save without a prompt; m_forceClose then keeps
        ' FormClosing from asking again.
        m_silentMode = True
        askIfSaveModif()
        m_forceClose = True
        Me.Close()
    End Sub

    Private Sub Bind_formatTypeCompteur_2_PositionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bind_formatTypeCompteur_2.PositionChanged
        ' A negative position means no rang 1 counter row is shown, so the editors are disabled;
        ' otherwise rights are rechecked as in initDroits.
        If Bind_formatTypeCompteur_2.Position < 0 Then
            tbx_currentValue.Enabled = False
            tbx_digits.Enabled = False
            tbx_outletSpecific.Enabled = False
            tbx_racine.Enabled = False
            chk_manual.Enabled = False
        Else
            Dim oRights As New Module_UserRights.CUserRights(Module_UserRights.eCategories.Category_Parameters, Module_UserRights.eRights.Right_DocType)
            Dim canEdit As Boolean = oRights.R_Modify OrElse oRights.R_Create
            tbx_currentValue.Enabled = canEdit
            tbx_digits.Enabled = canEdit
            tbx_outletSpecific.Enabled = canEdit
            tbx_racine.Enabled = canEdit
            chk_manual.Enabled = canEdit
        End If
    End Sub
End Class
