' Sets up the delivery form from the user's rights and web service lists, checks it before saving,
' copies control values into the Expedition object and reloads delivery and requisition data.
' Rights come from the CATEGORIES and DROITS tables of DroitsUtilisateur: the IDDROITACCES of the
' Category_Delivery row selects which DROITS rows apply, through their IDCATEGORIE.
' InitModeOuverture only enables menu items that are visible, so InitMenus has to run before it.
' InitCombos and GetRequisitionInfos read Expedition, so Expedition must be loaded before either
' runs. VerifChampsObligatoires and ValidateDelivery both report problems through the shared
' ErrorProvider. MiseAJourClasseExpedition and GetGeneralInfos then move data between the
' controls, Expedition and the server.
Imports TalvoVia
Imports TalvoVia.WSRessourcesDotNet
Imports SPM_Core.Module1
Imports PeldeRex.CSpreadCombo
Imports PeldeRex

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports System.Data.SqlClient


Partial Public Class FRM_DELIVERY
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, IDoc



#Region "Initialisation de la fenêtre"


    ''' <summary>
    ''' Scans every CATEGORIES row and shows or hides menu items from that row's MODIFIER, CONSULTER
    ''' or CREER flag. lIDDroitAcces keeps the IDDROITACCES of the last Category_Delivery row. If
    ''' there is no such row it stays 0, and the second loop then matches only DROITS rows whose
    ''' IDCATEGORIE is 0.
    ''' </summary>
    Private Sub InitMenus()
        Dim lIDDroitAcces As Integer
        For i As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(i)("LIBELLE") = "Category_Delivery" Then
                CTXMNU_DELIVERY_PNINFOS.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(i)("MODIFIER")
                CTXMNU_DELIVERY_DUPLICATE.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(i)("MODIFIER")
                lIDDroitAcces = DroitsUtilisateur.Tables("CATEGORIES").Rows(i)("IDDROITACCES")
            End If
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(i)("LIBELLE") = "Category_PN" Then
                CTXMNU_DELIVERY_VIEW_PN.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(i)("CONSULTER")
            End If
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(i)("LIBELLE") = "Category_Receipt" Then
                BTN_CREATERF.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(i)("CREER")
            End If
        Next

        ' Only rights within the delivery category count here; the Right_Package row decides
        ' whether the new and delete package items are shown.
        For i As Integer = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
            If DroitsUtilisateur.Tables("DROITS").Rows(i)("IDCATEGORIE") = lIDDroitAcces Then
                Select Case DroitsUtilisateur.Tables("DROITS").Rows(i)("LIBELLE")
                    Case "Right_Package"
                        CTXMNU_PACKAGE_NEW.Visible = DroitsUtilisateur.Tables("DROITS").Rows(i)("CREER")
                        CTXMNU_PACKAGE_DELETE.Visible = DroitsUtilisateur.Tables("DROITS").Rows(i)("SUPPRIMER")
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Consultation disables every field and puts both grids in ExtendedSelect. Creation and
    ''' modification enable the fields, but a grid switches to Normal editing with multi-range row
    ''' selection only when the matching MODIFIER right is true; otherwise it keeps its current
    ''' mode.
    ''' </summary>
    Private Sub InitModeOuverture()
        Dim lIDDroitAcces As Integer
        Select Case ModeOuverture
            Case ModeOuverture.Consultation
                InhibeRecursifChamps(Me, False)
                InitBackgroundColor(Me, Constantes.K_COLOR_FORM_VIEWMODE)

                ' The Visible guard depends on InitMenus having already hidden the items the user
                ' has no right to.
                If CTXMNU_DELIVERY_ADD.Visible Then CTXMNU_DELIVERY_ADD.Enabled = False
                If CTXMNU_PACKAGE_NEW.Visible Then CTXMNU_PACKAGE_NEW.Enabled = False
                If CTXMNU_PACKAGE_DELETE.Visible Then CTXMNU_PACKAGE_DELETE.Enabled = False
                FPS_DELIVERY_Sheet1.OperationMode = OperationMode.ExtendedSelect
                FPS_PACKAGES_Sheet1.OperationMode = OperationMode.ExtendedSelect
            Case Else
                InhibeRecursifChamps(Me, True)
                If ModeOuverture = ModeOuverture.Creation Then
                    InitBackgroundColor(Me, Constantes.K_COLOR_FORM_CREATIONMODE)
                Else
                    InitBackgroundColor(Me, Constantes.K_COLOR_FORM_MODIFICATIONMODE)
                End If

                If CTXMNU_PACKAGE_NEW.Visible Then CTXMNU_PACKAGE_NEW.Enabled = True

                ' Exit For stops at the first Category_Delivery row, whereas InitMenus keeps the
                ' last one.
                For i As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                    If DroitsUtilisateur.Tables("CATEGORIES").Rows(i)("LIBELLE") = "Category_Delivery" Then

                        Dim lModif As Boolean = DroitsUtilisateur.Tables("CATEGORIES").Rows(i)("MODIFIER")
                        If lModif Then
                            FPS_DELIVERY_Sheet1.OperationMode = OperationMode.Normal
                            FPS_DELIVERY_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
                            FPS_DELIVERY_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
                        End If

                        lIDDroitAcces = DroitsUtilisateur.Tables("CATEGORIES").Rows(i)("IDDROITACCES")
                        Exit For
                    End If
                Next

                For i As Integer = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(i)("IDCATEGORIE") = lIDDroitAcces Then
                        Select Case DroitsUtilisateur.Tables("DROITS").Rows(i)("LIBELLE")
                            Case "Right_Package"
                                Dim lModif As Boolean = DroitsUtilisateur.Tables("DROITS").Rows(i)("MODIFIER")
                                If lModif Then
                                    FPS_PACKAGES_Sheet1.OperationMode = OperationMode.Normal
                                    FPS_PACKAGES_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
                                    FPS_PACKAGES_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
                                End If
                        End Select
                    End If
                Next
        End Select
        ' From here on, the settings apply whatever the opening mode.
        TBX_ORDER.ReadOnly = True
        TBX_CUSTOMER.ReadOnly = True
        TBX_DELIVERY_NOTE.ReadOnly = True

        ' A delivery type value of 1 locks the site and unlocks the order box and its button; any
        ' other value does the reverse. The check at the end of this method then locks the site
        ' outside creation mode, so the site is editable only when creating with a type other than
        ' 1.
        CBX_SITE.Enabled = Not (CBX_DELIVERYTYPE.SelectedValue = 1)

        TBX_ORDER.Enabled = CBX_DELIVERYTYPE.SelectedValue = 1
        BTN_ORDER.Enabled = CBX_DELIVERYTYPE.SelectedValue = 1

        CHB_PARTIAL.Enabled = False

        RTB_PARTIAL.ReadOnly = True
        TBX_CUSTOMERREF.ReadOnly = True

        UpdateBtnCreateNewRF()
        Update_CheckBoxState_DateVisibility_AWBState(False)

        If ModeOuverture <> ModeOuverture.Creation Then
            CBX_SITE.Enabled = False
        End If

        ' The box is checked whenever DateReadyToShip differs from Nothing.
        ' MiseAJourClasseExpedition writes Nothing when the box is unchecked, so the two
        ' round-trip.
        chk_readyToShip.Checked = Not (Expedition.DateReadyToShip = Nothing)
    End Sub

    ''' <summary>
    ''' Each list is loaded in its own Try block. A SoapException shows FRM_Erreur, leaves that one
    ''' combo unbound and lets the remaining lists load; other exception types are not caught here.
    ''' </summary>
    Private Sub InitCombos()
        Dim lDs As New DataSet
        Try
            lDs = webGeneralData.getListe(RSGeneralData.TypeParametre.Parametre_TypeSortie)
            CBX_DELIVERYTYPE.DisplayMember = "LIBELLE"
            CBX_DELIVERYTYPE.ValueMember = "IDTYPES"
            CBX_DELIVERYTYPE.DataSource = lDs.Tables(0)
        Catch ex As System.Web.Services.Protocols.SoapException
            Dim fErr As New FRM_Erreur(ressource.GetString("Error_GettingDeliveryTypesList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_DeliveryTypesList"), FRM_Erreur.MessageErreurIcone.Error)
            fErr.ShowDialog()
            fErr.Dispose()
        End Try

        Try
            lDs = DonneesStandard.getListeCacheSimple(RSCache.TypeCacheSimple.Currency)
            ' Currencies are not bound to a form combo. A copy of the dataset is wrapped in a
            ' CSpreadCombo kept in ComboSpreadDeliveryCurr.
            ComboSpreadDeliveryCurr = New CSpreadCombo(lDs.Copy, -1L)
        Catch ex As System.Web.Services.Protocols.SoapException
            Dim fErr As New FRM_Erreur(ressource.GetString("Error_GettingCurrenciesList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_CurrenciesList"), FRM_Erreur.MessageErreurIcone.Error)
            fErr.ShowDialog()
            fErr.Dispose()
        End Try

        Try
            lDs = webForwardAgent.getListeCombo
            CBX_FORWARDAGENT.DisplayMember = "NOM"
            CBX_FORWARDAGENT.ValueMember = "IDTIERS"
            CBX_FORWARDAGENT.DataSource = lDs.Tables(0)
        Catch ex As System.Web.Services.Protocols.SoapException
            Dim fErr As New FRM_Erreur(ressource.GetString("Error_GettingForwardAgentsList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_ForwardAgentsList"), FRM_Erreur.MessageErreurIcone.Error)
            fErr.ShowDialog()
            fErr.Dispose()
        End Try

        Try
            lDs = DonneesStandard.getListeSimple(RSCache.TypeListeSimple.Parametre_CriticiteReappro)
            ' Binding is by column position: column 0 supplies the value and column 1 the
            ' displayed text, whatever their names.
            CBX_PRIORITYLEVEL.DisplayMember = lDs.Tables(0).Columns(1).ColumnName
            CBX_PRIORITYLEVEL.ValueMember = lDs.Tables(0).Columns(0).ColumnName
            CBX_PRIORITYLEVEL.DataSource = lDs.Tables(0)
        Catch ex As System.Web.Services.Protocols.SoapException
            Dim fErr As New FRM_Erreur(ressource.GetString("Error_GettingPriorityLevelsList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PriorityLevelsList"), FRM_Erreur.MessageErreurIcone.Error)
            fErr.ShowDialog()
            fErr.Dispose()
        End Try

        Try
            ' The site list depends on the current user and Expedition.IDExpedition, so Expedition
            ' must already be set.
            lDs = webDelivery.getListeSites(User.IDUser, Expedition.IDExpedition)
            CBX_SITE.DisplayMember = "NOM"
            CBX_SITE.ValueMember = "IDTIERS"
            CBX_SITE.DataSource = lDs.Tables(0)
        Catch ex As System.Web.Services.Protocols.SoapException
            Dim fErr As New FRM_Erreur(ressource.GetString("Error_GettingSitesList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_SitesList"), FRM_Erreur.MessageErreurIcone.Error)
            fErr.ShowDialog()
            fErr.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' All six date pickers use the same custom format string as the spread's
    ''' DateTimeCell.UserDefinedFormat.
    ''' </summary>
    Private Sub InitFormatDateHeure_DTP_Date()
        DTP_DATE.CustomFormat = DateTimeCell.UserDefinedFormat
        DTP_CUSTOMSDATE.CustomFormat = DateTimeCell.UserDefinedFormat
        DTP_COLLECTEDBYFA.CustomFormat = DateTimeCell.UserDefinedFormat
        DTP_HANDDELIVERED.CustomFormat = DateTimeCell.UserDefinedFormat
        DTP_SHIPPED.CustomFormat = DateTimeCell.UserDefinedFormat
        dtp_readyToShip.CustomFormat = DateTimeCell.UserDefinedFormat
    End Sub

    ''' <summary>
    ''' Passing an empty message removes the ErrorProvider icon from each of these controls.
    ''' </summary>
    Private Sub InitErrorProvider()
        ErrorProvider.SetError(BTN_DELIVERY_NOTE, "")
        ErrorProvider.SetError(BTN_ORDER, "")
        ErrorProvider.SetError(DTP_DATE, "")
        ErrorProvider.SetError(TBX_AWB, "")
    End Sub

    Private Sub AfficheIcones()
        'Contextuel
        AjouteIcones(CTXMNU_DELIVERY, MenuExtender1)
        AjouteIcones(CTXMNU_PACKAGE, MenuExtender1)

    End Sub

    Private Sub ChargementToolTip()
    End Sub

#End Region

#Region "Vérifications des contrôles Delivery Note"

    ''' <summary>
    ''' Runs three checks in order and returns False at the first that fails. They are: a work order
    ''' is required for the work-order delivery type; a kit work order needs every ordered line
    ''' selected; and at least one split line under a checked group row needs a shipped quantity.
    ''' </summary>
    Private Function ValidateDelivery() As Boolean
        Dim allLignesFromGroupVide As Boolean = True

        'Vérification de la saisie du Work Order si nécessaire
        Dim selectWorkOrder As Integer
        ' selectWorkOrder is an Integer holding 1 or 0, and the If below treats any non-zero value
        ' as True.
        If (tbx_WorkOrder.Text = "" AndAlso CBX_DELIVERYTYPE.SelectedValue = DonneesStandard.Constantes.Delivery_Type_idWorkOrder) Then
            selectWorkOrder = 1
        Else
            selectWorkOrder = 0
        End If
        If selectWorkOrder Then
            ErrorProvider.SetError(btn_WorkOrder, "Please select a work order")
            TAB_MAIN.SelectedTab = TAB_WORKORDER
            Return False
        End If
        ' Clear removes every error icon on the form, including those that VerifChampsObligatoires
        ' set.
        ErrorProvider.Clear()

        'RG_EXP_28 : si on exporte un WO, toutes les lignes sont exportées => aucune ligne n'est sélectionnable
        Dim allSelected As Boolean = True
        ' With a kit work order (m_idKit_WorkOrder > 0), each line with QteCommandee > 0 must be
        ' selected; lines with nothing ordered are ignored. The question defaults to Cancel, which
        ' aborts. OK selects the missing lines in Expedition.Lignes.
        If Expedition.m_idKit_WorkOrder > 0 Then
            For Each ligneExp As CLigneDelivery In Expedition.Lignes
                If Not ligneExp.Selection AndAlso ligneExp.QteCommandee > 0 Then allSelected = False
            Next
            If Not allSelected Then
                If MessageBox.Show(GetLocalStr("msg_dn_selectAllLinesQuestion"), GetLocalStr("Title_Delivery"), MessageBoxButtons.OKCancel, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.OK Then
                    'Comme l'utilisateur a choisi de tout cocher, je coche !
                    For Each ligneExp As CLigneDelivery In Expedition.Lignes
                        If ligneExp.QteCommandee > 0 Then ligneExp.Selection = True
                    Next
                Else
                    'L'utilisateur a choisi de ne pas tout cocher
                    Return False
                End If
            End If
        End If

        'Vérification des lignes sélectionnées : elles doivent contenir de la qté exportée
        Dim sheet As Integer
        Dim row As Integer
        Dim ligneIndex As Integer

        ' Every sheet except index 1 is scanned. For a checked row that LigneGroupe marks as a
        ' group, the While loop walks the following LigneSplit rows. It reads each row's index
        ' column to reach the Expedition.Lignes entry and checks QteExpediee.
        For sheet = 0 To FPS_DELIVERY.Sheets.Count - 1

            '(RG_ACTN_84)
            If sheet <> 1 Then
                'Si pas de groupes et que la Qté exporté est à 0, on bloque la sauvegarde
                For row = 0 To FPS_DELIVERY.Sheets(sheet).RowCount - 1
                    If CBool(FPS_DELIVERY.Sheets(sheet).Cells(row, SAVE_FPS_COL_DELIVERY_SELECTION).Value) Then   'Cocher
                        If LigneGroupe(row, FPS_DELIVERY.Sheets(sheet)) Then     'Y-a-t-il un groupe ?

                            'Ajout Helpdesk 6904 21/01/2014
                            row += 1
                            While LigneSplit(row, FPS_DELIVERY.Sheets(sheet))
                                ligneIndex = CInt(FPS_DELIVERY.Sheets(sheet).Cells(row, SAVE_FPS_COL_DELIVERY_INDEX).Value)
                                'ajout Helpdesk5431 30/01/2012 : Il faut empêcher de sauvegarder seulement avec des lignes dont qte exp à 0
                                If Expedition.Lignes(ligneIndex).QteExpediee > 0 Then
                                    allLignesFromGroupVide = False
                                End If
                                If Not (row = FPS_DELIVERY.Sheets(sheet).RowCount - 1) Then
                                    row += 1
                                Else
                                    Exit While
                                End If
                            End While
                            ' Steps back one row so the For increment lands on the first row after
                            ' the split block. Example: a group at row 3, splits at rows 4 and 5,
                            ' and row 6 not split. The loop stops at row 6, row becomes 5, and
                            ' Next resumes at 6. If the splits reach the last row, the loop exits
                            ' on that row, and the step back makes the outer loop revisit it.
                            row -= 1

                        End If
                    End If

                Next
            End If
        Next

        ' Checked rows that are not groups never clear allLignesFromGroupVide. So when allSelected
        ' is still True and no group split line has a shipped quantity, the save is refused with
        ' the no-line message.
        If allLignesFromGroupVide And allSelected Then
            Module1.MsgBox("Message_DocumentWithNoLine", "Title_Delivery", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Checks every rule without stopping at the first failure. Each failing control gets its own
    ''' ErrorProvider message, so the user sees all problems at once; the result is False if any
    ''' rule failed.
    ''' </summary>
    Private Function VerifChampsObligatoires() As Boolean
        Dim champsCorrects As Boolean = True

        If TBX_DELIVERY_NOTE.Text = "" Then
            ErrorProvider.SetError(BTN_DELIVERY_NOTE, ressource.GetString("Various_FieldCompulsory"))
            champsCorrects = False
        End If

        ' An order number is compulsory only for delivery type 1, the same value that enables the
        ' order controls in InitModeOuverture.
        If CBX_DELIVERYTYPE.SelectedValue = 1 AndAlso TBX_ORDER.Text = "" Then
            ErrorProvider.SetError(BTN_ORDER, ressource.GetString("Various_FieldCompulsory"))
            champsCorrects = False
        End If

        If DTP_DATE.Text = "" Then
            ErrorProvider.SetError(DTP_DATE, ressource.GetString("Various_FieldCompulsory"))
            champsCorrects = False
        End If

        ' An empty item number is allowed, but any text must pass IsNumeric.
        If TBX_ITEM.Text <> "" AndAlso Not IsNumeric(TBX_ITEM.Text) Then
            ErrorProvider.SetError(TBX_ITEM, ressource.GetString("Various_NumericField"))
            champsCorrects = False
        End If

        ' The AWB number becomes compulsory only once the shipped box is checked.
        If CHB_SHIPPED.CheckState = CheckState.Checked AndAlso TBX_AWB.Text = "" Then
            ErrorProvider.SetError(TBX_AWB, ressource.GetString("Various_FieldCompulsory"))
            champsCorrects = False
        End If

        Return champsCorrects
    End Function

#End Region

#Region "Vérifications des contrôles Receipt Note"

    ''' <summary>
    ''' Copies control values into Expedition. Each optional event date (hand delivered, collected
    ''' by forwarding agent, shipped) is stored only when its box is checked; otherwise New
    ''' DateTime, which is DateTime.MinValue, is stored, so an unchecked event keeps no date.
    ''' </summary>
    Private Sub MiseAJourClasseExpedition()
        Expedition.AWB = TBX_AWB.Text
        Expedition.DateExpedition = DTP_DATE.Value
        Expedition.EX1EUR1 = TBX_EXPORTDOC.Text
        Expedition.Commentaire = RTB_COMMENT.Text
        Expedition.DateDocDouane = DTP_CUSTOMSDATE.Value

        Expedition.m_flagHandDelivered = CHB_HANDDELIVERED.Checked
        If Expedition.m_flagHandDelivered Then
            Expedition.m_DateHandDelivered = DTP_HANDDELIVERED.Value
        Else
            Expedition.m_DateHandDelivered = New DateTime
        End If

        Expedition.m_flagCollectedByFA = CHB_COLLECTEDBYFA.Checked
        If Expedition.m_flagCollectedByFA Then
            Expedition.m_DateCollectedByFA = DTP_COLLECTEDBYFA.Value
        Else
            Expedition.m_DateCollectedByFA = New DateTime
        End If

        Expedition.m_flagShipped = CHB_SHIPPED.Checked
        If Expedition.m_flagShipped Then
            Expedition.m_DateShipped = DTP_SHIPPED.Value
        Else
            Expedition.m_DateShipped = New DateTime
        End If

        ' Takes SelectedValue as-is, so it relies on the site and type combos having been bound by
        ' InitCombos.
        Expedition.IDSite = CBX_SITE.SelectedValue
        Expedition.IDTypeSortie = CBX_DELIVERYTYPE.SelectedValue

        ' An empty item box stores Nothing rather than an empty value.
        If TBX_ITEM.Text <> "" Then
            Expedition.NumeroItem = TBX_ITEM.Text
        Else
            Expedition.NumeroItem = Nothing
        End If

        ' With no selection (SelectedIndex -1), the forwarding agent and priority IDs fall back to
        ' 0.
        If CBX_FORWARDAGENT.SelectedIndex <> -1 Then
            Expedition.IDTransitaire = CBX_FORWARDAGENT.SelectedValue
        Else
            Expedition.IDTransitaire = 0
        End If

        If CBX_PRIORITYLEVEL.SelectedIndex <> -1 Then
            Expedition.IDCriticite = CBX_PRIORITYLEVEL.SelectedValue
        Else
            Expedition.IDCriticite = 0
        End If

        Expedition.m_COCEnclosed = TBX_COCENCLOSED.Text

        If chk_readyToShip.Checked Then
            Expedition.DateReadyToShip = dtp_readyToShip.Value
        Else
            Expedition.DateReadyToShip = Nothing
        End If
    End Sub

#End Region
    ''' <summary>
    ''' Replaces Expedition with the server copy for the current IDExpedition and adds its delivery
    ''' note number to the recent-documents list. It then rebuilds flagSelAndSave from the lines
    ''' selected in that copy. After a SoapException, Expedition keeps its previous object.
    ''' </summary>
    Private Sub GetGeneralInfos()
        Try
            Expedition = webDelivery.getGeneralInfos(Expedition.IDExpedition, "DELIVERY_PN", User.IDUser)
            CLastDocumentsManager.getInstance.addDocuments(Expedition.NumeroBL, TypeDocument.BL)
            flagSelAndSave.Clear()
            ' When Lignes is Nothing, If substitutes an empty array, so the loop simply does
            ' nothing.
            For Each ligneExp As CLigneDelivery In If(Expedition.Lignes, New CLigneDelivery() {})
                ' CInt(True) is -1, with all bits set, so the And yields IDLigne for a selected
                ' line and 0 otherwise. Example: Selection True and IDLigne 42 give 42, so the ID
                ' is added; Selection False gives 0. A selected line whose IDLigne is 0 is also
                ' skipped.
                If (CInt(ligneExp.Selection) And ligneExp.IDLigne) Then flagSelAndSave.Add(ligneExp.IDLigne)
            Next
        Catch ex As System.Web.Services.Protocols.SoapException
            Dim fErr As New FRM_Erreur(ressource.GetString("Error_GettingDeliveryInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Delivery"), FRM_Erreur.MessageErreurIcone.Error)
            fErr.ShowDialog()
            fErr.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Loads Commande from the customer order ID on Expedition, so GetGeneralInfos or an equivalent
    ''' load must come first. Unlike the other loaders, it catches every Exception, not only
    ''' SoapException.
    ''' </summary>
    Private Sub GetRequisitionInfos()

        Try
            Commande = webRequisition.getInfosDiversRequisition(Expedition.IDCmdClient)
        Catch ex As Exception
            Dim fErr As New FRM_Erreur(ressource.GetString("Error_GettingDeliveryInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Delivery"), FRM_Erreur.MessageErreurIcone.Error)
            fErr.ShowDialog()
            fErr.Dispose()
        End Try
    End Sub


End Class
