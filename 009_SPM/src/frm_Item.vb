' Form for viewing and editing one receipt line. It loads the line's data set, unit-of-measure
' list and store list from services, binds them to the controls, and sends the pending changes
' back on save. Quantity edits go from tbx_qty or cbx_uom through updateQtys, which derives the
' base, stock and available quantities; when the line drives a client-order reservation, calcPilot
' also adjusts the booked quantity. Certificates, costs and inspections are edited in separate
' forms, and their results are kept on m_item with flags that isModified and saveData read.
' m_chargement stays True until the constructor has finished loading, so change handlers ignore
' events raised by binding.
Imports TalvoVia

Public Class frm_Item
    Implements I_MdiDocument

#Region "Variables"
    ''' <summary>
    ''' Starts as Modification and becomes Lecture in initDroits when the user lacks modify rights;
    ''' the certificate, cost and inspection forms receive it as their mode.
    ''' </summary>
    Dim m_modeouverture As SPM_Core.Module1.ModeOuverture = SPM_Core.Module1.ModeOuverture.Modification
    Dim m_idlgne As Integer
    Dim m_item As TalvoVia.CReceipt.CReceiptEntry
    ''' <summary>
    ''' True while the constructor loads; updateQtys and the store combo handler return early while
    ''' it is set.
    ''' </summary>
    Dim m_chargement As Boolean = True
    Dim m_dtsUom As DataSet
    Dim m_bind_store As New BindingSource
    ''' <summary>
    ''' Part of the booked quantity that the pilot reservation does not drive, taken as QTEBOOKED
    ''' minus QTERESE_PILOTERESA when initCalcRese runs.
    ''' </summary>
    Dim m_qteResaObligee As Decimal
    Dim m_calcRese As Boolean = False
    ''' <summary>
    ''' Set by calcPilot when it computes a new pilot amount; isFlagResa also requires that amount
    ''' to differ from the row's saved value.
    ''' </summary>
    Dim m_flagResa As Boolean = False
    ''' <summary>
    ''' Pilot reservation amount computed so far; saveData writes it into the change set instead of
    ''' into the bound row.
    ''' </summary>
    Dim m_qteRese_piloteResa As Decimal
    ''' <summary>
    ''' Re-entrancy guard so a quantity text change raised during updateQtys does not start a nested
    ''' recalculation.
    ''' </summary>
    Dim m_updatingQty As Boolean = False
#End Region

    ''' <summary>
    ''' Resets the pilot reservation state from the current row. For example, QTEBOOKED 8 and
    ''' QTERESE_PILOTERESA 5 give a fixed part of 3 that calcPilot keeps in every recomputed
    ''' booking.
    ''' </summary>
    Sub initCalcRese()
        EP_BookOrder.Clear()
        m_calcRese = False
        m_qteResaObligee = 0
        ' With no pilot order line (null or not positive), recalculation stays off; m_flagResa and
        ' the pending amount keep whatever values they had.
        If row.IsIDLGNCMDCLIENT_PILOTERESANull OrElse row.IDLGNCMDCLIENT_PILOTERESA <= 0 Then Exit Sub
        m_calcRese = True
        m_qteResaObligee = row.QTEBOOKED - row.QTERESE_PILOTERESA
        m_flagResa = False
        m_qteRese_piloteResa = row.QTERESE_PILOTERESA
    End Sub

#Region "Constructeurs"
    ''' <summary>
    ''' Constructeur
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Order matters here: rights and date formats are set before binding, and loadData needs the
    ''' bindings in place. m_chargement is cleared only afterwards, so events raised while loading
    ''' are ignored.
    ''' </summary>
    Public Sub New(ByVal idlgne As Integer)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        m_idlgne = idlgne
        If Me.DesignMode Then
            Exit Sub
        End If
        initDroits()
        initDTP()
        bind()
        loadData()
        m_chargement = False
    End Sub
#End Region

    ''' <summary>
    ''' In read-only mode, every direct child of tab_main except labels and buttons is disabled.
    ''' Controls nested inside containers follow their container's Enabled state.
    ''' </summary>
    Private Sub initDroits()
        Dim droits = Module_UserRights.GetUserRights(Module_UserRights.eCategories.Category_Receipt)
        If droits.R_Modify = False Then
            m_modeouverture = SPM_Core.Module1.ModeOuverture.Lecture
            Dim ctrl As Control
            For Each ctrl In tab_main.Controls
                If (TypeOf (ctrl) Is Label) OrElse (TypeOf (ctrl) Is Button) Then Continue For
                ctrl.Enabled = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' Has side effects on the row: it pushes edits that the bindings do not carry, then commits
    ''' pending binding edits, so that GetChanges reflects what the user did. Any of the four
    ''' sources (data set changes, certificate, cost flag, inspection flag) counts as a
    ''' modification.
    ''' </summary>
    Public Function isModified() As Boolean
        Dim new_qte As Decimal
        Dim qteOk As Boolean = Decimal.TryParse(tbx_baseQty.Text, new_qte)
        Dim row = DirectCast(m_item.general.TBL_LGNE.Rows(0), dts_receiptEntry.TBL_LGNERow)
        ' The row is written only when the value really differs, so that an unchanged quantity
        ' does not mark the row as modified.
        If qteOk AndAlso Not new_qte = row.QTEUOMBASE Then row.QTEUOMBASE = new_qte

        ' An unchecked picker means "no date"; the binding cannot express that, so the column is
        ' nulled here.
        If dtp_manuf.Checked = False AndAlso Not row.IsDATEFABNull Then
            row.SetDATEFABNull()
        End If
        If dtp_cure.Checked = False AndAlso Not row.IsDATESORTIENull Then
            row.SetDATESORTIENull()
        End If
        If dtp_exp.Checked = False AndAlso Not row.IsDATEPEREMPTIONNull Then
            row.SetDATEPEREMPTIONNull()
        End If

        ' Validate and EndEdit push the focused control's value and the current edit into the data
        ' set before changes are checked.
        Me.Validate()
        bind_lgne.EndEdit()
        If Not m_item.general.GetChanges Is Nothing Then Return True
        If Not m_item.cert Is Nothing AndAlso m_item.cert.isModified Then Return True
        If m_item.saveFrais Then Return True
        If m_item.saveInspection Then Return True

        Return False
    End Function

    Private Sub frm_ReceiptEntry_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Module1.DebutAttente()
        ' Yes saves and then closes, Cancel keeps the form open, and No closes and drops the
        ' edits.
        If Not isModified() Then
            Module1.FinAttente(False)
        Else
            Module1.FinAttente(False)
            Dim ret As DialogResult = MessageBox.Show(Module1.ressource.GetString("Question_SaveBeforeClosing"), Text, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If ret = Windows.Forms.DialogResult.Yes Then
                saveData()
                Module1.FinAttente(False)
            ElseIf ret = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Module1.FinAttente(False)
            Else
                Module1.FinAttente(False)
            End If
        End If
    End Sub

#Region "Chargement données"
    Private Sub bind()
        ' A null date leaves its picker as it is, as .NET's formatting does (updateDates unchecks it); Mono's binding threw.
        For Each Dtp As DateTimePicker In {dtp_manuf, dtp_cure, dtp_exp, dtp_physically, dtp_importDoc}
            AddHandler Dtp.DataBindings("Value").Format, Sub(s, a) If IsDBNull(a.Value) Then a.Value = DirectCast(DirectCast(s, Binding).Control, DateTimePicker).Value
        Next
        ' Currency and condition combos both read from the shared standard-data source.
        bind_devise.DataSource = Module1.DonneesStandard
        bind_condition.DataSource = Module1.DonneesStandard
    End Sub

    ''' <summary>
    ''' All six pickers display dates in the user-defined format of the application's date cell.
    ''' </summary>
    Private Sub initDTP()
        Dim format As String = Module1.DateCell.UserDefinedFormat
        dtp_manuf.Format = DateTimePickerFormat.Custom
        dtp_cure.Format = DateTimePickerFormat.Custom
        dtp_exp.Format = DateTimePickerFormat.Custom
        DateTimePicker4.Format = DateTimePickerFormat.Custom
        dtp_physically.Format = DateTimePickerFormat.Custom
        dtp_importDoc.Format = DateTimePickerFormat.Custom
        dtp_manuf.CustomFormat = format
        dtp_cure.CustomFormat = format
        dtp_exp.CustomFormat = format
        DateTimePicker4.CustomFormat = format
        dtp_physically.CustomFormat = format
        dtp_importDoc.CustomFormat = format
    End Sub

    Private Sub loadData()
        Module1.DebutAttente()
        m_item = SPM_Core.Module1.rs_Receipt.getReceiptEntryResult(m_idlgne)
        ' bind_lgne must get its data source first, because the row property reads
        ' bind_lgne.Current for everything below.
        bind_lgne.DataSource = m_item.general

        ' Units are listed for the line's part (IDREF); updateQtys later reads the VALEUR column
        ' of the selected unit from m_dtsUom.
        Dim dtsUom = SPM_Core.Module1.rs_PN.getListUOMs(row.IDREF)
        cbx_uom.DataSource = dtsUom.Tables(0)
        cbx_uom.DisplayMember = "libelle"
        cbx_uom.ValueMember = "id"
        m_dtsUom = dtsUom

        ' Stores are listed for the part, the site and the current user; the store combo goes
        ' through m_bind_store so that updateBin can read its current row.
        Dim dts = Module1.webStore.getListeReception(row.IDREF, row.IDSITE, "LIST_STORERECE", Nothing, Module1.User.IDUser, True)
        m_bind_store.DataSource = dts.Tables(0)
        cbx_depot.DataSource = m_bind_store
        cbx_depot.DisplayMember = "Depot"
        cbx_depot.ValueMember = "idTiers"

        UsR_PictureList1.initLgne(m_idlgne, row.IDREF, False)
        updateDates()
        updateAvailableForSaleState()
        updateBin()
        updateAlertVisibility()
        setTitle()
        setCertifs()
        setFrais()
        initCalcRese()
        ' Accepting changes last means that values set while loading are not reported by
        ' isModified as user edits.
        m_item.general.AcceptChanges()
        Module1.FinAttente(False)
    End Sub

    Private Sub updateDates()
        dtp_manuf.Checked = Not row.IsDATEFABNull
        dtp_cure.Checked = Not row.IsDATESORTIENull
        dtp_exp.Checked = Not row.IsDATEPEREMPTIONNull
        ' The received-physically and import-document pickers are shown only when the row has
        ' those values.
        dtp_physically.Visible = Not row.IsDATEPHYSICALLYRECEIVEDNull
        dtp_importDoc.Visible = Not row.IsIMPORTDOCUMENTNull
    End Sub

    Private Sub updateAlertVisibility()
        EP_DIS.Clear()
        If row.ISDISCREPANCY Then
            EP_DIS.SetError(cbx_uom, "Discrepancy")
        End If
    End Sub

    ''' <summary>
    ''' Builds the caption from PN, then SN, BN and internal number, skipping null or empty parts.
    ''' For example, PN "A1", SN null and BN "B7" give "Item -- A1 - B7".
    ''' </summary>
    Private Sub setTitle()
        Dim str As String = "Item -- "
        str &= row.PN

        If Not row.IsSNNull AndAlso row.SN <> "" Then
            str &= " - " & row.SN
        End If

        If Not row.IsBNNull AndAlso row.BN <> "" Then
            str &= " - " & row.BN
        End If

        If Not row.IsINTERNALNUMBERNull AndAlso row.INTERNALNUMBER <> "" Then
            str &= " - " & row.INTERNALNUMBER
        End If

        Text = str
    End Sub
#End Region

#Region "Sauvegarde données"
    ''' <summary>
    ''' Does nothing when isModified finds no edits, and stops with a message when validation fails.
    ''' Otherwise it builds a separate CReceiptEntry that holds only what must be sent.
    ''' </summary>
    Private Sub saveData()
        If Not isModified() Then Exit Sub
        If Not validateData() Then
            MessageBox.Show(Module1.GetLocalStr("Message_CantBeSaved"), Text, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        Module1.DebutAttente()
        Dim item_save As New TalvoVia.CReceipt.CReceiptEntry(m_idlgne)
        ' Only the changed rows are sent; this is Nothing when the data set has no pending
        ' changes.
        item_save.general = m_item.general.GetChanges
        item_save.updateRese = isFlagResa()
        If Not item_save.general Is Nothing Then
            ' The pending pilot amount goes only into the change set, so the bound row keeps the
            ' saved value that isFlagResa compares against.
            DirectCast(item_save.general.TBL_LGNE.Rows(0), dts_receiptEntry.TBL_LGNERow).QTERESE_PILOTERESA = m_qteRese_piloteResa
        End If

        ' The certificate is sent as a copy whenever one exists, whether or not it changed.
        If Not m_item.cert Is Nothing Then item_save.cert = m_item.cert.Copy

        If m_item.saveFrais Then
            item_save.saveFrais = True
            item_save.Frais = m_item.Frais
        End If

        If m_item.saveInspection Then
            item_save.saveInspection = True
            item_save.inspectionList = m_item.inspectionList
            ' Saving an inspection needs line data, so the whole data set is sent when it had no
            ' changes of its own.
            If item_save.general Is Nothing Then item_save.general = m_item.general
        End If

        SPM_Core.Module1.rs_Receipt.saveReceiptEntry(Module1.User.IDUser, item_save)
        ' After the service call, the local state is marked clean so that isModified returns False
        ' until the next edit.
        m_item.general.AcceptChanges()
        m_item.saveFrais = False
        m_item.saveInspection = False
        Module1.FinAttente(False)

        ' An inspection save, a modified certificate or a changed pilot reservation causes a
        ' reload, which picks up the stored values.
        If item_save.saveInspection OrElse (Not m_item.cert Is Nothing AndAlso m_item.cert.isModified()) OrElse m_flagResa Then loadData()
    End Sub

    Private Function validateData() As Boolean
        EP.Clear()
        Dim ok As Boolean = True

        ' A line that is marked serialised, or has no flag, needs a serial number that is not
        ' already in stock; the check passes the line id and part id along with the number.
        If row.IsSERIALISENull OrElse row.SERIALISE Then

            If row.IsSNNull OrElse row.SN = "" Then
                EP.SetError(tbx_sn, Module1.GetLocalStr("Various_FieldCompulsory"))
                ok = False
            Else
                If SPM_Core.Module1.rs_Receipt.isSerialNumberUserInStock(row.SN, row.IDLGNE, row.IDREF) Then
                    EP.SetError(tbx_sn, Module1.GetLocalStr("Error_SerialNumUsed"))
                    ok = False
                End If
            End If


        End If
        Dim availQty As Decimal
        ' The available quantity must parse as a decimal and be zero or more; updateQtys can make
        ' it negative when bookings exceed the stock.
        If Not Decimal.TryParse(tbx_availableQty.Text, availQty) OrElse availQty < 0 Then
            EP.SetError(tbx_availableQty, Module1.GetLocalStr("Error_PositiveValue"))
            ok = False
        End If
        ' On any failure, the main tab is brought forward so the error icons can be seen.
        If Not ok Then TabControl1.SelectedTab = tab_main

        Return ok
    End Function
#End Region

#Region "controles"
    ''' <summary>
    ''' Current receipt line row of bind_lgne; it is valid only after loadData has set the data
    ''' source.
    ''' </summary>
    Private ReadOnly Property row() As dts_receiptEntry.TBL_LGNERow
        Get
            Return DirectCast(DirectCast(bind_lgne.Current, DataRowView).Row, dts_receiptEntry.TBL_LGNERow)
        End Get
    End Property
#End Region

    'ouvre un bon de réception
    Private Sub btn_rf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_rf.Click
        ' Opens the receipt document this line belongs to, found by its document number.
        Module1.m_MDI.openByNumdoc(TalvoVia.TypeDocument.RECEPTION, row.NUMDOC)
    End Sub

    Private Sub btn_pn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_pn.Click
        Module1.DebutAttente()
        Dim frm As New FRM_PN
        frm.IDPN = row.IDREF
        frm.MdiParent = Module1.m_MDI
        ' The part form is shown only when its open call reports success.
        If frm.open() Then frm.Show()
        Module1.FinAttente(False)

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Nothing happens when the line has no origin order.
        If row.IsORIGIN_ORDERNull OrElse row.ORIGIN_ORDER = "" Then Exit Sub
        Module1.m_MDI.openByNumdoc(row.ORIGIN_ORDER)
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If row.IsDEST_ORDERNull OrElse row.DEST_ORDER = "" Then Exit Sub
        Module1.m_MDI.openByNumdoc(row.DEST_ORDER)

    End Sub

    ''' <summary>
    ''' Store changes during loading are ignored; loadData calls updateBin itself.
    ''' </summary>
    Private Sub cbx_depot_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbx_depot.SelectedValueChanged
        If m_chargement Then
            Exit Sub
        End If
        updateBin()


    End Sub

    Private Sub updateBin()
        If m_bind_store.Current Is Nothing Then Exit Sub

        ' This local row is the selected store's data row, which hides the form's row property;
        ' its "localisation" column fills the bin box.
        Dim row = DirectCast(m_bind_store.Current, DataRowView).Row
        tbx_bin.Text = row.Item("localisation")
    End Sub

#Region "IMdiDocument"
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

    Public Sub RefreshDocument() Implements I_MdiDocument.RefreshDocument
        ' Refreshing fetches the line again and replaces m_item, so unsaved edits are lost.
        loadData()
    End Sub

    Public Sub SaveDocument() Implements I_MdiDocument.SaveDocument
        ' Asks only when there is something to save; a No answer keeps the edits in the form.
        If Not Me.isModified Then Exit Sub
        Module1.FinAttente(False)
        Dim ret As DialogResult = MessageBox.Show(Module1.ressource.GetString("Question_Save"), Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If ret = Windows.Forms.DialogResult.Yes Then
            saveData()
        End If

    End Sub

#End Region


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim c As CCert = m_item.cert

        ' The dialog works in the form's open mode, and its result replaces the certificate only
        ' when it returns OK.
        Dim frm As New frm_certifs(c, m_modeouverture, True)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            m_item.cert = frm.Certif
            setCertifs()
        End If
        frm.Dispose()
    End Sub

    Private Sub setCertifs()
        tbx_certif.Certif = m_item.cert
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' The cost form gets the line currency, the displayed currency text and the exchange rates
        ' for the receipt date, with the time part removed. It opens as a non-modal MDI child, so
        ' its result is handled in frm_cost_closing.
        Dim frm As New FRM_Cost(row.IDDEVISE, cbx_devise.Text, Module1.getExchangeRates(CDate(row.DATERECE.ToShortDateString)))
        frm.FenetreParent = Me
        frm.MdiParent = Module1.m_MDI
        frm.Mode = m_modeouverture
        If Not m_item.Frais Is Nothing Then frm.GetSetFrais = m_item.Frais
        AddHandler frm.FormClosing, AddressOf frm_cost_closing
        frm.open()
    End Sub

    ''' <summary>
    ''' Runs when the cost form closes. Only a Yes result is applied, and saveFrais is set only when
    ''' the form reports a change. setFrais then rebuilds the total manager using the new costs.
    ''' </summary>
    Private Sub frm_cost_closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        Dim frm As FRM_Cost = DirectCast(sender, FRM_Cost)
        If frm.DialogResult = Windows.Forms.DialogResult.Yes Then
            Dim CurrencyService = New CFraisManager
            CurrencyService.Frais = m_item.Frais
            CurrencyService.Converter = New CConversionDevise()
            CurrencyService.IdDeviseTotal = row.IDDEVISE
            CurrencyService.ExchangeRateDate = row.DATERECE
            tbx_frais.FraisManager = CurrencyService

            m_item.Frais = frm.GetSetFrais
            If frm.Changement Then m_item.saveFrais = True
            setFrais()
        End If
    End Sub

    ''' <summary>
    ''' Shows the costs and, when there are any, attaches a manager that converts them to the line
    ''' currency at the receipt date.
    ''' </summary>
    Private Sub setFrais()
        tbx_frais.Frais = m_item.Frais

        If Not m_item.Frais Is Nothing Then
            Dim CurrencyService = New CFraisManager
            CurrencyService.Frais = m_item.Frais
            CurrencyService.Converter = New CConversionDevise()
            CurrencyService.IdDeviseTotal = row.IDDEVISE
            CurrencyService.ExchangeRateDate = row.DATERECE
            tbx_frais.FraisManager = CurrencyService
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim frm As New FRM_INSPECTIONLIST("R"c, row.IDSITE, False, row.PN)
        ' With no inspections and no discrepancy, the form starts from an empty list; otherwise it
        ' edits a copy, so a cancelled edit leaves m_item unchanged.
        If m_item.inspectionList.Inspections Is Nothing AndAlso m_item.inspectionList.Discrepancy Is Nothing Then
            frm.getSetInspectionList = New CInspectionList
        Else
            frm.getSetInspectionList = Module1.CopyObject(m_item.inspectionList)
        End If
        frm.Mode = m_modeouverture
        ' A corrected discrepancy that entered stock opens read-only when the base and stock
        ' quantities differ. For example, base 10 and stock 8 give Lecture. Decimal.Parse throws
        ' if either box holds text that does not parse.
        If Not m_item.inspectionList.Discrepancy Is Nothing AndAlso m_item.inspectionList.Discrepancy.Correction.IDOperateurCorrection > 0 Then
            'Cette inspection a été corrigée
            If m_item.inspectionList.Discrepancy.Correction.EntreeEnStock Then
                If Not Decimal.Parse(tbx_baseQty.Text) = Decimal.Parse(tbx_stockQty.Text) Then
                    frm.Mode = SPM_Core.Module1.ModeOuverture.Lecture
                End If
            End If
        End If
        frm.MdiParent = Module1.m_MDI
        AddHandler frm.FormClosing, AddressOf FRM_INSPECTIONLIST_Closing
        If frm.open Then frm.Show()
    End Sub

    Private Sub FRM_INSPECTIONLIST_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        Dim frmToClose As FRM_INSPECTIONLIST = CType(sender, FRM_INSPECTIONLIST)
        ' Only a changed list with an OK result is applied. The line's discrepancy number is then
        ' aligned with the list's discrepancy, and saveInspection is flagged.
        If Not frmToClose.Changement Then Exit Sub
        If frmToClose.DialogResult = Windows.Forms.DialogResult.OK Then
            Dim index As Integer
            Dim InspectionList As CInspectionList

            index = frmToClose.IndexLigne
            InspectionList = CType(frmToClose.getSetInspectionList, CInspectionList)
            m_item.inspectionList = frmToClose.getSetInspectionList
            'MAJ info AlerteEAR
            If row.IsDISCREPANCYNull = False AndAlso row.DISCREPANCY <> "" Then
                'On était déjà en alerte EAR.
                If row.DISCREPANCY <> m_item.inspectionList.Discrepancy.Numero Then row.DISCREPANCY = m_item.inspectionList.Discrepancy.Numero
            Else
                'On passait pas en mode alerte EAR.
                row.DISCREPANCY = m_item.inspectionList.Discrepancy.Numero
            End If
            ' The discrepancy icon is cleared when the list's discrepancy state turns False.
            If CInspectionList.getDiscrepancyState(m_item.inspectionList) = False Then 'On a validé la reception reserve
                EP_DIS.Clear()
            End If
            m_item.saveInspection = True
            ' When the correction does not enter stock, the shipped quantity becomes the base
            ' quantity, so the recalculated stock is zero. For example, base 10 gives shipped 10
            ' and stock 0.
            If m_item.inspectionList.Discrepancy.Correction.EntreeEnStock = False Then 'On supprime les reserves donc la quantité entrée sur le stock réduit
                tbx_shippedQty.Text = tbx_baseQty.Text
                updateQtys()
            End If

        End If

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_book.Click
        ' Booking is blocked while a recomputed pilot reservation is unsaved, because the booking
        ' form would see the old quantities.
        If isFlagResa() Then
            MessageBox.Show(Module1.GetLocalStr("Error_MustSave"), Text, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Else
            Dim frm As New FRM_BookingParts(row.IDLGNE)
            frm.Show()
        End If

    End Sub

    ''' <summary>
    ''' The for-sale checkbox is enabled only when the base and available quantities both parse and
    ''' are equal. For example, 5 and 5 enable it, and 5 and 3 disable it.
    ''' </summary>
    Private Sub updateAvailableForSaleState()
        Dim availableqty As Decimal = 0
        Dim avforsaleqty As Decimal = 0

        If Not Decimal.TryParse(tbx_baseQty.Text, availableqty) OrElse Not Decimal.TryParse(tbx_availableQty.Text, avforsaleqty) Then
            CHK_AVAILABLE_FOR_SALE.Enabled = False
        Else
            CHK_AVAILABLE_FOR_SALE.Enabled = availableqty = avforsaleqty
        End If
    End Sub

    Private Sub tbx_availableQty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbx_availableQty.TextChanged
        updateAvailableForSaleState()
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbx_qty.TextChanged
        If m_updatingQty Then Exit Sub
        m_updatingQty = True
        updateQtys()
        m_updatingQty = False
    End Sub

    ''' <summary>
    ''' Derives the quantities from the entered quantity and the selected unit. Entry 12 with factor
    ''' 4 gives base 3; with shipped 1, stock is 2; with 0.5 booked, 1.5 is available. It does
    ''' nothing while loading.
    ''' </summary>
    Private Sub updateQtys()
        If m_chargement Then Exit Sub

        Dim new_qteEntry As Decimal
        Dim qtebase As Decimal
        Dim new_qteStock As Decimal
        Dim availableQty As Decimal


        ' Text that does not parse leaves the entry quantity at 0.
        Decimal.TryParse(tbx_qty.Text, new_qteEntry)
        ' The unit factor is the VALEUR of the unit row whose ID matches the combo value; a factor
        ' of zero or less clears the derived boxes instead of dividing.
        Dim facteur As Decimal = m_dtsUom.Tables(0).Select("ID = " & cbx_uom.SelectedValue)(0).Item("VALEUR")
        If facteur <= 0 Then
            tbx_baseQty.Text = ""
            tbx_stockQty.Text = ""
            tbx_availableQty.Text = ""
            Exit Sub
        End If

        qtebase = new_qteEntry / facteur
        new_qteStock = qtebase - Decimal.Parse(tbx_shippedQty.Text)
        calcPilot(new_qteStock)
        ' Available quantity is computed after calcPilot, so it already reflects any booked
        ' quantity that calcPilot changed.
        availableQty = new_qteStock - row.QTEBOOKED

        tbx_baseQty.Text = qtebase
        tbx_stockQty.Text = new_qteStock
        tbx_availableQty.Text = availableQty
        ' QTE is written only on a real change, to avoid marking the row as modified.
        If row.QTE <> new_qteEntry Then
            row.QTE = new_qteEntry
        End If


    End Sub

    ''' <summary>
    ''' Recomputes the pilot reservation from the new stock, capped by what is still left to reserve
    ''' and floored at zero. For example, fixed part 3 and remaining 5 give: stock 10 gives
    ''' min(7,5)=5; stock 4 gives 1; stock 2 gives -1, which becomes 0.
    ''' </summary>
    Private Sub calcPilot(ByVal qteStock As Decimal)
        If Not m_calcRese Then Exit Sub
        Dim new_rese_piloteResa As Decimal
        new_rese_piloteResa = Math.Min(qteStock - m_qteResaObligee, row.QTERESTEARESERVER_PILOTERESA)

        If new_rese_piloteResa < 0 Then new_rese_piloteResa = 0
        ' An unchanged amount leaves the flag, the warning and QTEBOOKED as they are.
        If new_rese_piloteResa = m_qteRese_piloteResa Then Exit Sub
        m_qteRese_piloteResa = new_rese_piloteResa
        m_flagResa = True
        ' The warning on the book button shows only while the amount differs from the saved one;
        ' returning to the saved value clears it.
        If isFlagResa() Then
            EP_BookOrder.SetError(btn_book, Module1.GetLocalStr("item_bookWillChange"))
        Else
            EP_BookOrder.Clear()
        End If
        ' The booked total is the new pilot amount plus the fixed part; in the stock 4 example
        ' above, that is 1 + 3 = 4.
        row.QTEBOOKED = m_qteRese_piloteResa + m_qteResaObligee
    End Sub

    Private Function isFlagResa() As Boolean
        ' True only when calcPilot has run and its amount differs from the row's saved pilot
        ' reservation, which the form itself never changes.
        Return m_flagResa AndAlso m_qteRese_piloteResa <> row.QTERESE_PILOTERESA
    End Function

    Private Sub cbx_uom_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbx_uom.SelectedValueChanged
        updateQtys()
    End Sub

    Private Sub frm_Item_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs after loading has finished, so a change to the quantity text goes through
        ' updateQtys. initCalcRese then resets the pilot state and the booking warning from the
        ' row.
        tbx_qty.Text = row.QTE
        initCalcRese()

    End Sub
End Class
