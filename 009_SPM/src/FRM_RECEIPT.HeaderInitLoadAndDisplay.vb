' Loads and shows the header of a reception form and its packages grid, and validates the header
' before it is written back. Combo boxes and spread column cell types are filled from web services
' and caches first, so that the display code can later select items by ID. Data moves into the
' shared Reception object from the server, then into the controls, then back out of the controls
' into Reception after validation. Related orders go into the shared Commande object. Each remote
' call shows its failure in an FRM_Erreur dialog and does not pass it on, so the target field
' keeps its earlier value.
Imports System.Runtime.InteropServices
Imports System.Web.HttpUtility
Imports System.Web.Mail
Imports System.Text
Imports System.Math
Imports System.Web.Services.Protocols
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports TalvoVia
Imports SPM_Core
Imports System.Windows
Imports System.Windows.Controls
Imports SPM_WPF
Imports SPM_WPF.ServerWpf
Imports SPM_WPF.RemotingTools
Imports System.Xml.Serialization

Partial Public Class FRM_RECEIPT
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, IDoc

#Region "Liaison fenêtre - Class Réception"

#Region "Initialisation"

    ''' <summary>
    ''' Each list is loaded in its own Try block, so a SoapException only leaves that combo empty
    ''' and the remaining lists still load. Other exception types are not caught here. DisplayMember
    ''' and ValueMember are set before DataSource so that the binding uses the named columns at
    ''' once.
    ''' </summary>
    Private Sub InitCombos()

        Dim combos As New DataSet
        'renseignement des combos
        Try
            combos = webGeneralData.getListe(RSGeneralData.TypeParametre.TYPEHREF_RECEPTION)
            CBX_RECEIPTTYPE.DisplayMember = "LIBELLE"
            CBX_RECEIPTTYPE.ValueMember = "IDTYPEE"
            CBX_RECEIPTTYPE.DataSource = combos.Tables(0)
        Catch ex As SoapException
            Dim MyErreur As New FRM_Erreur(ressource.GetString("Error_GettingReceiptTypesList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_ReceiptTypesList"), FRM_Erreur.MessageErreurIcone.Error)
            MyErreur.ShowDialog()
            MyErreur.Dispose()
        End Try

        'recuperation des transitaires
        Try
            combos = webForwardAgent.getListeCombo()
            CBX_FORWARDAGENT.DisplayMember = "NOM"
            CBX_FORWARDAGENT.ValueMember = "IDTIERS"
            CBX_FORWARDAGENT.DataSource = combos.Tables(0)
        Catch ex As SoapException
            Dim MyErreur As New FRM_Erreur(ressource.GetString("Error_GettingForwardAgentsList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_ForwardAgentsList"), FRM_Erreur.MessageErreurIcone.Error)
            MyErreur.ShowDialog()
            MyErreur.Dispose()
        End Try

        'recuperation devises
        Try
            combos = DonneesStandard.getListeCacheSimple(RSCache.TypeCacheSimple.DEVISE)
            ' Copy gives the spread cell type its own DataSet, separate from the one returned by
            ' the cache call.
            ComboSpreadReceiptCurr = New CSpreadCombo(combos.Copy, -1)
            ' The cell type is set on the whole column, so every row of that column, existing or
            ' added later, shows the currency list.
            FPS_RECEIPT_Sheet1.Columns(SAVE_FPS_COL_RECEIPT_CURRENCY).CellType = ComboSpreadReceiptCurr
        Catch ex As SoapException
            Dim MyErreur As New FRM_Erreur(ressource.GetString("Error_GettingCurrenciesList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_CurrenciesList"), FRM_Erreur.MessageErreurIcone.Error)
            MyErreur.ShowDialog()
            MyErreur.Dispose()
        End Try

        'recuperation des conditions
        Try
            combos = DonneesStandard.getListeCacheSimple(RSCache.TypeCacheSimple.CONDITION)
            ComboSpreadReceiptCond = New CSpreadCombo(combos.Copy, -1)
            FPS_RECEIPT_Sheet1.Columns(SAVE_FPS_COL_RECEIPT_RECEIVEDCOND).CellType = ComboSpreadReceiptCond
        Catch ex As SoapException
            Dim MyErreur As New FRM_Erreur(ressource.GetString("Error_GettingCondList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_CondList"), FRM_Erreur.MessageErreurIcone.Error)
            MyErreur.ShowDialog()
            MyErreur.Dispose()
        End Try

        'recuperation des priorites
        Try
            ' The priority table is bound by column position: the first column is used as the
            ' value and the second as the displayed text.
            combos = CType(DonneesStandard.getListeSimple(RSCache.TypeListeSimple.PRIORITELEVEL), DataSet)
            CBX_PRIORITYLEVEL.DisplayMember = combos.Tables(0).Columns(1).ColumnName
            CBX_PRIORITYLEVEL.ValueMember = combos.Tables(0).Columns(0).ColumnName
            CBX_PRIORITYLEVEL.DataSource = combos.Tables(0)
        Catch ex As SoapException
            Dim MyErreur As New FRM_Erreur(ressource.GetString("Error_GettingPriorityLevelsList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PriorityLevelsList"), FRM_Erreur.MessageErreurIcone.Error)
            MyErreur.ShowDialog()
            MyErreur.Dispose()
        End Try

        'recuperation des sites
        Try
            ' The site list depends on the current user and on Reception.IDReception, so Reception
            ' must be set before this runs.
            combos = webReceipt.getListeSites(User.IDUser, Reception.IDReception)
            CBX_SITE.DisplayMember = "NOM"
            CBX_SITE.ValueMember = "IDTIERS"
            CBX_SITE.DataSource = combos.Tables(0)
        Catch ex As SoapException
            Dim MyErreur As New FRM_Erreur(ressource.GetString("Error_GettingSitesList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_SitesList"), FRM_Erreur.MessageErreurIcone.Error)
            MyErreur.ShowDialog()
            MyErreur.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' All three header date pickers use the spread's user-defined date format, so dates in the
    ''' header match dates in the grids.
    ''' </summary>
    Private Sub InitFormatDateHeure_DTP_Date()

        DTP_DATE.CustomFormat = DateTimeCell.UserDefinedFormat
        DTP_CUSTOMSDATE.CustomFormat = DateTimeCell.UserDefinedFormat
        dtp_physically.CustomFormat = DateTimeCell.UserDefinedFormat

    End Sub

    ''' <summary>
    ''' An empty message removes the error icon. The buttons, not their text boxes, carry the number
    ''' and order errors, matching VerifChampsObligatoires. That method only sets errors and never
    ''' clears them, so this must run before validating again.
    ''' </summary>
    Private Sub InitErrorProvider()

        ErrorProvider.SetError(BTN_NUMBER, "")
        ErrorProvider.SetError(BTN_ORDER, "")
        ErrorProvider.SetError(DTP_DATE, "")
        ErrorProvider.SetError(TBX_ITEM, "")
        ErrorProvider.SetError(TBX_SUPPCOC, "")
        ErrorProvider.SetError(TBX_BOE, "")

    End Sub

    Private Sub AfficheIcones()

        'Affiche les imageList comme images sur les menu item correspondants 

        AjouteIcones(CTXMNU_RECEIPT, MenuExtender1)
        AjouteIcones(CTXMNU_PACKAGE, MenuExtender1)
    End Sub

#End Region

#Region "Verification et validation donnees"

    ''' <summary>
    ''' Returns True only when every check passes. Every check still runs, so each failing field
    ''' gets its own icon. Only the first failure, in the order number, order, date, item, BOE,
    ''' supplier COC, chooses the tab to show. Example: with a Purchase type, item "abc" and an
    ''' empty BOE, both fields get icons and the tab of TBX_ITEM is selected.
    ''' </summary>
    Private Function VerifChampsObligatoires() As Boolean
        Dim boolBOE As Boolean
        Dim PremierControleInvalide As System.Windows.Forms.Control
        VerifChampsObligatoires = True

        ' For the Purchase type, the BOE and supplier COC fields become mandatory.
        boolBOE = (CBX_RECEIPTTYPE.SelectedValue = ReceiptType.Purchase)

        If TBX_NUMBER.Text = "" Then
            ErrorProvider.SetError(BTN_NUMBER, ressource.GetString("Various_FieldCompulsory"))
            PremierControleInvalide = BTN_NUMBER
            VerifChampsObligatoires = False
        End If

        ' The order number is required only when the selected type value is 1.
        If CBX_RECEIPTTYPE.SelectedValue = 1 AndAlso TBX_ORDER.Text = "" Then
            ErrorProvider.SetError(BTN_ORDER, ressource.GetString("Various_FieldCompulsory"))
            If PremierControleInvalide Is Nothing Then PremierControleInvalide = BTN_ORDER
            VerifChampsObligatoires = False
        End If

        If DTP_DATE.Text = "" Then
            ErrorProvider.SetError(DTP_DATE, ressource.GetString("Various_FieldCompulsory"))
            If PremierControleInvalide Is Nothing Then PremierControleInvalide = DTP_DATE
            VerifChampsObligatoires = False
        End If

        ' The item field may stay empty; if it is filled, it must pass IsNumeric.
        ' MiseAJourClasseReception later converts it with CType.
        If TBX_ITEM.Text <> "" AndAlso Not (IsNumeric(TBX_ITEM.Text)) Then
            ErrorProvider.SetError(TBX_ITEM, ressource.GetString("Various_NumericField"))
            If PremierControleInvalide Is Nothing Then PremierControleInvalide = TBX_ITEM
            VerifChampsObligatoires = False
        End If

        If boolBOE AndAlso TBX_BOE.Text = "" Then
            ErrorProvider.SetError(TBX_BOE, ressource.GetString("Various_FieldCompulsory"))
            If PremierControleInvalide Is Nothing Then PremierControleInvalide = TBX_BOE
            VerifChampsObligatoires = False
        End If
        If boolBOE AndAlso TBX_SUPPCOC.Text = "" Then
            ErrorProvider.SetError(TBX_SUPPCOC, ressource.GetString("Various_FieldCompulsory"))
            If PremierControleInvalide Is Nothing Then PremierControleInvalide = TBX_SUPPCOC
            VerifChampsObligatoires = False
        End If

        ' The Parent of the first invalid control is used as the tab to select, which works when
        ' that control sits directly on a tab page.
        If Not PremierControleInvalide Is Nothing Then TabControl1.SelectedTab = PremierControleInvalide.Parent
        ' A single message box is shown, however many fields failed.
        If VerifChampsObligatoires = False Then MsgBox("Message_CantBeSaved", "Title_Receipt", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Function

    ''' <summary>
    ''' Copies the header controls back into Reception and mirrors AfficheGeneralInfos. It should
    ''' follow a successful VerifChampsObligatoires, because the item conversion below throws on
    ''' text that is not numeric.
    ''' </summary>
    Private Sub MiseAJourClasseReception()

        Reception.AWB = TBX_AWB.Text
        Reception.DateReception = DTP_DATE.Value
        ' An unchecked picker stores Nothing, the default Date. AfficheGeneralInfos reads that
        ' back as an unchecked picker, so the state round-trips.
        If dtp_physically.Checked Then
            Reception.DatePhysically = dtp_physically.Value
        Else
            Reception.DatePhysically = Nothing
        End If

        Reception.IM4IM5 = TBX_IMPORTDOC.Text
        Reception.BL = TBX_BOE.Text
        Reception.DateDocDouane = DTP_CUSTOMSDATE.Value
        Reception.Commentaire = RTB_COMMENT.Text
        Reception.m_SupplierCOCNum = TBX_SUPPCOC.Text

        'mise à jour des combos
        Reception.IDSite = CType(CBX_SITE.SelectedValue, Integer)
        Reception.IDTypeEntree = CType(CBX_RECEIPTTYPE.SelectedValue, Integer)

        ' An empty item is stored as 0. The display code leaves the text box untouched for 0, so
        ' an empty item stays empty.
        If TBX_ITEM.Text <> "" Then
            Reception.NumeroItem = CType(TBX_ITEM.Text, Integer)
        Else
            Reception.NumeroItem = 0
        End If
        ' SelectedIndex -1 means no choice, which is saved as ID 0. The display skips selecting a
        ' priority when its ID is 0.
        If CBX_FORWARDAGENT.SelectedIndex <> -1 Then
            Reception.IDTransitaire = CType(CBX_FORWARDAGENT.SelectedValue, Integer)
        Else
            Reception.IDTransitaire = 0
        End If
        If CBX_PRIORITYLEVEL.SelectedIndex <> -1 Then
            Reception.IDCriticite = CType(CBX_PRIORITYLEVEL.SelectedValue, Integer)
        Else
            Reception.IDCriticite = 0
        End If

    End Sub

#End Region

#Region "Get Infos Reception / Commande"

    ''' <summary>
    ''' Replaces Reception with a new one built on the server from m_idExp and m_infosFromDNManual.
    ''' If the call fails, Reception keeps its previous value.
    ''' </summary>
    Private Sub GetGeneralInfosFromDN()
        Try
            Reception = webReceipt.CreateNewFromDN(m_idExp, User.IDUser, m_infosFromDNManual)
        Catch ex As SoapException
            Dim MyErreur As New FRM_Erreur(ressource.GetString("Error_GettingReceiptInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Receipt"), FRM_Erreur.MessageErreurIcone.Error)
            MyErreur.ShowDialog()
            MyErreur.Dispose()
        End Try
    End Sub
    Private Sub GetGeneralInfos()
        Try
            ' Reloads Reception by its own IDReception, so Reception must already hold that ID.
            ' The object is replaced as a whole, and its number is then added to the recent
            ' documents list.
            Reception = webReceipt.getGeneralInfos(Reception.IDReception, "RECEIPT_PN", User.IDUser)
            CLastDocumentsManager.getInstance.addDocuments(Reception.Numero, TypeDocument.Receipt)
            'Mise à jour des elements sélectionnés
            flagSelAndSave.Clear()
            If Reception.Lignes IsNot Nothing Then
                For Each m_ligne As CLigneReceipt In Reception.Lignes
                    ' Selection is converted to an Integer (True is -1) and combined with IDLigne
                    ' bitwise. Example: Selection True and IDLigne 42 give 42, so the line is
                    ' added. IDLigne 0 or Selection False give 0, so the line is skipped.
                    If m_ligne.Selection And m_ligne.IDLigne Then
                        flagSelAndSave.Add(m_ligne.IDLigne)
                    End If
                Next
            End If

        Catch ex As SoapException
            Dim MyErreur As New FRM_Erreur(ressource.GetString("Error_GettingReceiptInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Receipt"), FRM_Erreur.MessageErreurIcone.Error)
            MyErreur.ShowDialog()
            MyErreur.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Each of the Get...Infos methods below fills Commande from a different service, keyed on a
    ''' field of Reception. They catch every exception type, so a failure leaves Commande as it was.
    ''' This method keys on IDREP_CmdFour.
    ''' </summary>
    Private Sub GetRepOrdInfos()
        Try
            Commande = rs_RepairCmdFour.getInfosDiversRepairOrderAsSCommande(Reception.IDREP_CmdFour)
        Catch myErr As Exception
            Dim MyErreur As New FRM_Erreur(ressource.GetString("Error_GettingReceiptInfo"), myErr.Message & vbCr & myErr.StackTrace, ressource.GetString("Title_Receipt"), FRM_Erreur.MessageErreurIcone.Error)
            MyErreur.ShowDialog()
            MyErreur.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Keyed on IDCmdFournisseur, as are the exchange order, repair request and PO lookups below.
    ''' </summary>
    Private Sub GetExcClientInfos()
        Try
            Commande = rs_ExchangeClient.getInfosDiversExcClient(Reception.IDCmdFournisseur)

        Catch myErr As Exception
            Dim MyErreur As New FRM_Erreur(ressource.GetString("Error_GettingReceiptInfo"), myErr.Message & vbCr & myErr.StackTrace, ressource.GetString("Title_Receipt"), FRM_Erreur.MessageErreurIcone.Error)
            MyErreur.ShowDialog()
            MyErreur.Dispose()
        End Try
    End Sub

    Private Sub GetExcOrdInfos()
        Try
            Commande = rs_ExchangeFour.getInfosDiversExcFour(Reception.IDCmdFournisseur)

        Catch myErr As Exception
            Dim MyErreur As New FRM_Erreur(ressource.GetString("Error_GettingReceiptInfo"), myErr.Message & vbCr & myErr.StackTrace, ressource.GetString("Title_Receipt"), FRM_Erreur.MessageErreurIcone.Error)
            MyErreur.ShowDialog()
            MyErreur.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Keyed on IDKit_WorkOrder rather than on the supplier order ID.
    ''' </summary>
    Private Sub GetWorkOrderInfos()
        Try
            Commande = rs_WorkOrder.getInfosDiversWorkOrderForRF(Reception.IDKit_WorkOrder)
        Catch myErr As Exception
            Dim MyErreur As New FRM_Erreur(ressource.GetString("Error_GettingReceiptInfo"), myErr.Message & vbCr & myErr.StackTrace, ressource.GetString("Title_Receipt"), FRM_Erreur.MessageErreurIcone.Error)
            MyErreur.ShowDialog()
            MyErreur.Dispose()
        End Try
    End Sub

    Private Sub GetRepReqInfos()
        Try

            Commande = rs_RepairReq.getInfosDiversRepReq(Reception.IDCmdFournisseur)
        Catch myErr As Exception
            Dim MyErreur As New FRM_Erreur(ressource.GetString("Error_GettingReceiptInfo"), myErr.Message & vbCr & myErr.StackTrace, ressource.GetString("Title_Receipt"), FRM_Erreur.MessageErreurIcone.Error)
            MyErreur.ShowDialog()
            MyErreur.Dispose()
        End Try
    End Sub

    Private Sub GetPOInfos()
        Try
            Commande = webPO.getInfosDiversPO(Reception.IDCmdFournisseur)
            ' The vendor text is only set after the PO call succeeds, so a failed call leaves the
            ' previous vendor shown.
            TBX_VENDOR.Text = Commande.Tiers

        Catch myErr As Exception
            Dim MyErreur As New FRM_Erreur(ressource.GetString("Error_GettingReceiptInfo"), myErr.Message & vbCr & myErr.StackTrace, ressource.GetString("Title_Receipt"), FRM_Erreur.MessageErreurIcone.Error)
            MyErreur.ShowDialog()
            MyErreur.Dispose()
        End Try
    End Sub

#End Region

#Region "Affiche Reception / Commande"

    ''' <summary>
    ''' Fills the header from Reception. The combos must already be loaded, because items are
    ''' selected by matching their values. ModeAjout is only passed on to AfficheLignes.
    ''' </summary>
    Private Sub AfficheGeneralInfos(Optional ByVal ModeAjout As Boolean = False)

        ' The number is appended to the current caption, so each call adds it again.
        Text = Text & " -- " & Reception.Numero
        TBX_NUMBER.Text = Reception.Numero
        TBX_BOE.Text = Reception.BL
        DTP_DATE.Value = Reception.DateReception
        ' Nothing stands for the default Date, which MiseAJourClasseReception stores for an
        ' unchecked picker.
        If Not Reception.DatePhysically = Nothing Then
            dtp_physically.Checked = True
            dtp_physically.Value = Reception.DatePhysically
        Else
            dtp_physically.Checked = False
        End If
        TBX_AWB.Text = Reception.AWB
        TBX_IMPORTDOC.Text = Reception.IM4IM5
        DTP_CUSTOMSDATE.Value = Reception.DateDocDouane
        If Not Reception.NumeroItem = 0 Then TBX_ITEM.Text = Reception.NumeroItem
        TBX_ORDER.Text = Reception.NumCmdFournisseur
        RTB_COMMENT.Text = Reception.Commentaire
        TBX_SUPPCOC.Text = Reception.m_SupplierCOCNum
        'mise à jour des combos
        If Not Reception.IDTypeEntree = 0 Then
            ' Walks the items, selecting each in turn until SelectedValue matches. If none
            ' matches, the last item stays selected. Each change of selection can raise the
            ' combo's SelectedIndexChanged handlers.
            For Each item In CBX_RECEIPTTYPE.Items
                CBX_RECEIPTTYPE.SelectedItem = item
                If CBX_RECEIPTTYPE.SelectedValue = Reception.IDTypeEntree Then Exit For
            Next
        End If
        ' Called after the type combo is set, so it sees the loaded receipt type.
        initReceiptType()
        CBX_FORWARDAGENT.SelectedValue = Reception.IDTransitaire
        If Not Reception.IDCriticite = 0 Then
            For Each item In CBX_PRIORITYLEVEL.Items
                CBX_PRIORITYLEVEL.SelectedItem = item
                If CBX_PRIORITYLEVEL.SelectedValue = Reception.IDCriticite Then Exit For
            Next
        End If
        If Not Reception.IDSite = 0 Then
            For Each item In CBX_SITE.Items
                CBX_SITE.SelectedItem = item
                If CBX_SITE.SelectedValue = Reception.IDSite Then Exit For
            Next

        End If
        ' The dropshipment and auto-generate pictures are only made visible here; a false flag
        ' does not hide them.
        If Reception.m_FlagDropshipment = True Then
            PCT_DROPSHIPMENT.Image = images.GetObject("DropShipment")
            PCT_DROPSHIPMENT.Visible = True
        End If
        If Reception.m_AutoGenerate = True Then
            PCT_AUTOGENERATE.Visible = True
            ModeOuverture = CType(PARAMETRE_OUVERTURE.AUTO_GENERATE, SPM_Core.Module1.ModeOuverture)
        End If

        ' The linked-document IDs are checked in this order, and each nonzero one makes its own
        ' setRFType call. With several set, the work-order call comes last. These lookups are
        ' outside any Try, so their exceptions reach the caller.
        If Not Reception.IDRep_CmdClient = 0 Then
            setRFType(ReceiptType.RepairReq, False)
            TBX_RRQ.Text = rs_RepairReq.getNumdocFromId(Reception.IDRep_CmdClient)
        End If
        If Not Reception.IDREP_CmdFour = 0 Then
            setRFType(ReceiptType.RepairOrder, False)
            tbx_ro.Text = rs_RepairCmdFour.getNumdocFromId(Reception.IDREP_CmdFour)
        End If
        If Not Reception.IDExc_CmdClient = 0 Then
            setRFType(ReceiptType.ExchangeClient, False)
            tbx_excClient.Text = rs_ExchangeClient.getNumdocFromId(Reception.IDExc_CmdClient)
        End If
        If Not Reception.IDExc_CmdFour = 0 Then
            setRFType(ReceiptType.ExchangeOrder, False)
            tbx_eo.Text = rs_ExchangeFour.getNumdocFromId(Reception.IDExc_CmdFour)
        End If
        If Not Reception.IDKit_WorkOrder = 0 Then
            setRFType(ReceiptType.WorkOrder, False)
            tbx_WorkOrder.Text = rs_WorkOrder.getNumdocFromId(Reception.IDKit_WorkOrder)
        End If

        ' The lines are drawn last, after the header and receipt type are in place.
        AfficheLignes(ModeAjout, 0, Nothing)

    End Sub

    ''' <summary>
    ''' DebutAttente and FinAttente bracket the load. If getInfosColis fails, the grid is rebuilt
    ''' from the packages Reception already held.
    ''' </summary>
    Private Sub AfficheInfosColis()

        DebutAttente()
        Try
            Reception.Colis = webReceipt.getInfosColis(Reception.IDReception, "RECEIPT_PACKAGE", User.IDUser)
        Catch myErr As Exception
            Dim MyErreur As New FRM_Erreur(ressource.GetString("Error_GettingPackagesList"), myErr.Message & vbCr & myErr.StackTrace, ressource.GetString("Title_Receipt"), FRM_Erreur.MessageErreurIcone.Error)
            MyErreur.ShowDialog()
            MyErreur.Dispose()
        End Try
        Dim i As Integer

        If Reception.Colis IsNot Nothing Then
            ' The row count and the EtatsColis bounds both come from the array's upper bound.
            ' Example: 3 packages give upper bound 2, so 3 rows and EtatsColis(0 To 2).
            FPS_PACKAGES_Sheet1.RowCount = Reception.Colis.GetUpperBound(0) + 1
            ReDim EtatsColis(0 To Reception.Colis.GetUpperBound(0))
            For i = 0 To Reception.Colis.GetUpperBound(0)
                ' Every package starts as unchanged, so only later edits mark rows for saving.
                EtatsColis(i) = Etat.Inchange
                ' The index column keeps each row's position in Reception.Colis.
                FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_RECEIPT_PACKAGE_INDEX).Value = i
                FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_RECEIPT_PACKAGE_NUMBER).Value = Reception.Colis(i).Numero
                FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_RECEIPT_PACKAGE_LENGTH).Value = Reception.Colis(i).Longueur
                FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_RECEIPT_PACKAGE_WIDTH).Value = Reception.Colis(i).Largeur
                FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_RECEIPT_PACKAGE_HEIGHT).Value = Reception.Colis(i).Hauteur
                FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_RECEIPT_PACKAGE_DIM_UNIT).Value = Reception.Colis(i).IDUniteDimension
                FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_RECEIPT_PACKAGE_WEIGHT).Value = Reception.Colis(i).Poids
                FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_RECEIPT_PACKAGE_WEIGHT_UNIT).Value = Reception.Colis(i).IDUnitePoids
                FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_RECEIPT_PACKAGE_PRICE).Value = Reception.Colis(i).PrixTransporteur
                ' A currency ID of 0 leaves the cell empty instead of selecting an entry.
                If Reception.Colis(i).IDDevise <> 0 Then FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_RECEIPT_PACKAGE_CURRENCY).Value = Reception.Colis(i).IDDevise
                FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_RECEIPT_PACKAGE_NOTE).Value = Reception.Colis(i).Commentaire
                ' The volume unit is the dimension unit's text with "3" appended, for example a
                ' unit shown as "cm" gives "cm3". It reads the dimension unit cell, so that cell
                ' must be filled first.
                FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_RECEIPT_PACKAGE_VOLUME_UNIT).Value = ComboUniteDimension.SearchValue(CType(FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_RECEIPT_PACKAGE_DIM_UNIT).Value, Integer)) + "3"
                FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_RECEIPT_PACKAGE_VOLUMEWEIGHT_UNIT).Value = ComboUnitePoids.SearchValue(CType(FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_RECEIPT_PACKAGE_WEIGHT_UNIT).Value, Integer))

                ' Run last for each row, once the dimension, weight and unit cells have been
                ' filled.
                CalculVolume(i)
                CalculMasseVolumique(i)

            Next
        Else
            ' With no packages the grid is emptied, and EtatsColis is not resized in this branch.
            FPS_PACKAGES_Sheet1.RowCount = 0
        End If
        FinAttente(False)
    End Sub

#End Region

#End Region

End Class
