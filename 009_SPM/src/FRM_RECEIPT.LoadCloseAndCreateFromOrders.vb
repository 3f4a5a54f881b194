' Opens, loads and closes a receipt form, and fills a new receipt from a repair order, an exchange
' order or a stock import. While ChargementEnCours is True, the shared change handler does not set
' Changement, so loading and programmatic fills do not count as user edits. Each fill method
' removes the non-group sheet rows and appends the fetched lines to Reception.Lignes. It then
' redisplays them, copies header values into the combos and sets Changement so that closing asks
' to save. The Closing handler can cancel with DialogResult Abort, and FormClosing then skips the
' document-number call to m_numTools.
Imports TalvoVia

Partial Public Class FRM_RECEIPT
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, IDoc

#Region "Déclaration des varariables"


#End Region

    ''' <summary>
    ''' Saves the current loading flag and restores it afterwards, so the combo and field events
    ''' raised by the forced setRFType do not mark the document as changed. A call made during a
    ''' load still leaves the flag True.
    ''' </summary>
    Public Sub ChangeReceiptType(ByVal RFtype As SPM.ReceiptType)
        Dim tmp As Boolean = ChargementEnCours
        ChargementEnCours = True
        setRFType(RFtype, True) 'Forcé
        ChargementEnCours = tmp
    End Sub

    Private Sub FRM_RECEIPT_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    ''' <summary>
    ''' Needs MdiParent and Reception to be set. If a sibling receipt window already shows the same
    ''' IDReception, this instance is disposed, the existing one is activated and restored if
    ''' minimized, and False is returned. Otherwise this form is shown and True is returned, so
    ''' callers should not call Show again.
    ''' </summary>
    Public Function open() As Boolean

        Dim elt As Form

        For Each elt In MdiParent.MdiChildren
            'Si c'est une fenetre enfant et que l'id est identique à la reception chargée, on active la fenetre
            If TypeOf elt Is FRM_RECEIPT And Not elt Is Me Then
                Dim frm As FRM_RECEIPT = CType(elt, FRM_RECEIPT)
                If frm.Reception.IDReception = Me.Reception.IDReception Then

                    elt = Nothing

                    Me.Dispose()

                    frm.Activate()

                    If frm.WindowState = Windows.Forms.FormWindowState.Minimized Then frm.WindowState = Windows.Forms.FormWindowState.Normal

                    Return False
                End If
            End If
        Next
        elt = Nothing
        Me.Show()
        Return True
    End Function

    ''' <summary>
    ''' Does nothing on a forced close or when DialogResult is Abort. Abort is what
    ''' FRM_RECEIPT_Closing sets when it cancels the close, so the number is not handled for a close
    ''' that did not happen.
    ''' </summary>
    Private Sub FRM_RECEIPT_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If m_forceClose Then Exit Sub

        If Me.DialogResult = Windows.Forms.DialogResult.Abort Then Exit Sub
        If Not m_numTools Is Nothing Then
            'Incrément du numéro de document si c'est un nouveau docment et qu'il a été enregistré ou si l'utilisateur a choisie de ne pas enregistrer
            m_numTools.onDocClose(CInt(CBX_SITE.SelectedValue), Reception.Numero, ModeOuverture)
        End If
    End Sub

    ''' <summary>
    ''' Maps the selected receipt-type id from the combo to m_rfType. Any value that matches none of
    ''' the constants, including an empty selection, falls back to Standard.
    ''' </summary>
    Private Sub initReceiptType()

        Select Case CInt(CBX_RECEIPTTYPE.SelectedValue)
            Case Module1.DonneesStandard.Constantes.Receipt_Type_idRepairOrder
                m_rfType = SPM.ReceiptType.RepairOrder
            Case Module1.DonneesStandard.Constantes.Receipt_Type_idRepairReq
                m_rfType = SPM.ReceiptType.RepairReq
            Case Module1.DonneesStandard.Constantes.Receipt_Type_idPurchase
                m_rfType = SPM.ReceiptType.Purchase
            Case Module1.DonneesStandard.Constantes.Receipt_Type_idExcClient
                m_rfType = SPM.ReceiptType.ExchangeClient
            Case Module1.DonneesStandard.Constantes.Receipt_Type_idExcFour
                m_rfType = SPM.ReceiptType.ExchangeOrder
            Case Module1.DonneesStandard.Constantes.Receipt_Type_idWorkOrder
                m_rfType = SPM.ReceiptType.WorkOrder
            Case Else
                m_rfType = SPM.ReceiptType.Standard
        End Select
    End Sub

    ''' <summary>
    ''' Runs with the loading flag set, so filling the fields does not set Changement. The mode
    ''' decided here chooses between loading an existing or DN-based receipt and setting up a blank
    ''' new one.
    ''' </summary>
    Private Sub FRM_RECEIPT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Module1.DebutAttente()
        ChargementEnCours = True

        InitStyle(Me)

        ' For any mode other than creation, the user's rights decide the mode. The
        ' "Category_Receipt" row gives MODIFICATION when its MODIFIER column is True and
        ' CONSULTATION otherwise. If that row is absent, the mode the caller passed is kept.
        If Not ModeOuverture = SPM_Core.Module1.ModeOuverture.CREATION Then
            For i As Integer = 0 To SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                Dim row As DataRow = SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(i)
                Select Case row("LIBELLE")
                    Case "Category_Receipt"
                        If CType(SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(i)("MODIFIER"), Boolean) Then
                            ModeOuverture = SPM_Core.Module1.ModeOuverture.MODIFICATION
                        Else
                            ModeOuverture = SPM_Core.Module1.ModeOuverture.CONSULTATION
                        End If
                End Select
            Next
        End If

        InitChampsObligatoires()

        InitMenuExtender(MenuExtender1)

        AfficheIcones()

        ChargementToolTip()


        InitFormatDateHeure_DTP_Date()

        InitCombos()

        If Not ModeOuverture = SPM_Core.Module1.ModeOuverture.CREATION Then
            Dim CreationFromDN = False

            ' A nonzero m_idExp comes from SetModeOuvertureForCreateFromDN. The header is read
            ' from the DN, the form switches to creation mode, and Changement is set so the new
            ' receipt is offered for saving on close.
            If Not m_idExp = 0 Then
                GetGeneralInfosFromDN()
                CreationFromDN = True
                ModeOuverture = SPM_Core.Module1.ModeOuverture.CREATION
                Changement = True
            Else
                GetGeneralInfos()
            End If


            GetPOInfos()

            miseenformespread()

            ' Exchange rates are taken for the receipt's date only. The ToShortDateString round
            ' trip drops the time of day.
            TauxChange = getExchangeRates(CDate(Reception.DateReception.ToShortDateString))

            AfficheGeneralInfos(CreationFromDN)

        Else

            miseenformespread()

            Dim time As Date = Date.Now
            Me.DTP_DATE.Value = time
            Me.DTP_CUSTOMSDATE.Value = time

            ' A new receipt uses today's date for both date pickers and for the exchange-rate
            ' lookup.
            TauxChange = getExchangeRates(CDate(time.ToShortDateString))

            ' A document number is assigned only in the creation branch. Existing receipts keep
            ' the number they were loaded with.
            InitDocNumber()
        End If

        InitMenus()

        InitModeOuverture()


        ChargementEnCours = False

        ' m_rfType is derived from the receipt-type combo value set while loading.
        initReceiptType()
        updateTabs(False)
        Module1.FinAttente(False)

    End Sub

    ''' <summary>
    ''' Call this before the form loads. Setting MODIFICATION makes Load take the non-creation
    ''' branch, where the nonzero idExp turns the form into a new receipt built from the DN.
    ''' </summary>
    Public Sub SetModeOuvertureForCreateFromDN(ByVal idExp As Integer)
        m_idExp = idExp
        ModeOuverture = SPM_Core.Module1.ModeOuverture.MODIFICATION
    End Sub

    Private Sub FRM_RECEIPT_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        If m_forceClose Then Exit Sub

        ' Clears any Abort left by an earlier cancelled close attempt, so FormClosing does not
        ' wrongly skip the document-number handling this time.
        Me.DialogResult = Windows.Forms.DialogResult.None

        ' Each child window is closed first. If a child ends with Abort, its own close was
        ' refused, so this close is cancelled too and marked Abort.
        For Each f As Form In FenetresEnfants
            f.Activate()
            f.Close()
            If f.DialogResult = Windows.Forms.DialogResult.Abort Then
                e.Cancel = True
                Me.DialogResult = Windows.Forms.DialogResult.Abort

                Exit Sub
            End If
        Next

        ' Takes the receipt spread out of edit mode before the unsaved-changes check and any save.
        FPS_RECEIPT.EditMode = False

        ' Three outcomes: Yes saves, and a failed save cancels the close with Abort; Cancel
        ' cancels with Abort; No leaves DialogResult as No and lets the form close without saving.
        If Changement Then

            Me.DialogResult = DialogResult.No

            Dim reponse As Windows.Forms.DialogResult = MessageBox.Show(ressource.GetString("Question_SaveBeforeClosing"), ressource.GetString("Title_Receipt"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

            If reponse = Windows.Forms.DialogResult.Yes Then
                If Not EnregistreReceipt(False) Then
                    e.Cancel = True
                    DialogResult = Windows.Forms.DialogResult.Abort
                Else
                    DialogResult = Windows.Forms.DialogResult.Yes
                End If
            ElseIf reponse = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                DialogResult = Windows.Forms.DialogResult.Abort
            End If

        End If

    End Sub

    ''' <summary>
    ''' One handler for all editable header fields. Any user edit outside loading marks the receipt
    ''' as changed.
    ''' </summary>
    Private Sub TBX_NUMBER_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBX_AWB.TextChanged, CBX_FORWARDAGENT.SelectedIndexChanged, DTP_DATE.ValueChanged, TBX_IMPORTDOC.TextChanged, TBX_BOE.TextChanged, TBX_NUMBER.TextChanged, DTP_CUSTOMSDATE.ValueChanged, TBX_ITEM.TextChanged, CBX_PRIORITYLEVEL.SelectedIndexChanged, RTB_COMMENT.TextChanged, TBX_SUPPCOC.TextChanged, dtp_physically.ValueChanged

        If Not ChargementEnCours Then Changement = True


    End Sub

    Private Sub BTN_ORDER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_ORDER.Click
        ' With a linked purchase order, that order is opened for modification. Without one, a list
        ' of orders awaiting receipt opens in list mode, and FRM_LISTE_PO_Closing is attached to
        ' run when that list closes.
        If Reception.IDCmdFournisseur > 0 Then
            Dim frmCmd As New FRM_PO(SPM_Core.Module1.ModeOuverture.Modification, Reception.IDCmdFournisseur)

            frmCmd.MdiParent = Module1.m_MDI

            If frmCmd.open Then frmCmd.Show()

        Else
            Dim LP As FRM_NewList = FRM_NewList.Open(New CListInfos_PO(CListInfos_PO.ETypeListePO.POAttenteDeReception))
            LP.ModeListe = True
            AddHandler LP.FormClosing, AddressOf FRM_LISTE_PO_Closing
        End If

    End Sub


#Region "RO"

    ''' <summary>
    ''' Turns the form into a repair-order receipt. The type is forced while loading, the order
    ''' number and id are stored, the lines are rebuilt from the order, and the header is copied
    ''' from Commande.
    ''' </summary>
    Public Sub CreateRF_FromRepOrd(ByVal numero As String, ByVal idRO As Integer)

        ChargementEnCours = True

        setRFType(SPM.ReceiptType.RepairOrder, True)

        tbx_ro.Text = numero
        Reception.IDREP_CmdFour = idRO

        Try

            ' Each row that LigneGroupe reports as not a group row goes through
            ' SupprimerLigneReception before the sheet is emptied.
            If Not Reception.Lignes Is Nothing Then
                For i As Integer = 0 To Me.FPS_RECEIPT_Sheet1.RowCount - 1
                    If Not LigneGroupe(i, Me.FPS_RECEIPT_Sheet1) Then
                        SupprimerLigneReception(Me.FPS_RECEIPT_Sheet1, i)
                    End If
                Next
            End If

            Me.FPS_RECEIPT_Sheet1.RowCount = 0

            InitConstantes()

            ' Fetches the receipt lines prepared from the repair order for the current user.
            Dim array As CLigneReceipt() = webReceipt.getInfosLigneFromRepOrd(Reception.IDREP_CmdFour, "RECEIPT_PN", User.IDUser)
            If Not array Is Nothing Then

                Dim idx As Integer

                ' The new lines are appended after any existing ones. For example, if Lignes has
                ' upper bound 2 and the array has 4 items (upper bound 3), idx is 3. The ReDim
                ' gives upper bound 6, and CopyTo fills slots 3 to 6.
                If Reception.Lignes Is Nothing Then
                    idx = 0
                Else
                    idx = Reception.Lignes.GetUpperBound(0) + 1
                End If

                ReDim Preserve Reception.Lignes(idx + array.GetUpperBound(0))

                array.CopyTo(Reception.Lignes, idx)

                array = Nothing

                AfficheLignes(True, 0, Nothing)

            End If

            ' The forward agent, supplied-material flag, priority and site below are read from
            ' Commande after GetRepOrdInfos runs.
            GetRepOrdInfos()
            Reception.IDTransitaire = Commande.idTransitaire
            Me.CBX_FORWARDAGENT.SelectedValue = Reception.IDTransitaire
            Reception.cust_suppliedMaterial = Commande.tearDownReport

            Reception.IDCriticite = Commande.IDCriticite

            If Not Reception.IDCriticite = 0 Then

                ' Each item is selected in turn until SelectedValue equals the order's priority
                ' id. If none matches, the last item stays selected.
                For Each obj As Object In CBX_PRIORITYLEVEL.Items
                    CBX_PRIORITYLEVEL.SelectedItem = obj
                    If CBX_PRIORITYLEVEL.SelectedValue = Reception.IDCriticite Then
                        Exit For
                    End If
                Next
            End If

            Reception.IDSite = CInt(Commande.IDSite)

            If Not Reception.IDSite = 0 Then

                For Each obj As Object In CBX_SITE.Items
                    CBX_SITE.SelectedItem = obj
                    If CBX_SITE.SelectedValue = Reception.IDSite Then
                        Exit For
                    End If
                Next

            End If

            UpdateMenuContextAdd()

        Catch ex As Exception
            ' The error is shown and the method carries on. The loading flag is still reset and
            ' Changement is still set below.
            Dim erreur As New FRM_Erreur(ressource.GetString("Error_GettingReceiptInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Receipt"), FRM_Erreur.MessageErreurIcone.[Error])
            erreur.ShowDialog()
            erreur.Dispose()
        End Try

        ChargementEnCours = False

        ' Marks the filled receipt as unsaved so closing offers to save it.
        Changement = True

    End Sub

#End Region

#Region "EXCHANGE"

    ''' <summary>
    ''' Same sequence as CreateRF_FromRepOrd, but uses the exchange-order type, lines and header
    ''' data.
    ''' </summary>
    Public Sub CreateRF_FromExcOrd(ByVal numero As String, ByVal idEO As Integer)

        ChargementEnCours = True

        setRFType(SPM.ReceiptType.ExchangeOrder, True)

        tbx_eo.Text = numero
        Reception.IDExc_CmdFour = idEO

        Try

            If Not Reception.Lignes Is Nothing Then
                For i As Integer = 0 To Me.FPS_RECEIPT_Sheet1.RowCount - 1
                    If Not LigneGroupe(i, Me.FPS_RECEIPT_Sheet1) Then
                        SupprimerLigneReception(Me.FPS_RECEIPT_Sheet1, i)
                    End If
                Next
            End If

            Me.FPS_RECEIPT_Sheet1.RowCount = 0

            InitConstantes()

            Dim array As CLigneReceipt() = webReceipt.getInfosLigneFromExcOrd(Reception.IDExc_CmdFour, "RECEIPT_PN", User.IDUser)
            If Not array Is Nothing Then

                Dim idx As Integer

                If Reception.Lignes Is Nothing Then
                    idx = 0
                Else
                    idx = Reception.Lignes.GetUpperBound(0) + 1
                End If

                ReDim Preserve Reception.Lignes(idx + array.GetUpperBound(0))

                array.CopyTo(Reception.Lignes, idx)

                array = Nothing

                AfficheLignes(True, 0, Nothing)

            End If

            ' The header values below are read from Commande after GetExcOrdInfos runs.
            GetExcOrdInfos()
            Reception.IDTransitaire = Commande.idTransitaire
            Me.CBX_FORWARDAGENT.SelectedValue = Reception.IDTransitaire
            Reception.cust_suppliedMaterial = Commande.tearDownReport

            Reception.IDCriticite = Commande.IDCriticite

            If Not Reception.IDCriticite = 0 Then

                For Each obj As Object In CBX_PRIORITYLEVEL.Items
                    CBX_PRIORITYLEVEL.SelectedItem = obj
                    If CBX_PRIORITYLEVEL.SelectedValue = Reception.IDCriticite Then
                        Exit For
                    End If
                Next
            End If

            Reception.IDSite = CInt(Commande.IDSite)

            If Not Reception.IDSite = 0 Then

                For Each obj As Object In CBX_SITE.Items
                    CBX_SITE.SelectedItem = obj
                    If CBX_SITE.SelectedValue = Reception.IDSite Then
                        Exit For
                    End If
                Next

            End If

            UpdateMenuContextAdd()

        Catch ex As Exception
            Dim erreur As New FRM_Erreur(ressource.GetString("Error_GettingReceiptInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Receipt"), FRM_Erreur.MessageErreurIcone.[Error])
            erreur.ShowDialog()
            erreur.Dispose()
        End Try

        ChargementEnCours = False

        Changement = True

    End Sub

#End Region

#Region "Import STOCK"

    ''' <summary>
    ''' Builds receipt lines from the stock import result. The receipt type is set through the combo
    ''' while the loading flag is on, and the site comes from the import settings.
    ''' </summary>
    Public Sub CreateRF_FromStockImport(ByVal imp As CWiz_StockImportObject, ByVal dts As DataSet)

        ChargementEnCours = True

        CBX_RECEIPTTYPE.SelectedValue = 2


        Try

            If Not Reception.Lignes Is Nothing Then
                For i As Integer = 0 To Me.FPS_RECEIPT_Sheet1.RowCount - 1
                    If Not LigneGroupe(i, Me.FPS_RECEIPT_Sheet1) Then
                        SupprimerLigneReception(Me.FPS_RECEIPT_Sheet1, i)
                    End If
                Next
            End If

            Me.FPS_RECEIPT_Sheet1.RowCount = 0

            InitConstantes()


            Dim rang As Integer = 0

            Dim arrayReceipt As CLigneReceipt()

            ' Only imported lines whose part number and unit of measure were both found become
            ' receipt lines. All others are skipped.
            For Each LigneImp As CImportPN In imp.Result
                If LigneImp.PNISFound AndAlso LigneImp.ISUOMFound Then
                    ' The array grows by one slot for each accepted line, and the new row is
                    ' written into the last slot.
                    If arrayReceipt Is Nothing Then
                        ReDim arrayReceipt(0)
                    Else
                        ReDim Preserve arrayReceipt(arrayReceipt.GetUpperBound(0) + 1)
                    End If

                    Dim row As New CLigneReceipt

                    row.BN = LigneImp.BN
                    row.Depot = imp.Store

                    ' A column index of -1 means the import used one constant value for every line.
                    ' Ordered and received condition get the same value.
                    If imp.ColCond = -1 Then
                        row.IDConditionRecu = imp.ConstIDCond
                        row.IDConditionCommande = imp.ConstIDCond
                    Else
                        row.IDConditionRecu = LigneImp.IDCond
                        row.IDConditionCommande = LigneImp.IDCond
                    End If

                    row.IDDepot = imp.IDStore

                    ' As with condition, -1 for the currency, UOM and bin columns means one
                    ' constant from the import is used for every line.
                    If imp.ColCurrency = -1 Then
                        row.IDDevise = imp.ConstIDCurrency
                    Else
                        row.IDDevise = LigneImp.IDCurrency
                    End If

                    row.IDPN = LigneImp.IDRef

                    row.InternalNumber = LigneImp.IN

                    If imp.colUOM = -1 Then
                        row.IDUOMCommande = imp.ConstIDUOM
                        row.IDUOMReception = imp.ConstIDUOM
                    Else
                        row.IDUOMCommande = LigneImp.idUOM
                        row.IDUOMReception = LigneImp.idUOM
                    End If

                    If imp.ColBin = -1 Then
                        row.IDLocalisation = imp.ConstIDBin
                        row.Localisation = imp.ConstBin
                    Else
                        row.IDLocalisation = LigneImp.IDBin
                        row.Localisation = LigneImp.Bin
                    End If

                    row.PN = LigneImp.PN
                    row.PrixUnitaire = LigneImp.Price

                    ' Imported stock counts as fully received: the ordered quantity equals the
                    ' received quantity and nothing remains.
                    row.QteCommandee = LigneImp.QTY
                    row.QteRecue = LigneImp.QTY
                    row.QteRestante = 0
                    ' Rang numbers the accepted lines from 0 upward. Skipped lines leave no gaps,
                    ' and every line is top level with RangParent 0.
                    row.Rang = rang
                    row.RangParent = 0
                    row.Selection = True
                    row.AMDT = ""
                    row.CSN = ""
                    row.TSN = ""
                    row.CSO = ""
                    row.TSO = ""
                    row.SN = LigneImp.SN

                    rang = rang + 1

                    ' The unit list for each part is loaded from rs_PN. DBNull fields become 0,
                    ' False or an empty string, and a part with no units gets Nothing.
                    Dim uom As DataSet = SPM_Core.Module1.rs_PN.GetListeUOM(LigneImp.IDRef)
                    Dim arrayUOM As CUOM() = Nothing
                    If uom.Tables(0).Rows.Count > 0 Then
                        ReDim arrayUOM(uom.Tables(0).Rows.Count - 1)
                        Dim c_ As New CConvert
                        For i As Integer = 0 To uom.Tables(0).Rows.Count - 1
                            arrayUOM(i) = New CUOM
                            arrayUOM(i).IDUOM = CInt(c_.ConvertDBNull(uom.Tables(0).Rows(i)("IDUOM"), 0))
                            arrayUOM(i).Divisible = CBool(c_.ConvertDBNull(uom.Tables(0).Rows(i)("DIVISIBLE"), False))
                            arrayUOM(i).UOM = CStr(c_.ConvertDBNull(uom.Tables(0).Rows(i)("LIBELLE"), String.Empty))
                            arrayUOM(i).Valeur = CDec(c_.ConvertDBNull(uom.Tables(0).Rows(i)("VALEUR"), 0))
                        Next
                    End If
                    row.UOM = arrayUOM

                    arrayReceipt(arrayReceipt.Length - 1) = row
                End If
            Next

            If Not arrayReceipt Is Nothing Then

                Dim idx As Integer

                ' Appends the lines after any existing ones, with the same idx and ReDim
                ' arithmetic as the repair-order case.
                If Reception.Lignes Is Nothing Then
                    idx = 0
                Else
                    idx = Reception.Lignes.GetUpperBound(0) + 1
                End If

                ReDim Preserve Reception.Lignes(idx + arrayReceipt.GetUpperBound(0))

                arrayReceipt.CopyTo(Reception.Lignes, idx)

                arrayReceipt = Nothing

                AfficheLignes(True, 0, Nothing)

            End If

            Reception.IDSite = imp.IDSite

            If Not Reception.IDSite = 0 Then

                For Each obj As Object In CBX_SITE.Items
                    CBX_SITE.SelectedItem = obj
                    If CBX_SITE.SelectedValue = Reception.IDSite Then
                        Exit For
                    End If
                Next

            End If

            ' The document number is set up after the site has been selected.
            InitDocNumber()

            UpdateMenuContextAdd()

            ' The forward agent is set to -1, because an import supplies no forwarding agent.
            CBX_FORWARDAGENT.SelectedValue = -1

        Catch ex As Exception
            Dim erreur As New FRM_Erreur(ressource.GetString("Error_GettingReceiptInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Receipt"), FRM_Erreur.MessageErreurIcone.[Error])
            erreur.ShowDialog()
            erreur.Dispose()
        End Try

        ChargementEnCours = False

        Changement = True

    End Sub

#End Region

End Class
