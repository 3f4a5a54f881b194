' Part of the part-number form: it sets up the form for its open mode and the user's rights,
' copies the form's controls into the PN object, checks required fields before a save, and keeps
' the potentials and kit component arrays in step with what the user edits. Every edit path sets
' the shared Changement flag, except while ChargementEnCours is True, so loading does not mark the
' form dirty. Potentials and kit components use parallel arrays (PN.Potentiels with
' EtatsPotentiels, PN.ComponentsKit with EtatsComponentsKit) that share each index. The
' description and kit pick lists are modeless FRM_Liste windows, and their results are read in
' Closing handlers.
Imports SPM_Core.Module1
Imports TalvoVia
Imports DRADEREX_AlgoSyntheseDim
Imports SPMStatus_Library
Imports TelteRel
Imports DRADEREX_DBTools
Imports FarPoint.Win.Spread
Imports SPM_Core.Synthese
Imports Microsoft.Reporting.WinForms

Partial Public Class FRM_PN
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "Variables"

#Region "Modules de la page"

#End Region

#Region "Baseline"

#End Region

#Region "Alternate"

#End Region

#Region "Kit"

#End Region

#Region "Exchangeable"

#End Region

#Region "Characteristic"
#End Region

#Region "Stores"
#End Region

#Region "Stock"
#End Region

#Region "UOM"
#End Region

#Region "FPS PriceList"

#End Region

#Region "FPS Potentials"

#End Region

#Region "Documentation"

#End Region

#Region "Quotation"

#End Region

#Region "RFQ"
#End Region

#Region "Records list"

#End Region

#End Region


#Region "Gestion de la page"

    ''' <summary>
    ''' Sets control enabling, colors, menu state and grid edit modes from ModeOuverture and from
    ''' the user's rights in the "Category_PN" category.
    ''' </summary>
    Private Sub InitModeOuverture()
        ' Stays 0 if no CATEGORIES row is labelled "Category_PN", so only DROITS rows with
        ' IDCATEGORIE 0 would match in the rights loop below.
        Dim IDDroit As Integer

        Dim i As Integer
        For i = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("LIBELLE") = "Category_PN" Then
                IDDroit = DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("IDDROITACCES")
                Exit For
            End If
        Next

        Select Case ModeOuverture
            ' View mode: fields are locked, visible add/new menus are disabled, and grids get
            ' ExtendedSelect so rows can be selected but not edited.
            Case ModeOuverture.Visualisation
                InhibeRecursifChamps(Me, False)
                InitBackgroundColor(Me, K_COLOR_FORM_VIEWMODE)
                If CTXMNU_ALTERNATE_NEW.Visible = True Then CTXMNU_ALTERNATE_NEW.Enabled = False
                If CTXMNU_ALTERNATE_ADD.Visible = True Then CTXMNU_ALTERNATE_ADD.Enabled = False
                If CTXMNU_KIT_NEW.Visible = True Then CTXMNU_KIT_NEW.Enabled = False
                If CTXMNU_KIT_ADD.Visible = True Then CTXMNU_KIT_ADD.Enabled = False
                If CTXMNU_UOM_ADD.Visible = True Then CTXMNU_UOM_ADD.Enabled = False
                If CTXMNU_EFFECTIVITY_ADD.Visible = True Then CTXMNU_EFFECTIVITY_ADD.Enabled = False
                If CTXMNU_CHARACTERISTIC_ADD.Visible = True Then CTXMNU_CHARACTERISTIC_ADD.Enabled = False
                If CTXMNU_STORES_ADD.Visible = True Then CTXMNU_STORES_ADD.Enabled = False

                If CTXMNU_PRICELIST_NEW.Visible = True Then CTXMNU_PRICELIST_NEW.Enabled = False
                If CTXMNU_PRICELIST_ADD.Visible = True Then CTXMNU_PRICELIST_ADD.Enabled = False
                If CTXMNU_PRICELIST_SELECTALL.Visible = True Then CTXMNU_PRICELIST_SELECTALL.Enabled = False
                If CTXMNU_QUOTATION_NEWQUOT.Visible = True Then CTXMNU_QUOTATION_NEWQUOT.Enabled = False
                If CTXMNU_RFQ_NEWRFQ.Visible = True Then CTXMNU_RFQ_NEWRFQ.Enabled = False
                BTN_PRECITEM.Enabled = True
                BTN_NEXTITEM.Enabled = True

                FPS_ALTERNATE_Sheet1.OperationMode = OperationMode.ExtendedSelect

                FPS_KIT_Sheet1.OperationMode = OperationMode.ExtendedSelect

                FPS_UOM_Sheet1.OperationMode = OperationMode.ExtendedSelect

                FPS_EFFECTIVITY_Sheet1.OperationMode = OperationMode.ExtendedSelect

                FPS_STORES_Sheet1.OperationMode = OperationMode.ExtendedSelect

                FPS_PRICELIST_Sheet1.OperationMode = OperationMode.ExtendedSelect
            Case Else

                ' Creation and modification both unlock the fields. Grids become editable only
                ' through a matching right below; otherwise they keep their current operation
                ' mode.
                InhibeRecursifChamps(Me, True)
                If ModeOuverture = ModeOuverture.Creation Then
                    InitBackgroundColor(Me, K_COLOR_FORM_CREATIONMODE)
                Else
                    InitBackgroundColor(Me, K_COLOR_FORM_MODIFICATIONMODE)
                End If
                If CTXMNU_ALTERNATE_NEW.Visible = True Then CTXMNU_ALTERNATE_NEW.Enabled = True
                If CTXMNU_ALTERNATE_ADD.Visible = True Then CTXMNU_ALTERNATE_ADD.Enabled = True
                If CTXMNU_KIT_NEW.Visible = True Then CTXMNU_KIT_NEW.Enabled = True
                If CTXMNU_KIT_ADD.Visible = True Then CTXMNU_KIT_ADD.Enabled = True
                If CTXMNU_UOM_ADD.Visible = True Then CTXMNU_UOM_ADD.Enabled = True
                If CTXMNU_EFFECTIVITY_ADD.Visible = True Then CTXMNU_EFFECTIVITY_ADD.Enabled = True
                If CTXMNU_CHARACTERISTIC_ADD.Visible = True Then CTXMNU_CHARACTERISTIC_ADD.Enabled = True
                If CTXMNU_STORES_ADD.Visible = True Then CTXMNU_STORES_ADD.Enabled = True

                If CTXMNU_PRICELIST_NEW.Visible = True Then CTXMNU_PRICELIST_NEW.Enabled = True
                If CTXMNU_PRICELIST_ADD.Visible = True Then CTXMNU_PRICELIST_ADD.Enabled = True
                If CTXMNU_PRICELIST_SELECTALL.Visible = True Then CTXMNU_PRICELIST_SELECTALL.Enabled = True
                If CTXMNU_QUOTATION_NEWQUOT.Visible = True Then CTXMNU_QUOTATION_NEWQUOT.Enabled = True
                If CTXMNU_RFQ_NEWRFQ.Visible = True Then CTXMNU_RFQ_NEWRFQ.Enabled = True


                ' Each DROITS row of the PN category with MODIFIER true switches its grid to
                ' Normal mode with whole-row, multi-range selection.
                For i = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(i).Item("IDCATEGORIE") = IDDroit Then
                        Select Case DroitsUtilisateur.Tables("DROITS").Rows(i).Item("LIBELLE")
                            Case "Right_Alternate"
                                If CBool(DroitsUtilisateur.Tables("DROITS").Rows(i).Item("MODIFIER")) Then
                                    FPS_ALTERNATE_Sheet1.OperationMode = OperationMode.Normal
                                    FPS_ALTERNATE_Sheet1.SelectionUnit = Model.SelectionUnit.Row
                                    FPS_ALTERNATE_Sheet1.SelectionPolicy = Model.SelectionPolicy.MultiRange
                                End If

                            Case "Right_Kit"
                                If CBool(DroitsUtilisateur.Tables("DROITS").Rows(i).Item("MODIFIER")) Then
                                    FPS_KIT_Sheet1.OperationMode = OperationMode.Normal
                                    FPS_KIT_Sheet1.SelectionUnit = Model.SelectionUnit.Row
                                    FPS_KIT_Sheet1.SelectionPolicy = Model.SelectionPolicy.MultiRange
                                End If

                            Case "Right_UOMPN"
                                If CBool(DroitsUtilisateur.Tables("DROITS").Rows(i).Item("MODIFIER")) Then
                                    FPS_UOM_Sheet1.OperationMode = OperationMode.Normal
                                    FPS_UOM_Sheet1.SelectionUnit = Model.SelectionUnit.Row
                                    FPS_UOM_Sheet1.SelectionPolicy = Model.SelectionPolicy.MultiRange
                                Else
                                    ' Without the modify right on UOMs, the base-UOM button is
                                    ' disabled, whatever grid mode UOM keeps.
                                    BTN_BASEUOM.Enabled = False
                                End If

                            Case "Right_Store"
                                If CBool(DroitsUtilisateur.Tables("DROITS").Rows(i).Item("MODIFIER")) Then
                                    FPS_STORES_Sheet1.OperationMode = OperationMode.Normal
                                    FPS_STORES_Sheet1.SelectionUnit = Model.SelectionUnit.Row
                                    FPS_STORES_Sheet1.SelectionPolicy = Model.SelectionPolicy.MultiRange
                                End If

                            Case "Right_PriceList"
                                If CBool(DroitsUtilisateur.Tables("DROITS").Rows(i).Item("MODIFIER")) Then
                                    FPS_PRICELIST_Sheet1.OperationMode = OperationMode.Normal
                                    FPS_PRICELIST_Sheet1.SelectionUnit = Model.SelectionUnit.Row
                                    FPS_PRICELIST_Sheet1.SelectionPolicy = Model.SelectionPolicy.MultiRange
                                Else
                                    ' This button is disabled when the right does not allow
                                    ' modification.
                                    BTN_CONVERTUOMBASE.Enabled = False
                                End If
                        End Select
                    End If
                Next
                ' The PN field can only be typed in creation mode. Previous and next navigation is
                ' shown only for an existing record.
                If ModeOuverture <> ModeOuverture.Creation Then
                    TBX_PN.ReadOnly = True
                    BTN_PRECITEM.Enabled = True
                    BTN_NEXTITEM.Enabled = True
                    BTN_PRECITEM.Visible = True
                    BTN_NEXTITEM.Visible = True
                Else
                    BTN_PRECITEM.Visible = False
                    BTN_NEXTITEM.Visible = False
                End If
        End Select

        ' These run in every mode and after InhibeRecursifChamps, so they override the enabling it
        ' just did. Moving them before the Select would let the mode switch re-enable them.
        CHB_CALIBRATION.Enabled = False
        TBX_STOCK_QTY.ReadOnly = True
        TBX_ORD_QTY.ReadOnly = True
        TBX_RES_QTY.ReadOnly = True
        TBX_DIS_QTY.ReadOnly = True
        TBX_VOLUME.ReadOnly = True
        TBX_VOLWEIGHT.ReadOnly = True
        TBX_BOX_VOLUME.ReadOnly = True
        TBX_BOX_VOLWEIGHT.ReadOnly = True
        TBX_NHA.ReadOnly = True
        TBX_MILSPEC.ReadOnly = True
        TBX_NATOSPEC.ReadOnly = True
        TBX_OTHERSPEC.ReadOnly = True
        TBX_DOCUMENTATION.ReadOnly = True
        TBX_IMPORTLICENCE.ReadOnly = True
        TBX_CUSTOMTARIFFHEADING.ReadOnly = True
        TBX_ATA.ReadOnly = True
        TBX_BASEUOM.ReadOnly = True
        ' The manufacturer box is set to not read-only in every mode, including view mode.
        TBX_Manufacturer.ReadOnly = False
        CHB_SPLITGENERATESUBPN.Enabled = False
    End Sub

    ''' <summary>
    ''' Copies every edited control into PN before a save. Empty numeric boxes become 0, and CDec
    ''' raises an exception on text that is not a number in the current culture.
    ''' </summary>
    Private Sub MiseAJourClassePN()
        Dim i As Integer
        Dim bChangePotentiels As Boolean

        ' Dimensions must exist before the many PN.Dimensions assignments below.
        If IsNothing(PN.Dimensions) Then
            PN.Dimensions = New CPN.SDimension
        End If

        ' The old name is compared before it is overwritten on the next line. Reversing the two
        ' lines would never flag a rename.
        If PN.PN <> TBX_PN.Text Then
            PN.m_PnNameChange = True
        End If
        PN.PN = TBX_PN.Text
        PN.Description = TBX_DESCRIPTION.Text
        PN.Fabricant = TBX_Manufacturer.Text
        PN.Calibrage = CHB_CALIBRATION.Checked
        PN.SuiviPeremption = CHB_EXPIRY_TIME.Checked
        PN.Ingredient = CHB_INGREDIENT.Checked
        PN.Kit = CHB_KIT.Checked
        PN.Reparable = CHB_REPAIRABLE.Checked
        PN.Serialise = CHB_SERIALISED.Checked
        PN.UnitCanBeCombined = CHB_UNITCANBECOMBINED.Checked
        PN.UnitCanBeSplit = CHB_UNITCANBESPLIT.Checked
        PN.SuiviTempsStockage = CHB_SHELF_LIFE.Checked

        PN.Outillage = CHB_TOOL.Checked
        PN.Dangereux = CHB_DANGER_GOODS.Checked
        PN.Dimensions.Box = RDB_BOX.Checked
        PN.ETOPS = CHB_ETOPS.Checked
        PN.Civil = CHB_CIVILPART.Checked
        PN.Militaire = CHB_MILITARYPART.Checked
        PN.NumeroDocumentation = TBX_DOCNUMBER.Text

        ' 0 = Go, 1 = No Go, and 2 when RDB_GOIF is checked or when no radio button is checked.
        If RDB_GO.Checked Then
            PN.GoNoGoGoIf = 0
        ElseIf RDB_NOGO.Checked Then
            PN.GoNoGoGoIf = 1
        Else
            PN.GoNoGoGoIf = 2
        End If

        If TBX_LENGTH.Text <> "" Then
            PN.Dimensions.Longueur = CDec(TBX_LENGTH.Text)
        Else
            PN.Dimensions.Longueur = 0.0
        End If

        If TBX_WIDTH.Text <> "" Then
            PN.Dimensions.Largeur = CDec(TBX_WIDTH.Text)
        Else
            PN.Dimensions.Largeur = 0.0
        End If

        If TBX_HEIGHT.Text <> "" Then
            PN.Dimensions.Hauteur = CDec(TBX_HEIGHT.Text)
        Else
            PN.Dimensions.Hauteur = 0.0
        End If

        If TBX_WEIGHT.Text <> "" Then
            PN.Dimensions.Poids = CDec(TBX_WEIGHT.Text)
        Else
            PN.Dimensions.Poids = 0.0
        End If

        ' The unit id is the list position (SelectedIndex), not SelectedValue. No selection (-1)
        ' is stored as 0.
        If CBX_DIM_UNIT.SelectedIndex <> -1 Then
            PN.Dimensions.IDUniteDimension = CBX_DIM_UNIT.SelectedIndex
        Else
            PN.Dimensions.IDUniteDimension = 0
        End If

        If CBX_WEIGHT_UNIT.SelectedIndex <> -1 Then
            PN.Dimensions.IDUnitePoids = CBX_WEIGHT_UNIT.SelectedIndex
        Else
            PN.Dimensions.IDUnitePoids = 0
        End If

        If TBX_BOX_LENGTH.Text <> "" Then
            PN.Dimensions.LongueurBoite = CDec(TBX_BOX_LENGTH.Text)
        Else
            PN.Dimensions.LongueurBoite = 0.0
        End If

        If TBX_BOX_WIDTH.Text <> "" Then
            PN.Dimensions.LargeurBoite = CDec(TBX_BOX_WIDTH.Text)
        Else
            PN.Dimensions.LargeurBoite = 0.0
        End If

        If TBX_BOX_HEIGHT.Text <> "" Then
            PN.Dimensions.HauteurBoite = CDec(TBX_BOX_HEIGHT.Text)
        Else
            PN.Dimensions.HauteurBoite = 0.0
        End If

        If TBX_BOX_WEIGHT.Text <> "" Then
            PN.Dimensions.PoidsBoite = CDec(TBX_BOX_WEIGHT.Text)
        Else
            PN.Dimensions.PoidsBoite = 0.0
        End If

        If CBX_BOX_DIM_UNIT.SelectedIndex <> -1 Then
            PN.Dimensions.IDUniteDimensionBoite = CBX_BOX_DIM_UNIT.SelectedIndex
        Else
            PN.Dimensions.IDUniteDimensionBoite = 0
        End If

        If CBX_BOX_WEIGHT_UNIT.SelectedIndex <> -1 Then
            PN.Dimensions.IDUnitePoidsBoite = CBX_BOX_WEIGHT_UNIT.SelectedIndex
        Else
            PN.Dimensions.IDUnitePoidsBoite = 0
        End If

        ' Index 0 counts as no family and stores 0. Any other index stores the bound
        ' SelectedValue.
        If CBX_FAMILY.SelectedIndex <> 0 Then
            PN.IDFamille = CBX_FAMILY.SelectedValue
        Else
            PN.IDFamille = 0
        End If

        PN.Commentaire = RTB_COMMENT.Text

        ' Each of the four types (N, M, I, O) is updated or added when its box has text and
        ' removed when it is empty. ModifiePotentiel also sets Changement, so any filled box marks
        ' the form changed.
        bChangePotentiels = False
        If TBX_NEW.Text <> "" Then
            ModifiePotentiel("N", CDec(TBX_NEW.Text), CBX_NEW.SelectedValue)
            bChangePotentiels = True
        Else
            SupprimePotentiel("N")
        End If
        If TBX_MAINTENANCE.Text <> "" Then
            ModifiePotentiel("M", CDec(TBX_MAINTENANCE.Text), CBX_MAINTENANCE.SelectedValue)
            bChangePotentiels = True
        Else
            SupprimePotentiel("M")
        End If
        If TBX_INSPECTION.Text <> "" Then
            ModifiePotentiel("I", CDec(TBX_INSPECTION.Text), CBX_INSPECTION.SelectedValue)
            bChangePotentiels = True
        Else
            SupprimePotentiel("I")
        End If
        If TBX_OVERHAULED.Text <> "" Then
            ModifiePotentiel("O", CDec(TBX_OVERHAULED.Text), CBX_OVERHAULED.SelectedValue)
            bChangePotentiels = True
        Else
            SupprimePotentiel("O")
        End If

        ' The comment is kept only if at least one potential box had text. With a comment but all
        ' four boxes empty, CommentPotAuto becomes Nothing.
        If RTB_POTENTIALS_COMMENT.Text <> "" And bChangePotentiels Then
            PN.CommentPotAuto = RTB_POTENTIALS_COMMENT.Text
        Else
            PN.CommentPotAuto = Nothing
        End If
    End Sub

    ''' <summary>
    ''' An empty message clears the error icon. VerifChampsObligatoires only sets errors on these
    ''' two controls, so stale icons stay unless this runs first.
    ''' </summary>
    Private Sub InitErrorProvider()
        ErrorProvider.SetError(TBX_PN, "")
        ErrorProvider.SetError(BTN_DESCRIPTION, "")
    End Sub

    ''' <summary>
    ''' Returns False if any required check fails. Errors on the PN field and description show
    ''' through ErrorProvider, and grid errors show a message box.
    ''' </summary>
    Private Function VerifChampsObligatoires() As Boolean
        Dim i As Integer
        Dim bVerif As Boolean
        Dim bCheckFobij As Boolean 'Vérifie que la correspondance fobij n'est pas un duplicata
        Dim sCharIncorrect As String
        Dim tChainePN As String
        Dim sCar As String
        Dim nbErrOnPricelist As Integer

        bVerif = True

        'Label du PN
        If TBX_PN.Text = "" Then
            ErrorProvider.SetError(TBX_PN, ressource.GetString("Various_FieldCompulsory"))
            bVerif = False
        End If

        ' String.Trim removes allowed characters only from both ends, so the rest runs from the
        ' first to the last forbidden character. For example, with letters and digits allowed,
        ' "A#B$C" leaves "#B$", which goes into the message.
        If TBX_PN.Text <> "" AndAlso K_CARACT_AUTORISES <> "" Then
            tChainePN = TBX_PN.Text
            sCharIncorrect = tChainePN.Trim(K_CARACT_AUTORISES.ToCharArray)
            If sCharIncorrect.Length > 0 Then
                ErrorProvider.SetError(TBX_PN, ressource.GetString("Various_ForbiddenChar").Replace("%1", sCharIncorrect.ToString))
                bVerif = False
            End If
        End If

        ' The description id is set only by the description pick list, so typed description text
        ' alone does not pass this check.
        If PN.IDDescription = 0 Then
            ErrorProvider.SetError(BTN_DESCRIPTION, ressource.GetString("Various_FieldCompulsory"))
            bVerif = False
        End If

        ' Although named for the price list, this counter also collects the UOM and kit errors
        ' below. Any count above 0 fails the check.
        nbErrOnPricelist = 0


        If Not PN.Catalogue Is Nothing Then
            For i = 0 To FPS_PRICELIST_Sheet1.RowCount - 1
                ' The second argument is True once an earlier row has failed. Each row for which
                ' VerifPriceList returns True adds one error.
                If VerifPriceList(i, nbErrOnPricelist > 0) Then
                    nbErrOnPricelist += 1
                End If
            Next
        End If

        For i = 0 To FPS_UOM_Sheet1.Rows.Count - 1
            ' Only the first UOM row with value 0 is reported, and the loop stops after its
            ' message.
            If FPS_UOM_Sheet1.Cells(i, FPS_COL_PN_UOM_VALUE).Value = 0 Then
                Dim stuom As String
                Dim sMsg As String

                stuom = CStr(FPS_UOM_Sheet1.Cells(i, FPS_COL_PN_UOM_LIBELLE).Value)
                ' Replaces every "%" in the message (start 1, count -1) with the UOM label,
                ' ignoring case.
                sMsg = Replace(ressource.GetString("Message_WrongUOMValue"), "%", stuom, 1, -1, CompareMethod.Text)
                MsgBox(sMsg, "Title_PN", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                nbErrOnPricelist += 1
                Exit For
            End If
        Next


        For i = 0 To FPS_KIT_Sheet1.Rows.Count - 1
            ' A row fails on an empty quantity or UOM cell. Under late binding, a cell holding 0
            ' also compares equal to Nothing. Only the first failing row is reported, identified
            ' by its rank cell.
            If FPS_KIT_Sheet1.Cells(i, FPS_COL_PN_KIT_QTY).Value = Nothing Or _
                FPS_KIT_Sheet1.Cells(i, FPS_COL_PN_KIT_UOM).Value = Nothing Then
                Dim rang As String
                Dim sMsg As String
                Dim titleMsg As String

                rang = CStr(FPS_KIT_Sheet1.Cells(i, FPS_COL_PN_KIT_RANG).Value)
                sMsg = Replace(ressource.GetString("Message_WrongKitValue"), "%", rang, 1, -1, CompareMethod.Text)
                titleMsg = ressource.GetString("Titre_WrongKitValue")
                MsgBox(sMsg, titleMsg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                nbErrOnPricelist += 1
                Exit For
            End If
        Next

        If nbErrOnPricelist > 0 Then
            bVerif = False
        End If

        ' This side effect runs even when the check fails: an empty manufacturer box clears the
        ' stored manufacturer id.
        If TBX_Manufacturer.Text = "" Then
            PN.IDFabricant = 0
        End If
        Return bVerif
    End Function

    ''' <summary>
    ''' Checking rotable also checks repairable and serialised. That raises the repairable handler,
    ''' which accepts it without a prompt because rotable is already checked. Unchecking rotable
    ''' leaves the other two boxes as they are.
    ''' </summary>
    Private Sub chb_rotable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chb_rotable.CheckedChanged
        If chb_rotable.Checked Then
            CHB_REPAIRABLE.Checked = True
            CHB_SERIALISED.Checked = True
            PN.Rotable = True
        Else
            PN.Rotable = False
        End If

        If Not ChargementEnCours Then
            Changement = True
        End If
    End Sub

    ''' <summary>
    ''' Confirms or reverts user changes to the repairable box. Each revert sets Checked again and
    ''' re-raises this event.
    ''' </summary>
    Private Sub chb_repairable_checkChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CHB_REPAIRABLE.CheckedChanged
        ' m_chbRep stops that re-raised event. Without it, the revert would run this handler again
        ' and could show its prompts twice.
        If m_chbRep Then Exit Sub

        m_chbRep = True
        If Not ChargementEnCours Then
            ' Clearing the box is refused while the part is rotable: the box is checked again and
            ' a message is shown.
            If Not CHB_REPAIRABLE.Checked Then
                If chb_rotable.Checked Then
                    CHB_REPAIRABLE.Checked = True
                    MessageBox.Show(GetLocalStr("PN_CantBecauseRotable"), _
                        GetLocalStr("Title_PN"), _
                        MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                Else
                    ' The server decides whether repairable may be cleared. If not, the box
                    ' is checked again, no message is shown and Changement is not set.
                    Dim bIsAllowed As Boolean = webPN.isAllowedToChangeRepairable(PN.IDRef)
                    If bIsAllowed Then
                        If MessageBox.Show(GetLocalStr("PN_AltSetNotRepairable"), _
                        GetLocalStr("Title_PN"), _
                        MessageBoxButtons.OKCancel, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = DialogResult.OK Then
                            PN.Reparable = False
                            Changement = True
                        Else
                            ' Cancelling the confirmation restores the box, and PN.Reparable keeps
                            ' its value.
                            CHB_REPAIRABLE.Checked = True
                        End If
                    Else
                        CHB_REPAIRABLE.Checked = True
                    End If
                End If
            Else
                ' OrElse skips the prompt when rotable is checked, which is the path taken when
                ' chb_rotable_CheckedChanged forces the box on.
                If chb_rotable.Checked OrElse MessageBox.Show(GetLocalStr("PN_AltSetRepairable"), _
                           GetLocalStr("Title_PN"), _
                           MessageBoxButtons.OKCancel, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = DialogResult.OK Then
                    PN.Reparable = True
                    Changement = True
                Else
                    ' Cancelling unchecks the box again. m_chbRep keeps that change from
                    ' re-entering the handler.
                    CHB_REPAIRABLE.Checked = False
                End If
            End If
        End If
        m_chbRep = False
    End Sub

    ''' <summary>
    ''' Shared dirty marker for the plain fields. Their values are only read later by
    ''' MiseAJourClassePN.
    ''' </summary>
    Private Sub TexteChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBX_PN.TextChanged, TBX_DESCRIPTION.TextChanged, TBX_NHA.TextChanged, TBX_LENGTH.TextChanged, TBX_WIDTH.TextChanged, TBX_HEIGHT.TextChanged, TBX_WEIGHT.TextChanged, TBX_BOX_LENGTH.TextChanged, TBX_BOX_WIDTH.TextChanged, TBX_BOX_HEIGHT.TextChanged, TBX_BOX_WEIGHT.TextChanged, TBX_MILSPEC.TextChanged, TBX_NATOSPEC.TextChanged, TBX_OTHERSPEC.TextChanged, TBX_DOCUMENTATION.TextChanged, TBX_DOCNUMBER.TextChanged, TBX_CUSTOMTARIFFHEADING.TextChanged, TBX_IMPORTLICENCE.TextChanged, TBX_ATA.TextChanged, TBX_BASEUOM.TextChanged, CBX_FAMILY.SelectedIndexChanged, CBX_DIM_UNIT.SelectedIndexChanged, CBX_WEIGHT_UNIT.SelectedIndexChanged, CBX_BOX_DIM_UNIT.SelectedIndexChanged, CBX_BOX_WEIGHT_UNIT.SelectedIndexChanged, RDB_BOX.CheckedChanged, RDB_GO.CheckedChanged, RDB_NOGO.CheckedChanged, RDB_GOIF.CheckedChanged, CHB_CALIBRATION.CheckedChanged, CHB_EXPIRY_TIME.CheckedChanged, CHB_INGREDIENT.CheckedChanged, CHB_KIT.CheckedChanged, CHB_SHELF_LIFE.CheckedChanged, CHB_TOOL.CheckedChanged, CHB_DANGER_GOODS.CheckedChanged, CHB_ETOPS.CheckedChanged, CHB_CIVILPART.CheckedChanged, CHB_MILITARYPART.CheckedChanged
        If Not ChargementEnCours Then
            Changement = True
        End If
    End Sub

#End Region

#Region "Alternate"
#End Region

#Region "Kit"

#End Region

#Region "Exchangeable"
#End Region

#Region "Characteristic"
#End Region

#Region "Stores"

#End Region

#Region "Stock"
#End Region

#Region "UOM"
#End Region

#Region "PriceList"

#End Region

#Region "Potentials"

    ''' <summary>
    ''' Updates the potential of the given type or adds it. Its state entry becomes Change only when
    ''' the value or the maintenance action id differs.
    ''' </summary>
    Private Sub ModifiePotentiel(ByVal Type As Char, ByVal Valeur As Decimal, ByVal IDTypeActionMaintenance As Integer)
        If PN.Potentiels Is Nothing = False Then
            Dim j As Integer
            ' Linear search by type. Type is expected to be unique in the array, since only the
            ' first match is updated.
            For j = 0 To PN.Potentiels.GetUpperBound(0)
                If PN.Potentiels(j).Type = Type Then
                    If Valeur <> PN.Potentiels(j).Valeur Or _
                        IDTypeActionMaintenance <> PN.Potentiels(j).IDTypeActionMaintenance Then
                        PN.Potentiels(j).Valeur = Valeur
                        PN.Potentiels(j).IDTypeActionMaintenance = IDTypeActionMaintenance
                        EtatsPotentiels(j) = Etat.Change
                    End If
                    Exit For
                End If
            Next j

            ' If the loop finds no match, j ends at upper bound + 1. With N and M stored (upper
            ' bound 1), a call for "I" ends with j = 2, which leads to an add. A match exits early
            ' with j at that index.
            If j = PN.Potentiels.GetUpperBound(0) + 1 Then
                AjoutePotentiel(Type, Valeur, IDTypeActionMaintenance)
            End If
        Else
            AjoutePotentiel(Type, Valeur, IDTypeActionMaintenance)
        End If

        ' These flags are set even when the matching entry already held the same values.
        ChangementPotential = True
        Changement = True
    End Sub

    ''' <summary>
    ''' Grows PN.Potentiels and EtatsPotentiels together so that they keep the same index. A new
    ''' entry is always in the Change state.
    ''' </summary>
    Private Sub AjoutePotentiel(ByVal Type As Char, ByVal valeur As Decimal, ByVal IDTypeActionMaintenance As Integer)
        Dim PositionArray As Integer

        If PN.Potentiels Is Nothing Then
            ReDim PN.Potentiels(0)
            ReDim EtatsPotentiels(0)
            PositionArray = 0
        Else
            ' Keeps both arrays the same length. With two entries, both grow to upper bound 2, and
            ' the new one goes at index 2.
            ReDim Preserve PN.Potentiels(PN.Potentiels.GetUpperBound(0) + 1)
            ReDim Preserve EtatsPotentiels(EtatsPotentiels.GetUpperBound(0) + 1)
            ' The slot comes from EtatsPotentiels, which is correct only while both arrays have
            ' the same length.
            PositionArray = EtatsPotentiels.GetUpperBound(0)
        End If

        EtatsPotentiels(PositionArray) = Etat.Change

        PN.Potentiels(PositionArray) = New CPotentiel
        PN.Potentiels(PositionArray).IDTypeActionMaintenance = IDTypeActionMaintenance
        PN.Potentiels(PositionArray).Type = Type
        PN.Potentiels(PositionArray).Valeur = valeur

        ChangementPotential = True
        Changement = True
    End Sub

#End Region

#Region "Documentation"

#End Region

#Region "Quotation"

#End Region

#Region "RFQ"
#End Region

#Region "Description et composants du kit"

    ''' <summary>
    ''' The description is chosen in the description list (its pick comes back as id and label),
    ''' as the vendor's price list picks its parts.
    ''' </summary>
    Private Sub BTN_DESCRIPTION_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_DESCRIPTION.Click
        ' The list opens in single-select mode, and the pick is read when the list closes, not
        ' when this method returns.
        Dim Liste As New FRM_Liste(New FRM_Liste.Liste With {.TypeListe = FRM_Liste.TypeListe.ListeDescription}, True, FarPoint.Win.Spread.OperationMode.SingleSelect, True, Nothing, True, -1, True, False, False)
        Liste.MdiParent = MdiParent
        Liste.FenetreParent = Me
        AddHandler Liste.Closing, AddressOf FRM_LISTE_DESCRIPTION_Closing
        Liste.Open()
    End Sub

    ''' <summary>
    ''' Copies the first selected row into the form: column 0 is the description id and column 1 its
    ''' label. With no selection, both stay as they were.
    ''' </summary>
    Private Sub FRM_LISTE_DESCRIPTION_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim selected As ArrayList = CType(sender, FRM_Liste).GetSelectedID
        If selected Is Nothing OrElse selected.Count = 0 Then Exit Sub
        PN.IDDescription = CInt(selected(0)(0))
        ' Setting the text raises TexteChange, which marks the form changed if the text actually
        ' differs.
        TBX_DESCRIPTION.Text = CStr(selected(0)(1))
    End Sub

    ''' <summary>
    ''' Components are picked in the list of the parts that the kit may hold (id, description id,
    ''' part number each), one AjouterComponent a part.
    ''' </summary>
    Private Sub CTXMNU_KIT_ADD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_KIT_ADD.Click
        ' The list is filtered with this part's IDRef, and ExtendedSelect lets several components
        ' be picked at once.
        Dim Liste As New FRM_Liste(New FRM_Liste.ListePNKit With {.IDPN = PN.IDRef}, True, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, -1, True, False, False)
        Liste.MdiParent = MdiParent
        Liste.FenetreParent = Me
        AddHandler Liste.Closing, AddressOf FRM_LISTE_KIT_Closing
        Liste.Open()
    End Sub

    ''' <summary>
    ''' Adds each selected row as a kit component, passing column 0 as the id and column 2 as the
    ''' part number. An empty selection adds nothing.
    ''' </summary>
    Private Sub FRM_LISTE_KIT_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim selected As ArrayList = CType(sender, FRM_Liste).GetSelectedID
        If selected Is Nothing Then Exit Sub
        For i As Integer = 0 To selected.Count - 1
            AjouterComponent(CInt(selected(i)(0)), CStr(selected(i)(2)))
        Next
    End Sub

    ''' <summary>
    ''' Quantity and UOM typed in the kit grid go to the component of the row, as the price list
    ''' grid does for its lines.
    ''' </summary>
    Private Sub FPS_KIT_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_KIT_Sheet1.CellChanged
        ' Skipped while the grid is being filled, so loading the rows does not mark components
        ' changed.
        If ChargementEnCours Then Exit Sub
        ' A hidden index cell links the grid row to its ComponentsKit position, so sorting the
        ' grid does not break the link.
        Dim index As Integer = CInt(FPS_KIT_Sheet1.Cells(e.Row, SAVE_FPS_COL_PN_KIT_INDEX).Value)
        Select Case e.Column
            Case SAVE_FPS_COL_PN_KIT_QTY
                ' CInt rounds half to even (2.5 gives 2), and an empty cell gives 0.
                PN.ComponentsKit(index).Qte = CInt(FPS_KIT_Sheet1.Cells(e.Row, e.Column).Value)
            Case SAVE_FPS_COL_PN_KIT_UOM
                PN.ComponentsKit(index).IDUOM = CInt(FPS_KIT_Sheet1.Cells(e.Row, e.Column).Value)
            ' Edits in any other column leave the state and the flags unchanged.
            Case Else
                Exit Sub
        End Select
        ' The state at the same index marks this component for saving, in step with ComponentsKit.
        EtatsComponentsKit(index) = Etat.Change
        ChangementKit = True
        Changement = True
    End Sub

#End Region

End Class
