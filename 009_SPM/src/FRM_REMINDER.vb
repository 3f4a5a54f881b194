' Shows purchase-order reminder lines in an editable grid and saves the edits back through rs_PO.
' The lines are loaded by purchase order, by vendor, for all orders or by site, depending on which
' source radio button is checked. A second set of radio buttons narrows the bound view by reminder
' date or reception state without reloading. Switching source, refreshing or closing first offers
' to save pending dataset changes through saveYesNo or saveWithAsk, which hand off to saveData.
' m_chargement stays True until Load has finished, so binding and combo setup neither stamp the
' operator nor trigger reloads.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports SPM_Core.Module1
Imports PeldeRex
Imports TalvoVia
Imports TalvoVia.dts_reminder

Public Class FRM_REMINDER
    Implements I_MdiDocument

    ''' <summary>
    ''' Created lazily by Load or loadData, whichever runs first; its Bind source supplies the
    ''' Filter and Current row used by every handler below.
    ''' </summary>
    Private m_gb As CGridBinder
    ''' <summary>
    ''' Replaced by a fresh instance on each loadData, so edits not yet saved are lost on reload; a
    ''' non-null GetChanges on it is what triggers a save prompt.
    ''' </summary>
    Private m_dts As dts_reminder
    Private m_idPO As Integer
    Private m_idVendor As Integer
    ''' <summary>
    ''' While True, setName and the site combo handler return early; it is cleared only as the last
    ''' step of Load.
    ''' </summary>
    Private m_chargement As Boolean = True

    Private m_cd As CDatagridviewSelectionManager

#Region "Droits utilisateurs"

    ''' <summary>
    ''' Without the modify right the grid becomes read-only and the bulk-modify menu is disabled;
    ''' Load calls this last so nothing it sets up afterwards turns editing back on.
    ''' </summary>
    Private Sub initDroits()
        Dim dr As CUserRights

        dr = GetUserRights(eCategories.Category_PO, eRights.Right_Reminder)

        Grid.ReadOnly = Not dr.R_Modify
        ctx_modify.Enabled = dr.R_Modify
    End Sub

#End Region

    ''' <summary>
    ''' m_idPO is assigned before the radio button is checked because checking it raises
    ''' RB_PURCHASEORDER_CheckedChanged, which immediately loads by m_idPO (creating the binder if
    ''' Load has not run yet).
    ''' </summary>
    Public Sub initByPO(ByVal idpo As Integer, ByVal po As String)
        m_idPO = idpo
        TBX_PO.Text = po
        RB_PURCHASEORDER.Checked = True
        RB_PURCHASEORDER.Enabled = True

        ' RadioButton5 is the no-filter choice in filtreRappel, so every line of the order is
        ' shown.
        RadioButton5.Checked = True
    End Sub

    ''' <summary>
    ''' The id must be set first: checking RB_VENDOR runs its handler, which reloads by m_idVendor.
    ''' </summary>
    Public Sub initByVendor(ByVal idvendor As Integer)
        m_idVendor = idvendor
        RB_VENDOR.Checked = True
    End Sub

    Public Sub initByAll()

    End Sub

    ''' <summary>
    ''' The grid layout descriptor is stored before the prompt; the close is cancelled only when the
    ''' user answers Cancel.
    ''' </summary>
    Private Sub FRM_REMINDER_FormClosing(ByVal sender As Object, _
                                         ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                                         Handles MyBase.FormClosing

        If Not m_gb Is Nothing Then
            m_gb.updateDescriptor()
        End If

        e.Cancel = saveWithAsk()
    End Sub

    ''' <summary>
    ''' Validate and EndEdit push a cell still being edited into the dataset so GetChanges sees it;
    ''' answering No leaves the changes in m_dts, where the reload every caller runs next discards
    ''' them.
    ''' </summary>
    Private Sub saveYesNo()
        Dim resu As DialogResult

        If m_dts Is Nothing Then
            Exit Sub
        End If

        Validate()
        m_gb.Bind.EndEdit()

        If Not m_dts.GetChanges() Is Nothing Then
            DialogResult = Windows.Forms.DialogResult.No 'To avoid saving by frm_main

            resu = MessageBox.Show(ressource.GetString("Question_Save"), _
                                   GetLocalStr("Right_Reminder"), _
                                   MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Question, _
                                   MessageBoxDefaultButton.Button1)
            If resu = Windows.Forms.DialogResult.Yes Then
                saveData()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True to cancel closing: Yes saves then returns False, Cancel returns True, and No
    ''' falls through the If and ends with the function's default of False.
    ''' </summary>
    Private Function saveWithAsk() As Boolean
        Dim resu As DialogResult

        If m_dts Is Nothing Then
            Return False
        Else
            If Not m_dts.GetChanges() Is Nothing Then
                DialogResult = Windows.Forms.DialogResult.No 'To avoid saving by frm_main

                resu = MessageBox.Show(ressource.GetString("Question_SaveBeforeClosing"), _
                                       GetLocalStr("Right_Reminder"), _
                                       MessageBoxButtons.YesNoCancel, _
                                       MessageBoxIcon.Question, _
                                       MessageBoxDefaultButton.Button1)
                If resu = Windows.Forms.DialogResult.Yes Then
                    saveData()
                    Return False
                ElseIf resu = Windows.Forms.DialogResult.Cancel Then
                    Return True
                Else
                End If

            Else
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Only the changed rows are sent, with the current user's id; AcceptChanges then clears the
    ''' row states so GetChanges returns Nothing and the same edits are not offered for saving
    ''' again.
    ''' </summary>
    Private Sub saveData()
        DebutAttente()

        If Not m_dts Is Nothing Then
            If Not m_dts.GetChanges() Is Nothing Then
                rs_PO.saveReminder(CType(m_dts.GetChanges(), dts_reminder), User.IDUser)
                m_dts.AcceptChanges()
            End If
        End If

        FinAttente(False)
    End Sub

    Private Sub FRM_REMINDER_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        Process.Start("spm.chm")
    End Sub

    ''' <summary>
    ''' Setup order matters: binder, site combo and vendor box exist before loadData reads them, and
    ''' the rights check comes last.
    ''' </summary>
    Private Sub FRM_REMINDER_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If m_gb Is Nothing Then
            m_gb = New CGridBinderSPM(2111, Grid)
            m_gb.setReadonlyColor(Module1.DonneesStandard.Constantes.Grid_ReadonlyColor)

            Grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            Grid.MultiSelect = True

            ' Every committed cell change stamps the operator name through setName.
            AddHandler Grid.CellValueChanged, AddressOf setName

        End If

        m_cd = New CDatagridviewSelectionManager(Grid)

        initSite()

        ' The vendor box calls vendorChange with the chosen id; a vendor passed to initByVendor is
        ' shown in it.
        TextBoxTiers1.initControl(AddressOf vendorChange, False, Nothing)
        If m_idVendor > 0 Then
            TextBoxTiers1.initIdTiers(m_idVendor)
        End If

        loadData()
        filtreRappel()
        initDroits()

        m_chargement = False
    End Sub

    ''' <summary>
    ''' Works on the binding source's Current row rather than the event's row index, so it relies on
    ''' the edited cell being in the current row.
    ''' </summary>
    Private Sub setName(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)

        If m_chargement Then
            Exit Sub
        End If

        With CType(CType(m_gb.Bind.Current, Data.DataRowView).Row, TBL_REMINDERRow)
            .OPERATEUR = User.Prenom & " " & User.Nom

            updateNBLines()
        End With
    End Sub

    ''' <summary>
    ''' The new id is stored before the prompt; loadData only uses it if RB_VENDOR is the checked
    ''' source.
    ''' </summary>
    Private Sub vendorChange(ByVal idtiers As Integer)
        m_idVendor = idtiers
        saveYesNo()
        loadData()
    End Sub

    ''' <summary>
    ''' When no source radio button is checked the method returns without touching m_dts or the
    ''' grid.
    ''' </summary>
    Private Sub loadData()
        Dim cds As DRADEREX_DBTools.CDatasetBinarySerializer

        If m_gb Is Nothing Then
            m_gb = New CGridBinderSPM(2111, Grid)
            m_gb.setReadonlyColor(Color.FromArgb(255, 245, 245, 245))

            Grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            Grid.MultiSelect = True

            AddHandler Grid.CellValueChanged, AddressOf setName
        End If

        DebutAttente()

        If RB_PURCHASEORDER.Checked Then
            cds = rs_PO.loadReminderByPO(m_idPO)
        ElseIf RB_VENDOR.Checked Then
            cds = rs_PO.loadReminderByVendor(m_idVendor)
        ElseIf RB_ALL.Checked Then 'ALL
            cds = rs_PO.loadReminderByAll()
        ElseIf RB_SITE.Checked Then
            ' The site id is the combo's ValueMember, IDSITE, set in initSite.
            cds = rs_PO.loadReminderBySite(CInt(cbx_site.SelectedValue))
        Else
            FinAttente(False)
            Exit Sub
        End If

        m_dts = New dts_reminder

        cds.ReadDataIntoDataSet(m_dts)
        m_gb.setDataSource(m_dts)

        ' GroupBox2 is re-enabled on every load and disabled only when the loaded purchase order
        ' is closed.
        GroupBox2.Enabled = True
        If RB_PURCHASEORDER.Checked Then
            If rs_PO.isPOClosed(m_idPO) Then
                GroupBox2.Enabled = False
            End If
        End If

        ' The filter is reapplied because the data source was just replaced.
        filtreRappel()

        updateNBLines()
        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Applies one dialog's values to every selected line. Indeterminate check boxes leave their
    ''' field unchanged, and text and date fields are written only when their matching modify box is
    ''' ticked; the operator is stamped on every touched row regardless.
    ''' </summary>
    Private Sub ctx_modify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_modify.Click
        Dim frm As FRM_REMINDER_MODIFY
        Dim drv As DataGridViewRow
        Dim row As TBL_REMINDERRow

        frm = New FRM_REMINDER_MODIFY

        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            For Each drv In Grid.SelectedRows
                ' Each grid row is matched to its data row by IDLGNCMDFOUR; indexing (0) expects
                ' exactly one match to exist.
                row = CType(m_dts.TBL_REMINDER.Select("IDLGNCMDFOUR = " & drv.Cells("IDLGNCMDFOUR").Value)(0), TBL_REMINDERRow)

                If (frm.CHB_OK.CheckState <> Windows.Forms.CheckState.Indeterminate) Then
                    row.OK = frm.CHB_OK.Checked
                End If

                If (frm.CHB_PARTIALLY_RECEIVED.CheckState <> Windows.Forms.CheckState.Indeterminate) Then
                    row.PARTIALLYRECEIVED = frm.CHB_PARTIALLY_RECEIVED.Checked
                End If

                If (frm.CHB_PHISICALLY_RECEIVED.CheckState <> Windows.Forms.CheckState.Indeterminate) Then
                    row.PHYSICALLYRECEIVED = frm.CHB_PHISICALLY_RECEIVED.Checked
                    ' The date is written first and then nulled when the box is unchecked, so
                    ' clearing physical reception also clears its date.
                    row.DATEPHYSICALLY = frm.dtp_physically.Value
                    If Not frm.CHB_PHISICALLY_RECEIVED.Checked Then
                        row.SetDATEPHYSICALLYNull()
                    End If
                End If

                If (frm.CHB_MODIFIY_AWB.Checked) Then
                    row.AWB = frm.TBX_AWB.Text
                End If

                If (frm.CHB_MODIFIY_COMMENT.Checked) Then
                    row.COMMENT = frm.TBX_COMMENT.Text
                End If

                If (frm.CHB_MODIFIY_RECALL_DATE.Checked) Then
                    row.DATERAPPEL = frm.DTP_RECALL_DATE.Value
                End If

                If (frm.CHB_MODIFIY_SENT_DATE.Checked) Then
                    row.DATEENVOI = frm.DTP_SEND_DATE.Value
                End If

                row.OPERATEUR = User.Prenom & " " & User.Nom
            Next

            updateNBLines()
            ' The rows were changed directly in the table, so the binding is reset to repaint the
            ' grid.
            m_gb.Bind.ResetBindings(False)
        End If
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked Then
            filtreRappel()
        End If
    End Sub

    ''' <summary>
    ''' Builds a BindingSource filter from the checked filter button. For n days it keeps lines
    ''' still owed whose reminder date is before midnight n days ahead and not marked OK: with n =
    ''' 2, a call at any hour today keeps lines due before the start of the day after tomorrow.
    ''' </summary>
    Private Sub filtreRappel()
        Dim n As Integer
        Dim filtre As String
        Dim DtRappel As Date
        Dim DtNow As Date

        If m_gb Is Nothing Then
            Exit Sub
        End If

        n = 0
        ' Every filter below except RadioButton5 is limited to lines received less than ordered.
        filtre = "(QTERECEIVED < qte) AND "

        If RadioButton5.Checked Then
            m_gb.Bind.RemoveFilter()
        ElseIf RadioButton4.Checked Then 'Tous les rappels en cours
            m_gb.Bind.Filter = filtre & "NBDAY < 10000"
        ElseIf RadioButton1.Checked Then
            n = 1
        ElseIf RadioButton2.Checked Then
            n = 2
        ElseIf RadioButton3.Checked Then
            n = 3
        End If

        If n > 0 Then
            DtNow = Date.Now
            ' The time is dropped so the cutoff does not depend on when in the day the filter
            ' runs.
            DtRappel = New Date(DtNow.Year, DtNow.Month, DtNow.Day, 0, 0, 0)
            DtRappel = DtRappel.AddDays(n)

            ' The date is embedded with Date.ToString, so its text follows the current culture's
            ' format.
            m_gb.Bind.Filter = filtre & "DATERAPPEL < '" & DtRappel.ToString & "' AND OK = 0"
        End If

        ' Checked last, so when rb_allNotReceived is on it replaces any filter set above.
        If rb_allNotReceived.Checked Then
            m_gb.Bind.Filter = filtre & "PHYSICALLYRECEIVED = 0"
        End If

        ' The status bar count is refreshed after filtering.
        updateNBLines()
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked Then
            filtreRappel()
        End If
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        If RadioButton3.Checked Then
            filtreRappel()
        End If
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        If RadioButton4.Checked Then
            filtreRappel()
        End If
    End Sub

    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        If RadioButton5.Checked Then
            filtreRappel()
        End If
    End Sub

#Region "I_MdiDocument"

    Public ReadOnly Property CanBeCancel() As Object
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property CanBePrint() As Object Implements I_MdiDocument.CanBePrint
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property CanBeRefresh() As Object Implements I_MdiDocument.CanBeRefresh
        Get
            Return True
        End Get
    End Property

    Public Sub CancelDocument() Implements I_MdiDocument.CancelDocument

    End Sub

    Public Sub CloseDocument() Implements I_MdiDocument.CloseDocument

    End Sub

    Public ReadOnly Property MenuEnable() As Object Implements I_MdiDocument.MenuEnable
        Get
            Return True
        End Get
    End Property

    Public Sub PrintDocument() Implements I_MdiDocument.PrintDocument

    End Sub

    ''' <summary>
    ''' Offers to save before reloading, since loadData replaces the dataset.
    ''' </summary>
    Public Sub RefreshDocument() Implements I_MdiDocument.RefreshDocument
        saveYesNo()
        loadData()
    End Sub

    ''' <summary>
    ''' Saves without asking.
    ''' </summary>
    Public Sub SaveDocument() Implements I_MdiDocument.SaveDocument
        saveData()
    End Sub

#End Region

    Private Sub updateNBLines()
        ToolStripStatusLabel1.Text = GetLocalStr("NBLines") & Grid.Rows.Count
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both the old and the new button; returning when unchecked means only
    ''' the newly chosen source triggers one save prompt and reload.
    ''' </summary>
    Private Sub RB_ALL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_ALL.CheckedChanged
        If Not RB_ALL.Checked Then
            Exit Sub
        End If

        saveYesNo()
        loadData()
    End Sub

    Private Sub RB_VENDOR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_VENDOR.CheckedChanged
        ' The vendor box is enabled or disabled on both edges, before the unchecked case returns.
        TextBoxTiers1.Enabled = RB_VENDOR.Checked

        If Not RB_VENDOR.Checked Then
            Exit Sub
        End If

        saveYesNo()
        loadData()
    End Sub

    Private Sub RB_PURCHASEORDER_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_PURCHASEORDER.CheckedChanged
        If Not RB_PURCHASEORDER.Checked Then
            Exit Sub
        End If

        saveYesNo()
        loadData()
    End Sub

    Private Sub RB_SITE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_SITE.CheckedChanged
        cbx_site.Enabled = RB_SITE.Checked

        If Not RB_SITE.Checked Then
            Exit Sub
        End If

        saveYesNo()
        loadData()
    End Sub

    Private Sub ctx_po_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_po.Click
        Dim frmPO As FRM_PO
        Dim id As Integer

        Try
            ' Any failure here, including a missing current row, is swallowed by the empty Catch
            ' and the handler ends without a message.
            id = CType(CType(m_gb.Bind.Current, Data.DataRowView).Row, TBL_REMINDERRow).idcmdfour

            frmPO = New FRM_PO(SPM_Core.Module1.ModeOuverture.Modification, id)
            frmPO.MdiParent = m_MDI

            ' The purchase order form is shown only when open reports success.
            If frmPO.open() Then
                frmPO.Show()
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ctx_pn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_pn.Click
        If m_gb.Bind.Current Is Nothing Then
            Exit Sub
        Else
            With CType(CType(m_gb.Bind.Current, Data.DataRowView).Row, TBL_REMINDERRow)
                ' Opens the line's IDREF as a PN document in the main MDI window.
                m_MDI.openDoc(TypeDocument.PN, .IDREF, ModeOuverture.Normal)
            End With

        End If
    End Sub

    Private Sub exportExcel()
        WelreRex.CExcelWithSmartXLS.ExportGrid(Grid, "")
    End Sub

    Private Sub btn_Excel_Click(sender As Object, e As EventArgs) Handles btn_Excel.Click
        exportExcel()
    End Sub

    ''' <summary>
    ''' Setting DataSource raises SelectedValueChanged; during Load m_chargement keeps that from
    ''' reloading, and the combo is usable only while RB_SITE is checked.
    ''' </summary>
    Private Sub initSite()
        Dim ds As System.Data.DataSet
        ds = rs_Site.getListeCombo(False)

        cbx_site.DisplayMember = "SITE"
        cbx_site.ValueMember = "IDSITE"

        cbx_site.DataSource = ds.Tables(0)

        cbx_site.Enabled = RB_SITE.Checked
    End Sub
    ''' <summary>
    ''' A reload is made only after Load, with the combo enabled and bound.
    ''' </summary>
    Private Sub cbx_site_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbx_site.SelectedValueChanged

        If m_chargement Then
            Exit Sub
        End If

        If Not cbx_site.Enabled Then
            Exit Sub
        End If

        If cbx_site.DataSource Is Nothing Then
            Exit Sub
        End If

        saveYesNo()
        loadData()
    End Sub
    ''' <summary>
    ''' Committing immediately makes a check box edit reach the data row at once, which also raises
    ''' CellValueChanged and so stamps the operator via setName.
    ''' </summary>
    Private Sub Grid_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles Grid.CurrentCellDirtyStateChanged

        Grid.CommitEdit(DataGridViewDataErrorContexts.Commit)

        ' Ticking PHYSICALLYRECEIVED in the grid records the current time as its date, and
        ' unticking clears the date, matching the bulk-modify behaviour.
        If Grid.Columns(Grid.CurrentCell.ColumnIndex).Name = m_dts.TBL_REMINDER.PHYSICALLYRECEIVEDColumn.ColumnName Then
            Dim rowUpdate As TBL_REMINDERRow = CType(CType(m_gb.Bind.Current, Data.DataRowView).Row, TBL_REMINDERRow)
            If CBool(Grid.CurrentCell.Value()) Then
                rowUpdate.DATEPHYSICALLY = Date.Now
            Else
                rowUpdate.SetDATEPHYSICALLYNull()
            End If
            m_gb.Bind.ResetBindings(False)
        End If

    End Sub
    ''' <summary>
    ''' Reacts only when becoming checked, so leaving this filter does not run filtreRappel twice.
    ''' </summary>
    Private Sub rb_allNotReceived_CheckedChanged(sender As Object, e As EventArgs) Handles rb_allNotReceived.CheckedChanged
        If rb_allNotReceived.Checked Then
            filtreRappel()
        End If
    End Sub
End Class
