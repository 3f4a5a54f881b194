' Reacts to child editing dialogs closing and to events on the general-data grid. The
' certification, incoterm, currency and interchange-type dialogs copy their values into the form's
' pending New* objects only when they end with Yes. The format, sub-document, characteristic,
' comment, tray and UOM dialogs instead reload the whole grid through RempliSpread. EditChange and
' ButtonClicked record the edited view and row in SpreadEnfant and LigneModifiee, and LeaveCell
' later reads them to save a miscellaneous parameter through the web service. Right-click
' selection and SelectionChanged keep the context menu in step with the rows selected, while
' ChargementEnCours stops any saving while the grid is being filled.
#Region "Imports"
Imports System.ComponentModel
Imports FarPoint.Win.Spread.CellType

Imports TalvoVia.RSGeneralData
Imports CRSGeneralData = TalvoVia.CRSGeneralData

Imports SPM_Core.Constantes
Imports SPM_Core.rsInterface
Imports SPM_Core.Modes
Imports SPM_Core.Colors
Imports SPM_Core.CustomCellTypes
Imports SPM_Core.TypeCellules

Imports System.Resources

Imports System.Web.Services.Protocols
#End Region

Partial Public Class FRM_GeneralData
    Inherits System.Windows.Forms.Form

#Region "Champs"

#End Region


#Region "FrameWork"
#Region "Evènements"
#Region "FRM_INPUT"
    ''' <summary>
    ''' Stores the input dialog's Valeur in NewValue whatever button closed it; when this form is
    ''' itself shown modally it then closes with OK, so the code that opened it can read NewValue
    ''' straight away.
    ''' </summary>
    Private Sub FRM_INPUT_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        NewValue = CType(sender, FRM_Input).Valeur

        If IsModal Then
            DialogResult = System.Windows.Forms.DialogResult.OK
            Close()
        End If
    End Sub
#End Region

#Region "Certification"
    ''' <summary>
    ''' Only a Yes result copies code, category id and category label; any other result leaves
    ''' NewCertif as it was.
    ''' </summary>
    Private Sub FRM_CERTIFICATION_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If CType(sender, FRM_Certification).DialogResult = Windows.Forms.DialogResult.Yes Then
            NewCertif.Code = CType(sender, FRM_Certification).GetSetCode
            NewCertif.IDCategorie = CType(sender, FRM_Certification).GetSetIDCategory
            NewCertif.Categorie = CType(sender, FRM_Certification).GetSetCategory
        Else
        End If
    End Sub
#End Region

#Region "Incoterm"
    ''' <summary>
    ''' Same Yes-only rule: sigle and label are copied into NewIncoterm, otherwise it is left
    ''' untouched.
    ''' </summary>
    Private Sub FRM_INCOTERM_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If CType(sender, FRM_Incoterm).DialogResult = Windows.Forms.DialogResult.Yes Then
            NewIncoterm.Sigle = CType(sender, FRM_Incoterm).GetSetSigle
            NewIncoterm.Libelle = CType(sender, FRM_Incoterm).GetSetLibelle
        Else
        End If
    End Sub
#End Region

#Region "Currency"
    ''' <summary>
    ''' On Yes, the currency label and its safety rate (GetSetTauxSecurite) are copied into
    ''' NewCurrency; on any other result nothing is written.
    ''' </summary>
    Private Sub FRM_CURRENCY_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If CType(sender, FRM_Currency).DialogResult = Windows.Forms.DialogResult.Yes Then
            NewCurrency.Libelle = CType(sender, FRM_Currency).GetSetDevise
            NewCurrency.TauxSecurite = CType(sender, FRM_Currency).GetSetTauxSecurite
        Else
        End If
    End Sub
#End Region

#Region "TypeInterchange"
    ''' <summary>
    ''' Builds the relation from the dialog on Yes; type A and the label always come from the
    ''' dialog, while the reciprocal side depends on the full-interchangeability flag.
    ''' </summary>
    Private Sub FRM_RELATIONTYPEINTERCHANGE_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If CType(sender, FRM_TypeInterchange).DialogResult = Windows.Forms.DialogResult.Yes Then
            NewRelation.Libelle = CType(sender, FRM_TypeInterchange).GetSetRelation
            NewRelation.IDTypeA = CType(sender, FRM_TypeInterchange).GetSetTypeA
            NewRelation.IsFullAlternate = CType(sender, FRM_TypeInterchange).IsFullyInterchangeable
            ' A fully interchangeable relation is symmetric: the reciprocal label and type B
            ' mirror label and type A, so the dialog's reciprocal fields are ignored (label "X"
            ' with type 5 gives reciprocity "X" with type B 5).
            If NewRelation.IsFullAlternate Then
                NewRelation.LibelleReciprocite = NewRelation.Libelle
                NewRelation.IDTypeB = NewRelation.IDTypeA
            Else
                NewRelation.LibelleReciprocite = CType(sender, FRM_TypeInterchange).GetSetRelationReciproque
                NewRelation.IDTypeB = CType(sender, FRM_TypeInterchange).GetSetTypeB
            End If
        Else
        End If
    End Sub
#End Region

#Region "Format"
    ''' <summary>
    ''' These dialogs save their own changes, so a Yes result only needs the grid rebuilt by
    ''' RempliSpread to show them; any other result leaves the grid as it is.
    ''' </summary>
    Private Sub FRM_FORMAT_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If CType(sender, FRM_Format).DialogResult = Windows.Forms.DialogResult.Yes Then
            RempliSpread()
        End If
    End Sub
#End Region

#Region "SousTypeDoc"
    ''' <summary>
    ''' Same refill-on-Yes rule as the format dialog.
    ''' </summary>
    Private Sub FRM_SUBDOC_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If CType(sender, FRM_SousTypeDoc).DialogResult = Windows.Forms.DialogResult.Yes Then
            RempliSpread()
        End If
    End Sub
#End Region

#Region "Caracteristic"
    ''' <summary>
    ''' Same refill-on-Yes rule as the format dialog.
    ''' </summary>
    Private Sub FRM_CHARACTERISTIC_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If CType(sender, FRM_Characteristic).DialogResult = Windows.Forms.DialogResult.Yes Then
            RempliSpread()
        End If
    End Sub
#End Region

#Region "Comment"
    ''' <summary>
    ''' Same refill-on-Yes rule as the format dialog.
    ''' </summary>
    Private Sub FRM_COMMENT_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If CType(sender, FRM_Comments).DialogResult = Windows.Forms.DialogResult.Yes Then
            RempliSpread()
        End If
    End Sub
#End Region

#Region "Tray"
    ''' <summary>
    ''' Same refill-on-Yes rule as the format dialog.
    ''' </summary>
    Private Sub FRM_TRAY_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If CType(sender, FRM_Tray).DialogResult = Windows.Forms.DialogResult.Yes Then
            RempliSpread()
        End If
    End Sub
#End Region

#Region "UOM"
    ''' <summary>
    ''' Same refill-on-Yes rule as the format dialog.
    ''' </summary>
    Private Sub FRM_UOM_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If CType(sender, FRM_UOM).DialogResult = Windows.Forms.DialogResult.Yes Then
            RempliSpread()
        End If
    End Sub
#End Region

#Region "Spread"

    ''' <summary>
    ''' Cet Evènement permet de sélectionner la ligne sur laquelle est cliqué le bouton droit de la souris
    ''' </summary>
    ''' <param name="sender">Spread</param>
    ''' <param name="e">Evènement de Spread</param>
    ''' <remarks></remarks>
    Private Sub FPS_GENERAL_DATA_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_GENERAL_DATA.CellClick

        ' A right-click on a cell that is already selected keeps the current, possibly multi-row,
        ' selection so the context menu acts on all of it; header clicks are ignored.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If FPS_GENERAL_DATA_Sheet1.IsSelected(e.Row, e.Column) = False Then
                If e.ColumnHeader = False Then
                    e.View.Sheets(0).ClearSelection()
                    e.View.Sheets(0).ActiveRowIndex = e.Row
                    ' A column of -1 with a column count of -1 selects the whole clicked row after
                    ' the previous selection was cleared.
                    e.View.Sheets(0).AddSelection(e.Row, -1, 1, -1)
                    ' The selection handler is called directly so the context menu's enabled state
                    ' matches the new single-row selection before the menu opens.
                    FPS_GENERAL_DATA_SelectionChanged(sender, New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View, FPS_GENERAL_DATA_Sheet1.GetSelection(0)))
                End If
            End If
        End If

        ' The view is remembered on every click, left or right, not only when the selection
        ' changes.
        ss = e.View

    End Sub

    ''' <summary>
    ''' Cet évènement permet de griser la commande Modifier si un nombre de lignes superieur à 1 est sélectionné
    ''' </summary>
    ''' <param name="sender">Spread</param>
    ''' <param name="e">Evènement de Spread</param>
    ''' <remarks></remarks>
    Private Sub FPS_GENERAL_DATA_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_GENERAL_DATA.SelectionChanged
        Dim CptLignes As Integer = 0
        Dim j As Integer

        ' Adds up the rows of every selection range; ranges of 2 and 3 rows give 5, which disables
        ' Modify.
        For j = 0 To FPS_GENERAL_DATA_Sheet1.GetSelections.GetUpperBound(0)
            CptLignes += FPS_GENERAL_DATA_Sheet1.GetSelections(j).RowCount
        Next

        ' Modify is enabled only for exactly one selected row (zero rows disables it too), and
        ' only if the item is visible for the current node.
        If CptLignes = 1 Then
            If CTXMNU_MODIFY.Visible Then CTXMNU_MODIFY.Enabled = True
        Else
            If CTXMNU_MODIFY.Visible Then CTXMNU_MODIFY.Enabled = False
        End If
        ' Delete and visibility toggling stay enabled for any selection size, including several
        ' rows.
        If CTXMNU_DEL.Visible Then CTXMNU_DEL.Enabled = True
        If CTXMNU_VISIBLE.Visible Then CTXMNU_VISIBLE.Enabled = True
    End Sub

    ''' <summary>
    ''' utilisé pour l'enregistrement des modifications 
    ''' qui ont été effectuées dans le spread au niveau DateTime/MiscParam
    ''' </summary>
    ''' <param name="sender">FPS_GENERAL_DATA</param>
    ''' <param name="e">Paramètres interne li"s à l'évènement</param>
    ''' <remarks></remarks>
    Private Sub FPS_GENERAL_DATA_LeaveCell(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeaveCellEventArgs) Handles FPS_GENERAL_DATA.LeaveCell

        Dim StringTemp As String  'Variable pour l'enregistrement du dernier format avant un cancel

        ' Saving happens only after loading, for the Node_MiscParam node, and only when EditChange
        ' or ButtonClicked has set SpreadEnfant; on row LigneModifiee, column 2 holds the
        ' parameter name, column 3 its value and column 1 the key sent to the service.
        If ChargementEnCours = False Then
            Select Case TREE_GENERAL_DATA.SelectedNode.Tag
                Case "Node_MiscParam"
                    If SpreadEnfant IsNot Nothing Then

                        Select Case SpreadEnfant.Sheets(0).Cells(LigneModifiee, 2).Value
                            Case ressource.GetString("BD_Format")
                                ' The format is applied only when leaving row 0 with a value that
                                ' differs from the current UserDefinedFormat; otherwise this
                                ' branch does nothing and the save below still runs.
                                If e.Row <> 0 OrElse StrComp(DateTimeCell.UserDefinedFormat, SpreadEnfant.Sheets(0).Cells(LigneModifiee, 3).Value) = 0 Then
                                Else
                                    ' The current format is kept so it can be put back if the
                                    ' typed one is rejected.
                                    StringTemp = DateTimeCell.UserDefinedFormat
                                    DateTimeCell.UserDefinedFormat = SpreadEnfant.Sheets(0).Cells(LigneModifiee, 3).Value   'Si la donnée saisie ne correspond pas à un format correct, il sera impossible de terminer la saisie de la colonne Valeur
                                    '   dans le spread. Il suffira de paramétrer DateTimeCell.UserDefinedFormat avec l'ancienne valeur (celle contenue dans la base de données) 
                                    '   pour que le cancel fonctionne et que la valeur contenue dans la cellule revienne à sa valeur initiale
                                    If DateTimeCell.UserDefinedFormat Is Nothing Then
                                        DateTimeCell.UserDefinedFormat = StringTemp
                                        SpreadEnfant.Sheets(0).Cells(e.Row, 3).Value = StringTemp
                                        MessageBox.Show(ressource.GetString("Error_InvalidDateTimeFormat"), ressource.GetString("Title_DateTimeFormat"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        Exit Sub
                                    Else
                                    End If
                                End If
                            Case ressource.GetString("BD_AMFormat")
                                ' The AM and PM designators go straight to the date-time cell
                                ' type, so cells using it show them at once.
                                DateTimeCell.AMString = SpreadEnfant.Sheets(0).Cells(LigneModifiee, 3).Value
                            Case ressource.GetString("BD_PMFormat")
                                DateTimeCell.PMString = SpreadEnfant.Sheets(0).Cells(LigneModifiee, 3).Value
                            Case ressource.GetString("BD_MailTo")
                                ' The mail recipient, interfering characters and
                                ' auto-decomposition setting are copied into the shared K_
                                ' variables so other code uses the new values without reloading.
                                K_MAIL_REPORT = SpreadEnfant.Sheets(0).Cells(LigneModifiee, 3).Value
                            Case ressource.GetString("BD_InterfChar")
                                K_CARACT_PARASITES = SpreadEnfant.Sheets(0).Cells(LigneModifiee, 3).Value
                            Case ressource.GetString("BD_AutoDecomposition")
                                K_AUTO_DECOMPOSITION = SpreadEnfant.Sheets(0).Cells(LigneModifiee, 3).Value
                            Case ressource.GetString("BD_AutorizedChar")
                                ' A new authorized-character list is refused while any PN still
                                ' contains a character outside it; SpreadEnfant is cleared and
                                ' nothing is saved or copied into K_CARACT_AUTORISES.
                                If VerifSiPNContientForbiddenCharacter() Then
                                    SpreadEnfant = Nothing
                                    Exit Sub
                                Else
                                    K_CARACT_AUTORISES = SpreadEnfant.Sheets(0).Cells(LigneModifiee, 3).Value
                                End If
                        End Select

                        ' Keeps the " tt" suffix in step with the designators: "HH:mm" with an AM
                        ' or PM string set becomes "HH:mm tt", and clearing both turns "hh:mm tt"
                        ' back into "hh:mm". This runs for every MiscParam row, not only the AM/PM
                        ' ones.
                        If DateTimeCell.AMString IsNot Nothing Or DateTimeCell.PMString IsNot Nothing Then
                            If Strings.Right(DateTimeCell.UserDefinedFormat, 3) <> " tt" Then
                                DateTimeCell.UserDefinedFormat = DateTimeCell.UserDefinedFormat & " tt"
                            End If
                        ElseIf DateTimeCell.AMString Is Nothing And DateTimeCell.PMString Is Nothing And Strings.Right(DateTimeCell.UserDefinedFormat, 3) = " tt" Then
                            DateTimeCell.UserDefinedFormat = Mid(DateTimeCell.UserDefinedFormat, 1, Len(DateTimeCell.UserDefinedFormat) - 3)
                        End If

                        Try
                            ' Sends the row's key and new value with the user id; on success
                            ' SpreadEnfant is cleared so the next LeaveCell does nothing until
                            ' another edit.
                            webGeneralData.modifyMiscParam(SpreadEnfant.Sheets(0).Cells(LigneModifiee, 1).Value, SpreadEnfant.Sheets(0).Cells(LigneModifiee, 3).Value, User.IDUser)
                            SpreadEnfant = Nothing
                            FinAttente(False)
                        Catch ex As SoapException
                            Dim err = New FRM_Erreur(ressource.GetString("Error_ModifyingDateTimeFormat"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_DateTimeFormat"), FRM_Erreur.MessageErreurIcone.Error)
                            err.ShowDialog()
                            err.Dispose()
                        End Try

                    Else

                    End If
                Case Else

            End Select
        Else

        End If
    End Sub

    ''' <summary>
    ''' vérifie si un PN contient un character interdit au niveau DataName
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function VerifSiPNContientForbiddenCharacter() As Boolean
        ' Reads the proposed character list from column 3 of the edited row; an empty list returns
        ' False without calling the service.
        Dim txt As String = SpreadEnfant.Sheets(0).Cells(LigneModifiee, 3).Value.ToString

        If txt.Length > 0 Then
            DebutAttente()
            ' The service returns the offending PN data; Nothing or an empty list means no PN
            ' conflicts and the function returns False.
            Dim pn As ArrayList = webGeneralData.getPnQuiContientCaractereInterdit(txt)

            If pn Is Nothing = False Then
                If pn.Count > 0 Then
                    ' Two entries are expected; the message replaces %1 with the first entry and
                    ' %2 with the character code of its first character (Asc).
                    Debug.Assert(pn.Count = 2)

                    Dim msg As String = Replace(GetLocalStr("Forbidden_Character_Founded_PN"), "%1", pn.Item(0))
                    msg = Replace(msg, "%2", Asc(pn.Item(0)))

                    ' The wait state is ended before the message box on this path and also on the
                    ' no-conflict path.
                    FinAttente(False)
                    MessageBox.Show(msg, GetLocalStr("Category_GeneralData"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return True
                End If
            End If
            FinAttente(False)
        End If

        Return False
    End Function


    ''' <summary>
    ''' utilisé pour l'enregistrement des modifications 
    ''' qui ont été effectuées dans le spread
    ''' </summary>
    ''' <param name="sender">Spread</param>
    ''' <param name="e">variables internes liés au Spread</param>
    ''' <remarks></remarks>
    Private Sub FPS_GENERAL_DATA_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_GENERAL_DATA.EditChange

        ' Edits made while the grid is being filled are ignored; otherwise the view and row are
        ' remembered for LeaveCell to save.
        If ChargementEnCours Then
            Exit Sub
        Else
            SpreadEnfant = e.View
            LigneModifiee = e.Row
        End If

    End Sub


    ''' <summary>
    ''' Cet Evènement permet de mettre à jour la base de données lors d'un clique sur la case à cocher 
    ''' </summary>
    ''' <param name="sender">Spread</param>
    ''' <param name="e">Evènements du Spread</param>
    ''' <remarks></remarks>
    Private Sub FPS_SPREAD_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_GENERAL_DATA.ButtonClicked
        Dim NewState As Integer
        Dim indice As Integer

        ' Only checkbox clicks are handled, dispatched on the selected tree node; column 0 holds
        ' the record id, and the active cell, which is the clicked box, gives the new state.
        If TypeOf (e.EditingControl) Is FarPoint.Win.FpCheckBox Then
            Select Case TREE_GENERAL_DATA.SelectedNode.Tag
                Case "Node_Reliability"
                    If e.Column = 2 Then
                        DebutAttente()
                        Try
                            webGeneralData.modifyValeurBooleenne(TypeParametre.TYPE_PREVENTION, FPS_GENERAL_DATA_Sheet1.Cells(e.Row, 0).Value, FPS_GENERAL_DATA_Sheet1.ActiveCell.Value, User.IDUser)
                        Catch ex As SoapException
                            Dim err = New FRM_Erreur(ressource.GetString("Error_ModifyingReliabilityPrevention"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Reliability"), FRM_Erreur.MessageErreurIcone.Error)
                            err.ShowDialog()
                            err.Dispose()
                        End Try

                        FinAttente(False)
                    End If
                Case "Node_Country"
                    If e.Column = 2 Then
                        Try
                            DebutAttente()
                            ' modifyVisible returns the resulting state; a negative value means
                            ' the country is in use, so that value goes to the info dialog and the
                            ' box is set back to 1 in the grid.
                            NewState = webPays.modifyVisible(FPS_GENERAL_DATA_Sheet1.Cells(e.Row, 0).Value, FPS_GENERAL_DATA_Sheet1.ActiveCell.Value, User.IDUser)
                            FinAttente(False)

                            If NewState < 0 Then
                                Dim info = New FRM_InfoErreur(ressource.GetString("Title_Country"), ressource.GetString("Error_CountryUsedBy"), NewState, FRM_InfoErreur.MessageErreurIcone.Warning, Mode.NotInUse, True)
                                info.ShowDialog()
                                info.Dispose()
                                FPS_GENERAL_DATA_Sheet1.Cells(e.Row, e.Column).Value = 1
                            End If

                        Catch ex As SoapException
                            ' The wait state is ended in the catch too, since the failure may come
                            ' before the FinAttente inside the Try.
                            FinAttente(False)
                            Dim err = New FRM_Erreur(ressource.GetString("Error_ModifyingCountry"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Country"), FRM_Erreur.MessageErreurIcone.Error)
                            err.ShowDialog()
                            err.Dispose()
                        End Try

                    End If
                Case "Node_CertifCode"

                    ' For certification codes the checkbox sits in column 4, not column 2.
                    If e.Column = 4 Then
                        DebutAttente()
                        Try
                            webGeneralData.modifyValeurBooleenne(TypeParametre.TYPE_CERTIFSELECTED, FPS_GENERAL_DATA_Sheet1.Cells(e.Row, 0).Value, FPS_GENERAL_DATA_Sheet1.ActiveCell.Value, User.IDUser)
                        Catch ex As SoapException
                            Dim err = New FRM_Erreur(ressource.GetString("Error_ModifyingCertifCodePrevention"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_CertifCode"), FRM_Erreur.MessageErreurIcone.Error)
                            err.ShowDialog()
                            err.Dispose()
                        End Try

                        FinAttente(False)
                    End If


                Case "Node_UOM"
                    If e.Column = 2 Then
                        DebutAttente()

                        Try

                            ' Units of measure allow a single checked row: checking one unchecks
                            ' every other row in the grid, so with row 1 checked, clicking row 3
                            ' clears row 1 locally; only the clicked row's value is sent to the
                            ' service.
                            If FPS_GENERAL_DATA_Sheet1.Cells(e.Row, e.Column).Value = True Then

                                For indice = 0 To FPS_GENERAL_DATA_Sheet1.Rows.Count - 1
                                    If indice <> e.Row AndAlso FPS_GENERAL_DATA_Sheet1.Cells(indice, e.Column).Value = True Then
                                        FPS_GENERAL_DATA_Sheet1.Cells(indice, e.Column).Value = False
                                    End If
                                Next
                            End If

                            webGeneralData.modifyValeurBooleenne(TypeParametre.TYPE_UOM, FPS_GENERAL_DATA_Sheet1.Cells(e.Row, 0).Value, FPS_GENERAL_DATA_Sheet1.Cells(e.Row, 2).Value, User.IDUser)

                        Catch ex As SoapException
                            Dim err = New FRM_Erreur(ressource.GetString("Error_ModifyingUOM"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_UOM"), FRM_Erreur.MessageErreurIcone.Error)
                            err.ShowDialog()
                            err.Dispose()
                        End Try

                        FinAttente(False)
                    End If
                Case "Node_TypeAlternate"
                    ' Column 2 stores the not-interchangeable flag and column 3 the unknown flag
                    ' of the alternate type; clicks in other columns are ignored.
                    Select Case e.Column
                        'vérification de la disponibilité pour les cellules concernant la colonne 2
                        Case 2
                            DebutAttente()
                            Try
                                webGeneralData.modifyBoolPtyTypeAlternate(PtyTypeAlternate.NotInterchangeable, FPS_GENERAL_DATA_Sheet1.Cells(e.Row, 0).Value, FPS_GENERAL_DATA_Sheet1.ActiveCell.Value, User.IDUser)
                            Catch ex As SoapException
                                Dim err = New FRM_Erreur(ressource.GetString("Error_ModifyingTypeAlternateNotInterchangeable"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_TypeAlternate"), FRM_Erreur.MessageErreurIcone.Error)
                                err.ShowDialog()
                                err.Dispose()
                            End Try
                            FinAttente(False)

                        'vérification de la disponibilité pour les cellules concernant la colonne 3
                        Case 3
                            DebutAttente()
                            Try
                                webGeneralData.modifyBoolPtyTypeAlternate(PtyTypeAlternate.Unknown, FPS_GENERAL_DATA_Sheet1.Cells(e.Row, 0).Value, FPS_GENERAL_DATA_Sheet1.ActiveCell.Value, User.IDUser)
                            Catch ex As SoapException
                                Dim err = New FRM_Erreur(ressource.GetString("Error_ModifyingTypeAlternateUnknown"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_TypeAlternate"), FRM_Erreur.MessageErreurIcone.Error)
                                err.ShowDialog()
                                err.Dispose()
                            End Try
                            FinAttente(False)
                    End Select


                Case "Node_MiscParam"

                    ' A checkbox value in column 3 is not saved here; the view and row are
                    ' recorded so LeaveCell saves it through modifyMiscParam when the cell is
                    ' left.
                    If e.Column = 3 Then

                        SpreadEnfant = e.View
                        LigneModifiee = e.Row

                    End If
            End Select
        Else
        End If

    End Sub

#End Region
#End Region

#Region "Méthodes"

#End Region
#End Region

End Class
