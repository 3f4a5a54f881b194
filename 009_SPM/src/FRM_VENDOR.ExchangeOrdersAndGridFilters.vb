' Handles part of the vendor form: it lists the vendor's exchange orders, restricts what can be
' typed in several text boxes and filter grids, and delays filter reloads so they run only once
' the user stops changing them. Exchange orders flow from rs_ExchangeFour as a serialized dataset,
' through status translation, into a CGridBinderSPM whose current row the context menu opens. Each
' filter grid or combo restarts its section's timer, and the timer's Tick handler reloads that
' section. Before reloading, some sections check their change flag (ChangementContact,
' ChangementTrans and others) and may save the vendor first. The last group of handlers copies
' column widths between each data sheet and its filter sheet so the two keep the same layout.
Imports System.ComponentModel
Imports SPM_Core
Imports AMS_Wizard
Imports PeldeRex
Imports AMS_DBTools
Imports TalvoVia
Imports SPMStatus_Library
Imports FarPoint.Win.Spread

Partial Public Class FRM_VENDOR
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument


#Region "Etats Objets Fournisseur"
#Region "Criteres"
    ''' <summary>
    ''' Opens the selected exchange order as an MDI document keyed by its IDCMDFOUR. m_gbEO is
    ''' created in afficheInfosEO, which also builds the menu that calls this handler, so the binder
    ''' exists before this can run. With an empty grid or no current row, Current is Nothing and
    ''' nothing opens.
    ''' </summary>
    Private Sub openeO(ByVal sender As Object, ByVal e As System.EventArgs)
        If m_gbEO.Bind.Current Is Nothing Then Exit Sub
        Dim drv As DataRowView = CType(m_gbEO.Bind.Current, DataRowView)
        ' The cast holds because afficheInfosEO binds a DTS_Exc_ListeCmdFour, so each DataRowView
        ' wraps a typed TBL_VEXC_LISTECMDFOURRow.
        Dim rowSelected As DTS_Exc_ListeCmdFour.TBL_VEXC_LISTECMDFOURRow = CType(drv.Row, DTS_Exc_ListeCmdFour.TBL_VEXC_LISTECMDFOURRow)
        CDocMDI.open(Of FRM_ExcFour)(rowSelected.IDCMDFOUR)
    End Sub
#End Region
    ''' <summary>
    ''' Rebuilds the exchange-order grid from scratch on each call. It makes a new binder, selection
    ''' manager and context menu, fetches the vendor's list, translates it, then binds it.
    ''' </summary>
    Private Sub afficheInfosEO()
        m_gbEO = New CGridBinderSPM(SPM_Grids.Exc_listeCommandeFour, Grid_EO)
        m_cdEO = New CDatagridviewSelectionManager(Grid_EO)
        Dim menu As New ContextMenuStrip
        ' The Open entry is the only path from this grid to openeO. Its label comes from the
        ' localized string table.
        menu.Items.Add(GetLocalStr("ctx_Open"), My.Resources.open, New EventHandler(AddressOf openeO))
        Grid_EO.ContextMenuStrip = menu
        Dim bs As CDatasetBinarySerializer
        Dim dts As New DTS_Exc_ListeCmdFour
        ' Keyed on Vendor.IDTiers, so Vendor must already be loaded before this runs.
        bs = rs_ExchangeFour.getListeFromIDVendor(Vendor.IDTiers)
        'Récupération des données suivant les critères
        bs.ReadDataIntoDataSet(dts)
        ' Translation runs before setDataSource so the grid shows localized status text as soon as
        ' it is bound.
        traductStatus(dts)
        m_gbEO.setDataSource(dts)
    End Sub
    ''' <summary>
    ''' Replaces each status code in the first table with its localized text, in place. For example,
    ''' a row whose statut holds key K ends up holding t.getLocalStr(K). Other tables in the dataset
    ''' are not touched, and a table without a statut column is left as it is.
    ''' </summary>
    Private Sub traductStatus(ByVal dts As DataSet)
        If Not dts.Tables(0).Columns.Contains("statut") Then Exit Sub
        Dim t As CTranslator = CTranslator.getInstance()
        Dim str As String = ""
        For i As Integer = 0 To dts.Tables(0).Rows.Count - 1
            ' Null statuses are skipped because CStr on DBNull throws an InvalidCastException.
            ' Those rows keep their null.
            If TypeOf dts.Tables(0).Rows(i).Item("statut") Is DBNull Then Continue For
            str = t.getLocalStr(CStr(dts.Tables(0).Rows(i).Item("statut")))
            dts.Tables(0).Rows(i).Item("statut") = str
        Next
    End Sub
#End Region


    ''' <summary>
    ''' When focus leaves, text that IsNumeric rejects is cleared, for example "12a" becomes empty
    ''' while "42" is kept. Empty text is left alone. IsNumeric follows the current culture, so
    ''' decimal and group separators are judged by the user's locale.
    ''' </summary>
    Private Sub TBX_MOV_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBX_MOV.LostFocus
        If TBX_MOV.Text <> "" Then
            If Not IsNumeric(TBX_MOV.Text) Then
                TBX_MOV.Text = ""
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same rule as TBX_MOV: non-numeric text is cleared on focus loss and empty text is kept.
    ''' </summary>
    Private Sub TBX_MLV_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If TBX_MLV.Text <> "" Then
            If Not IsNumeric(TBX_MLV.Text) Then
                TBX_MLV.Text = ""
            End If
        End If
    End Sub

#Region "Comptes Transitaaires"
    ''' <summary>
    ''' Runs when an FRM_Account dialog closes, so sender must be that dialog. Only a Yes result
    ''' copies the edited accounts back into the vendor. Any other result leaves Vendor.Transitaires
    ''' unchanged.
    ''' </summary>
    Private Sub FRM_Account_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        'Réaffichage des comptes si validation
        Dim frm As FRM_Account = CType(sender, FRM_Account)
        If frm.DialogResult = Windows.Forms.DialogResult.Yes Then
            ' The dialog carries the index of the forwarding agent it edited. The same index picks
            ' the entry in Vendor.Transitaires and in EtatsTransitaires, so it must be valid for
            ' both.
            Dim i As Integer = frm.GetSetIndexTransitaire
            Vendor.Transitaires(i).Comptes = frm.GetSetComptes
            AfficheComptes(i)
            ' Marking the agent as changed and raising ChangementTrans means the next
            ' forward-agent filter tick asks to save before reloading. Changement marks the vendor
            ' as a whole as modified.
            EtatsTransitaires(i) = Etat.Change
            ChangementTrans = True
            Changement = True
        End If

    End Sub
#End Region

#Region "Interdit Guillemets dans Filtres et Code"
    ''' <summary>
    ''' Setting Handled stops the double-quote character from being inserted, so these identity
    ''' fields never receive one from the keyboard. Only keystrokes go through KeyPress, so the
    ''' check covers typed characters.
    ''' </summary>
    Private Sub TBX_CODE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TBX_CODE.KeyPress, TBX_MAIN_ADDRESS_1.KeyPress, TBX_MAIN_ZC.KeyPress, TBX_MAIN_CITY.KeyPress, TBX_MAIN_ADDRESS_2.KeyPress, TBX_MAIN_ADDRESS_3.KeyPress, TBX_MAIN_PHONE.KeyPress, TBX_MAIN_FAX.KeyPress, TBX_MAIN_MAIL.KeyPress, TBX_NAME.KeyPress, TBX_MAIN_WEBSITE.KeyPress
        If e.KeyChar = """"c Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Shared quote filter for the filter spreads. Besides the spread's own KeyPress, it is
    ''' attached to a cell's editing control while that cell is in edit mode, because typing inside
    ''' a cell goes to that control.
    ''' </summary>
    Private Sub FPS_FILTRE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FPS_SITE_ADDRESS_FILTRE.KeyPress 'Not implemented only for text entered in textbox not sheet
        If e.KeyChar = """"c Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' EditingControl exists only while a cell is being edited, so the quote filter is attached
    ''' here. The matching EditModeOff handler removes it.
    ''' </summary>
    Private Sub FPS_CONTACT_FILTRE_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs)
        AddHandler FPS_CONTACT_FILTRE.EditingControl.KeyPress, AddressOf FPS_FILTRE_KeyPress

    End Sub
    ''' <summary>
    ''' Same attach step for the forward-agent filter editor.
    ''' </summary>
    Private Sub FPS_FORWARDAGENT_FILTRE_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs)
        AddHandler FPS_FORWARDAGENT_FILTRE.EditingControl.KeyPress, AddressOf FPS_FILTRE_KeyPress

    End Sub
    ''' <summary>
    ''' Site address filter editor: this pair is wired by Handles, so quotes are blocked while a
    ''' site filter cell is edited.
    ''' </summary>
    Private Sub FPS_SITE_ADDRESS_FILTRE_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs) Handles FPS_SITE_ADDRESS_FILTRE.EditModeOn
        AddHandler FPS_SITE_ADDRESS_FILTRE.EditingControl.KeyPress, AddressOf FPS_FILTRE_KeyPress

    End Sub
    ''' <summary>
    ''' Same attach step for the represented-by filter editor.
    ''' </summary>
    Private Sub FPS_REPRESENTED_BY_FILTRE_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs)
        AddHandler FPS_REPRESENTED_BY_FILTRE.EditingControl.KeyPress, AddressOf FPS_FILTRE_KeyPress

    End Sub
    ''' <summary>
    ''' Same attach step for the distributor-for filter editor.
    ''' </summary>
    Private Sub FPS_DISTRIBUTOR_FOR_FILTRE_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs)
        AddHandler FPS_DISTRIBUTOR_FOR_FILTRE.EditingControl.KeyPress, AddressOf FPS_FILTRE_KeyPress

    End Sub
    ''' <summary>
    ''' Same attach step for the certification filter editor.
    ''' </summary>
    Private Sub FPS_CERTIFICATION_FILTRE_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs)
        AddHandler FPS_CERTIFICATION_FILTRE.EditingControl.KeyPress, AddressOf FPS_FILTRE_KeyPress

    End Sub
    ''' <summary>
    ''' Same attach step for the price-list filter editor.
    ''' </summary>
    Private Sub FPS_PRICELIST_FILTRE_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs)
        AddHandler FPS_PRICELIST_FILTRE.EditingControl.KeyPress, AddressOf FPS_FILTRE_KeyPress

    End Sub

    ''' <summary>
    ''' Removes the handler added by the matching EditModeOn. Without it, each new edit session on a
    ''' reused editing control would add another subscription.
    ''' </summary>
    Private Sub FPS_CONTACT_FILTRE_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs)
        RemoveHandler FPS_CONTACT_FILTRE.EditingControl.KeyPress, AddressOf FPS_FILTRE_KeyPress

    End Sub
    ''' <summary>
    ''' Detach step for the forward-agent filter editor, paired with its EditModeOn.
    ''' </summary>
    Private Sub FPS_FORWARDAGENT_FILTRE_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs)
        RemoveHandler FPS_FORWARDAGENT_FILTRE.EditingControl.KeyPress, AddressOf FPS_FILTRE_KeyPress

    End Sub
    ''' <summary>
    ''' Detach step for the site address filter editor, paired with its EditModeOn.
    ''' </summary>
    Private Sub FPS_SITE_ADDRESS_FILTRE_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs) Handles FPS_SITE_ADDRESS_FILTRE.EditModeOff
        RemoveHandler FPS_SITE_ADDRESS_FILTRE.EditingControl.KeyPress, AddressOf FPS_FILTRE_KeyPress

    End Sub
    ''' <summary>
    ''' Detach step for the represented-by filter editor.
    ''' </summary>
    Private Sub FPS_REPRESENTED_BY_FILTRE_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs)
        RemoveHandler FPS_REPRESENTED_BY_FILTRE.EditingControl.KeyPress, AddressOf FPS_FILTRE_KeyPress

    End Sub
    ''' <summary>
    ''' Detach step for the distributor-for filter editor.
    ''' </summary>
    Private Sub FPS_DISTRIBUTOR_FOR_FILTRE_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs)
        RemoveHandler FPS_DISTRIBUTOR_FOR_FILTRE.EditingControl.KeyPress, AddressOf FPS_FILTRE_KeyPress

    End Sub
    ''' <summary>
    ''' Detach step for the certification filter editor.
    ''' </summary>
    Private Sub FPS_CERTIFICATION_FILTRE_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs)
        RemoveHandler FPS_CERTIFICATION_FILTRE.EditingControl.KeyPress, AddressOf FPS_FILTRE_KeyPress

    End Sub
    ''' <summary>
    ''' Detach step for the price-list filter editor.
    ''' </summary>
    Private Sub FPS_PRICELIST_FILTRE_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs)
        RemoveHandler FPS_PRICELIST_FILTRE.EditingControl.KeyPress, AddressOf FPS_FILTRE_KeyPress

    End Sub
#End Region
#Region "Filtres Changes value"
    ''' <summary>
    ''' Each filter change restarts its section's timer, so the reload waits until changes stop. For
    ''' example, three keystrokes 200 ms apart, with an interval longer than 200 ms, give one Tick
    ''' after the last keystroke instead of three reloads.
    ''' </summary>
    Private Sub ComboSpreadForwardAgentDefaultFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboSpreadForwardAgentDefaultFiltre.SelectedIndexChanged

        ' Stop before Start resets the countdown, so the wait always runs from the latest change.
        Timer_ForwardAgent.Stop()
        Timer_ForwardAgent.Interval = Constantes.K_TIMER_FILTER
        Timer_ForwardAgent.Start()


    End Sub

    ''' <summary>
    ''' The forward-agent text filter and its default combo share Timer_ForwardAgent, so a burst of
    ''' changes to either one gives a single reload.
    ''' </summary>
    Private Sub FPS_FORWARDAGENT_FILTRE_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs)
        Timer_ForwardAgent.Stop()
        Timer_ForwardAgent.Interval = Constantes.K_TIMER_FILTER
        Timer_ForwardAgent.Start()

    End Sub
    ''' <summary>
    ''' Department combo, default combo and text filter all restart Timer_Contact, which gives one
    ''' contact reload per burst.
    ''' </summary>
    Private Sub ComboSpreadContactDepartmentFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboSpreadContactDepartmentFiltre.SelectedIndexChanged
        Timer_Contact.Stop()
        Timer_Contact.Interval = Constantes.K_TIMER_FILTER
        Timer_Contact.Start()
    End Sub
    Private Sub ComboSpreadContactDefaultFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboSpreadContactDefaultFiltre.SelectedIndexChanged
        Timer_Contact.Stop()
        Timer_Contact.Interval = Constantes.K_TIMER_FILTER
        Timer_Contact.Start()
    End Sub
    Private Sub FPS_CONTACT_FILTRE_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs)
        Timer_Contact.Stop()
        Timer_Contact.Interval = Constantes.K_TIMER_FILTER
        Timer_Contact.Start()
    End Sub
    ''' <summary>
    ''' The default, currency and VAT combos and the address filter text all share Timer_Site.
    ''' </summary>
    Private Sub ComboSpreadSiteDefaultFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboSpreadSiteDefaultFiltre.SelectedIndexChanged
        Timer_Site.Stop()
        Timer_Site.Interval = Constantes.K_TIMER_FILTER
        Timer_Site.Start()

    End Sub
    Private Sub ComboSpreadSiteCurrencyFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboSpreadSiteCurrencyFiltre.SelectedIndexChanged
        Timer_Site.Stop()
        Timer_Site.Interval = Constantes.K_TIMER_FILTER
        Timer_Site.Start()
    End Sub
    Private Sub ComboSpreadSiteVATFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboSpreadSiteVATFiltre.SelectedIndexChanged
        Timer_Site.Stop()
        Timer_Site.Interval = Constantes.K_TIMER_FILTER
        Timer_Site.Start()
    End Sub
    Private Sub FPS_SITE_FILTRE_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_SITE_ADDRESS_FILTRE.EditChange
        Timer_Site.Stop()
        Timer_Site.Interval = Constantes.K_TIMER_FILTER
        Timer_Site.Start()
    End Sub

    ''' <summary>
    ''' The price-list text filter and its condition, unit-of-measure and currency combos all share
    ''' Timer_PriceList.
    ''' </summary>
    Private Sub FPS_PRICELIST_FILTRE_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs)
        Timer_PriceList.Stop()
        Timer_PriceList.Interval = Constantes.K_TIMER_FILTER
        Timer_PriceList.Start()

    End Sub
    Private Sub ComboSpreadPriceListCondFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboSpreadPriceListCondFiltre.SelectedIndexChanged
        Timer_PriceList.Stop()
        Timer_PriceList.Interval = Constantes.K_TIMER_FILTER
        Timer_PriceList.Start()
    End Sub
    Private Sub ComboSpreadPriceListUOMFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboSpreadPriceListUOMFiltre.SelectedIndexChanged
        Timer_PriceList.Stop()
        Timer_PriceList.Interval = Constantes.K_TIMER_FILTER
        Timer_PriceList.Start()
    End Sub
    Private Sub ComboSpreadPriceListCurrencyFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboSpreadPriceListCurrencyFiltre.SelectedIndexChanged
        Timer_PriceList.Stop()
        Timer_PriceList.Interval = Constantes.K_TIMER_FILTER
        Timer_PriceList.Start()
    End Sub

    ''' <summary>
    ''' Certification has only the text filter feeding its timer.
    ''' </summary>
    Private Sub FPS_CERTIFICATION_FILTRE_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs)
        Timer_Certification.Stop()
        Timer_Certification.Interval = Constantes.K_TIMER_FILTER
        Timer_Certification.Start()
    End Sub

    ''' <summary>
    ''' Distributor-for is fed only by its text filter.
    ''' </summary>
    Private Sub FPS_DISTRIBUTOR_FOR_FILTRE_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs)
        Timer_DistributorFor.Stop()
        Timer_DistributorFor.Interval = Constantes.K_TIMER_FILTER
        Timer_DistributorFor.Start()
    End Sub

    ''' <summary>
    ''' Represented-by is fed only by its text filter.
    ''' </summary>
    Private Sub FPS_REPRESENTED_BY_FILTRE_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs)
        Timer_RepresentedBy.Stop()
        Timer_RepresentedBy.Interval = Constantes.K_TIMER_FILTER
        Timer_RepresentedBy.Start()
    End Sub
    ''' <summary>
    ''' The RFQ text filter and status combo share Timer_RFQ.
    ''' </summary>
    Private Sub FPS_RFQ_FILTRE_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs)
        Timer_RFQ.Stop()
        Timer_RFQ.Interval = Constantes.K_TIMER_FILTER
        Timer_RFQ.Start()
    End Sub
    Private Sub ComboSpreadRFQStatusFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboSpreadRFQStatusFiltre.SelectedIndexChanged
        Timer_RFQ.Stop()
        Timer_RFQ.Interval = Constantes.K_TIMER_FILTER
        Timer_RFQ.Start()
    End Sub

    ''' <summary>
    ''' The order text filter and status combo share Timer_Orders.
    ''' </summary>
    Private Sub FPS_ORDER_FILTRE_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs)
        Timer_Orders.Stop()
        Timer_Orders.Interval = Constantes.K_TIMER_FILTER
        Timer_Orders.Start()
    End Sub
    Private Sub ComboSpreadOrdersStatusFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboSpreadOrdersStatusFiltre.SelectedIndexChanged
        Timer_Orders.Stop()
        Timer_Orders.Interval = Constantes.K_TIMER_FILTER
        Timer_Orders.Start()
    End Sub

    ''' <summary>
    ''' The invoice text filter and status combo share Timer_Invoice.
    ''' </summary>
    Private Sub FPS_INVOICE_FILTRE_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs)
        Timer_Invoice.Stop()
        Timer_Invoice.Interval = Constantes.K_TIMER_FILTER
        Timer_Invoice.Start()
    End Sub
    Private Sub ComboSpreadInvoiceStatusFiltre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboSpreadInvoiceStatusFiltre.SelectedIndexChanged
        Timer_Invoice.Stop()
        Timer_Invoice.Interval = Constantes.K_TIMER_FILTER
        Timer_Invoice.Start()
    End Sub


    ''' <summary>
    ''' Reloads the site grid once the filters stop changing. The timer is stopped first so one
    ''' burst gives one reload. This also prevents repeated ticks from stacking prompts while the
    ''' modal MessageBox pumps messages.
    ''' </summary>
    Private Sub Timer_Site_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        Timer_Site.Stop()
        ' With unsaved site changes, answering No, or a failed EnregistreVendor, leaves the grid
        ' as it is and keeps the edits. The filter is applied only after a successful save, or
        ' when there is nothing to save.
        If ChangementCoordSite Then
            If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_Vendor"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            If Not EnregistreVendor(True) Then
                Exit Sub
            End If
        End If
        ' Runs either when nothing was pending or after a successful save.
        AfficheInfosCoord(False)
    End Sub
    ''' <summary>
    ''' Contact version of the tick: it prompts and saves only when ChangementContact is set, then
    ''' reloads contacts.
    ''' </summary>
    Private Sub Timer_Contact_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        Timer_Contact.Stop()
        If ChangementContact Then
            If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_Vendor"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            If Not EnregistreVendor(True) Then
                Exit Sub
            End If
        End If
        AfficheInfosContact(False)
    End Sub

    ''' <summary>
    ''' Forward-agent version, guarded by ChangementTrans. FRM_Account_Closing sets that flag, so
    ''' account edits trigger this save prompt too.
    ''' </summary>
    Private Sub Timer_ForwardAgent_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        Timer_ForwardAgent.Stop()
        If ChangementTrans Then
            If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_Vendor"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            If Not EnregistreVendor(True) Then
                Exit Sub
            End If
        End If
        AfficheInfosTrans(False)

    End Sub
    ''' <summary>
    ''' Certification version, guarded by ChangementCertification.
    ''' </summary>
    Private Sub Timer_Certification_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        Timer_Certification.Stop()
        If ChangementCertification Then
            If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_Vendor"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            If Not EnregistreVendor(True) Then
                Exit Sub
            End If
        End If
        AfficheInfosCertification(False)
    End Sub
    ''' <summary>
    ''' Price-list version, guarded by ChangementCatalogue.
    ''' </summary>
    Private Sub Timer_PriceList_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        Timer_PriceList.Stop()
        If ChangementCatalogue Then
            If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_Vendor"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            If Not EnregistreVendor(True) Then
                Exit Sub
            End If
        End If
        AfficheInfosCatalogue(False)
    End Sub
    ''' <summary>
    ''' Distributor-for version, guarded by ChangementDistributeurDe.
    ''' </summary>
    Private Sub Timer_DistributorFor_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        Timer_DistributorFor.Stop()
        If ChangementDistributeurDe Then
            If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_Vendor"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            If Not EnregistreVendor(True) Then
                Exit Sub
            End If
        End If
        AfficheInfosDistributorFor(False)
    End Sub
    ''' <summary>
    ''' Represented-by version, guarded by ChangementDistribuePar.
    ''' </summary>
    Private Sub Timer_REPRESENTEDBY_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        Timer_RepresentedBy.Stop()
        If ChangementDistribuePar Then
            If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_Vendor"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            If Not EnregistreVendor(True) Then
                Exit Sub
            End If
        End If
        AfficheInfosRepresentedBy(False)
    End Sub
    ''' <summary>
    ''' The RFQ, order and invoice ticks check no change flag and show no save prompt. They stop the
    ''' timer and reload directly.
    ''' </summary>
    Private Sub Timer_RFQ_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        Timer_RFQ.Stop()
        AfficheInfosRFQ(False)
    End Sub
    Private Sub Timer_Orders_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        Timer_Orders.Stop()
        AfficheInfosPO(False)
    End Sub
    Private Sub Timer_Invoice_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        Timer_Invoice.Stop()
        AfficheInfosFactures(False)
    End Sub
#End Region

#Region "Columns Width Changed"
    ''' <summary>
    ''' Copies each resized column's width from the site data sheet to the same column index in its
    ''' filter sheet. This relies on both sheets having the same column order. For each changed
    ''' extent, only its FirstColumn is copied.
    ''' </summary>
    Private Sub FPS_SITE_ADDRESS_ColumnWidthChanged(sender As Object, e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles FPS_SITE_ADDRESS.ColumnWidthChanged
        Dim colWidthChangeList As System.Collections.IEnumerator
        Dim colWidthchangeElem As FarPoint.Win.Spread.ColumnWidthChangeExtents

        colWidthChangeList = e.ColumnList.GetEnumerator()
        While (colWidthChangeList.MoveNext())
            colWidthchangeElem = CType(colWidthChangeList.Current, FarPoint.Win.Spread.ColumnWidthChangeExtents)
            FPS_SITE_ADDRESS_FILTRE_Sheet1.Columns(colWidthchangeElem.FirstColumn).Width = FPS_SITE_ADDRESS_Sheet1.Columns(colWidthchangeElem.FirstColumn).Width
        End While
    End Sub

    ''' <summary>
    ''' Reverse direction: a resize in the site filter sheet is copied back to the data sheet, so
    ''' either grid can drive the shared layout.
    ''' </summary>
    Private Sub FPS_SITE_ADDRESS_FILTRE_ColumnWidthChanged(sender As Object, e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles FPS_SITE_ADDRESS_FILTRE.ColumnWidthChanged
        Dim colWidthChangeList As System.Collections.IEnumerator
        Dim colWidthchangeElem As FarPoint.Win.Spread.ColumnWidthChangeExtents

        colWidthChangeList = e.ColumnList.GetEnumerator()
        While (colWidthChangeList.MoveNext())
            colWidthchangeElem = CType(colWidthChangeList.Current, FarPoint.Win.Spread.ColumnWidthChangeExtents)
            FPS_SITE_ADDRESS_Sheet1.Columns(colWidthchangeElem.FirstColumn).Width = FPS_SITE_ADDRESS_FILTRE_Sheet1.Columns(colWidthchangeElem.FirstColumn).Width
        End While
    End Sub

    ''' <summary>
    ''' Contact data sheet to contact filter sheet, matched by column index.
    ''' </summary>
    Private Sub FPS_CONTACT_ColumnWidthChanged(sender As Object, e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles FPS_CONTACT.ColumnWidthChanged
        Dim colWidthChangeList As System.Collections.IEnumerator
        Dim colWidthchangeElem As FarPoint.Win.Spread.ColumnWidthChangeExtents

        colWidthChangeList = e.ColumnList.GetEnumerator()
        While (colWidthChangeList.MoveNext())
            colWidthchangeElem = CType(colWidthChangeList.Current, FarPoint.Win.Spread.ColumnWidthChangeExtents)
            FPS_CONTACT_FILTRE_Sheet1.Columns(colWidthchangeElem.FirstColumn).Width = FPS_CONTACT_Sheet1.Columns(colWidthchangeElem.FirstColumn).Width
        End While
    End Sub

    ''' <summary>
    ''' Contact filter sheet back to the data sheet.
    ''' </summary>
    Private Sub FPS_CONTACT_FILTRE_ColumnWidthChanged(sender As Object, e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs)
        Dim colWidthChangeList As System.Collections.IEnumerator
        Dim colWidthchangeElem As FarPoint.Win.Spread.ColumnWidthChangeExtents

        colWidthChangeList = e.ColumnList.GetEnumerator()
        While (colWidthChangeList.MoveNext())
            colWidthchangeElem = CType(colWidthChangeList.Current, FarPoint.Win.Spread.ColumnWidthChangeExtents)
            FPS_CONTACT_Sheet1.Columns(colWidthchangeElem.FirstColumn).Width = FPS_CONTACT_FILTRE_Sheet1.Columns(colWidthchangeElem.FirstColumn).Width
        End While
    End Sub

    ''' <summary>
    ''' Forward-agent data sheet to its filter sheet, matched by column index.
    ''' </summary>
    Private Sub FPS_ForwardAgent_ColumnWidthChanged(sender As Object, e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs)
        Dim colWidthChangeList As System.Collections.IEnumerator
        Dim colWidthchangeElem As FarPoint.Win.Spread.ColumnWidthChangeExtents

        colWidthChangeList = e.ColumnList.GetEnumerator()
        While (colWidthChangeList.MoveNext())
            colWidthchangeElem = CType(colWidthChangeList.Current, FarPoint.Win.Spread.ColumnWidthChangeExtents)
            FPS_FORWARDAGENT_FILTRE_Sheet1.Columns(colWidthchangeElem.FirstColumn).Width = FPS_FORWARDAGENT_Sheet1.Columns(colWidthchangeElem.FirstColumn).Width
        End While
    End Sub

    ''' <summary>
    ''' Forward-agent filter sheet back to the data sheet.
    ''' </summary>
    Private Sub FPS_ForwardAgent_FILTRE_ColumnWidthChanged(sender As Object, e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs)
        Dim colWidthChangeList As System.Collections.IEnumerator
        Dim colWidthchangeElem As FarPoint.Win.Spread.ColumnWidthChangeExtents

        colWidthChangeList = e.ColumnList.GetEnumerator()
        While (colWidthChangeList.MoveNext())
            colWidthchangeElem = CType(colWidthChangeList.Current, FarPoint.Win.Spread.ColumnWidthChangeExtents)
            FPS_FORWARDAGENT_Sheet1.Columns(colWidthchangeElem.FirstColumn).Width = FPS_FORWARDAGENT_FILTRE_Sheet1.Columns(colWidthchangeElem.FirstColumn).Width
        End While
    End Sub

    ''' <summary>
    ''' Certification data sheet to its filter sheet.
    ''' </summary>
    Private Sub FPS_CERTIFICATION_ColumnWidthChanged(sender As Object, e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles FPS_CERTIFICATION.ColumnWidthChanged
        Dim colWidthChangeList As System.Collections.IEnumerator
        Dim colWidthchangeElem As FarPoint.Win.Spread.ColumnWidthChangeExtents

        colWidthChangeList = e.ColumnList.GetEnumerator()
        While (colWidthChangeList.MoveNext())
            colWidthchangeElem = CType(colWidthChangeList.Current, FarPoint.Win.Spread.ColumnWidthChangeExtents)
            FPS_CERTIFICATION_FILTRE_Sheet1.Columns(colWidthchangeElem.FirstColumn).Width = FPS_CERTIFICATION_Sheet1.Columns(colWidthchangeElem.FirstColumn).Width
        End While
    End Sub

    ''' <summary>
    ''' Certification filter sheet back to the data sheet.
    ''' </summary>
    Private Sub FPS_CERTIFICATION_FILTRE_ColumnWidthChanged(sender As Object, e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs)
        Dim colWidthChangeList As System.Collections.IEnumerator
        Dim colWidthchangeElem As FarPoint.Win.Spread.ColumnWidthChangeExtents

        colWidthChangeList = e.ColumnList.GetEnumerator()
        While (colWidthChangeList.MoveNext())
            colWidthchangeElem = CType(colWidthChangeList.Current, FarPoint.Win.Spread.ColumnWidthChangeExtents)
            FPS_CERTIFICATION_Sheet1.Columns(colWidthchangeElem.FirstColumn).Width = FPS_CERTIFICATION_FILTRE_Sheet1.Columns(colWidthchangeElem.FirstColumn).Width
        End While
    End Sub

    ''' <summary>
    ''' Represented-by data sheet to its filter sheet.
    ''' </summary>
    Private Sub FPS_REPRESENTED_BY_ColumnWidthChanged(sender As Object, e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs)
        Dim colWidthChangeList As System.Collections.IEnumerator
        Dim colWidthchangeElem As FarPoint.Win.Spread.ColumnWidthChangeExtents

        colWidthChangeList = e.ColumnList.GetEnumerator()
        While (colWidthChangeList.MoveNext())
            colWidthchangeElem = CType(colWidthChangeList.Current, FarPoint.Win.Spread.ColumnWidthChangeExtents)
            FPS_REPRESENTED_BY_FILTRE_Sheet1.Columns(colWidthchangeElem.FirstColumn).Width = FPS_REPRESENTED_BY_Sheet1.Columns(colWidthchangeElem.FirstColumn).Width
        End While
    End Sub

    ''' <summary>
    ''' Represented-by filter sheet back to the data sheet.
    ''' </summary>
    Private Sub FPS_REPRESENTED_BY_FILTRE_ColumnWidthChanged(sender As Object, e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs)
        Dim colWidthChangeList As System.Collections.IEnumerator
        Dim colWidthchangeElem As FarPoint.Win.Spread.ColumnWidthChangeExtents

        colWidthChangeList = e.ColumnList.GetEnumerator()
        While (colWidthChangeList.MoveNext())
            colWidthchangeElem = CType(colWidthChangeList.Current, FarPoint.Win.Spread.ColumnWidthChangeExtents)
            FPS_REPRESENTED_BY_Sheet1.Columns(colWidthchangeElem.FirstColumn).Width = FPS_REPRESENTED_BY_FILTRE_Sheet1.Columns(colWidthchangeElem.FirstColumn).Width
        End While
    End Sub

    ''' <summary>
    ''' Distributor-for data sheet to its filter sheet.
    ''' </summary>
    Private Sub FPS_DISTRIBUTOR_FOR_ColumnWidthChanged(sender As Object, e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs)
        Dim colWidthChangeList As System.Collections.IEnumerator
        Dim colWidthchangeElem As FarPoint.Win.Spread.ColumnWidthChangeExtents

        colWidthChangeList = e.ColumnList.GetEnumerator()
        While (colWidthChangeList.MoveNext())
            colWidthchangeElem = CType(colWidthChangeList.Current, FarPoint.Win.Spread.ColumnWidthChangeExtents)
            FPS_DISTRIBUTOR_FOR_FILTRE_Sheet1.Columns(colWidthchangeElem.FirstColumn).Width = FPS_DISTRIBUTOR_FOR_Sheet1.Columns(colWidthchangeElem.FirstColumn).Width
        End While
    End Sub

    ''' <summary>
    ''' Distributor-for filter sheet back to the data sheet.
    ''' </summary>
    Private Sub FPS_DISTRIBUTOR_FOR_FILTRE_ColumnWidthChanged(sender As Object, e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs)
        Dim colWidthChangeList As System.Collections.IEnumerator
        Dim colWidthchangeElem As FarPoint.Win.Spread.ColumnWidthChangeExtents

        colWidthChangeList = e.ColumnList.GetEnumerator()
        While (colWidthChangeList.MoveNext())
            colWidthchangeElem = CType(colWidthChangeList.Current, FarPoint.Win.Spread.ColumnWidthChangeExtents)
            FPS_DISTRIBUTOR_FOR_Sheet1.Columns(colWidthchangeElem.FirstColumn).Width = FPS_DISTRIBUTOR_FOR_FILTRE_Sheet1.Columns(colWidthchangeElem.FirstColumn).Width
        End While
    End Sub
#End Region

End Class
