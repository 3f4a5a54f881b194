' Handles the Delete entry of the context menu on the general-data screen. The tag of the selected
' tree node decides which kind of reference data the grid holds and how its selected rows are
' removed. Most kinds go to the shared DeleteGeneralData routine with their own resource strings,
' parameter type and mode. Relation types, document formats and document sub-types are handled
' inline instead: count the grid's selected rows, ask for confirmation, collect ids from column 0,
' send them in one web-service call, and report a negative result or a SOAP fault in a dialog.
' Each inline path then calls RempliSpread and clears the grid selection, so grid and menu state
' are reset after every attempt.
Imports SPM.Ressources
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports TalvoVia
Imports FarPoint.Win.Spread.DrawingSpace
Imports System.ComponentModel
Imports System.Web.Services.Protocols

Imports DRADEREX.TOOLBOX.VISIOToolBar

Partial Public Class FRM_GeneralData
    Inherits System.Windows.Forms.Form

#Region "Supprimer"

    ''' <summary>
    ''' Reads SelectedNode.Tag directly, so a tree node must be selected when the menu is used. A
    ''' tag that matches no case does nothing.
    ''' </summary>
    Private Sub CTXMNU_DEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_DEL.Click
        Select Case TREE_GENERAL_DATA.SelectedNode.Tag
            Case "Node_Currency"
                ' Each simple case passes the resource strings keyed Title_, Question_,
                ' Error_…UsedBy and Error_Deleting… for its kind, plus its
                ' RSGeneralData.TypeParametre value and Mode. The trailing 0, 1 and Nothing are
                ' identical in every such call, so only the kind-specific arguments vary between
                ' cases.
                DeleteGeneralData(ressource.GetString("Title_Currency"), ressource.GetString("Question_DeleteCurrency"), RSGeneralData.TypeParametre.Currency, ressource.GetString("Error_CurrencyUsedBy"), ressource.GetString("Error_DeletingCurrency"), Mode.Currency, 0, 1, Nothing)
            Case "Node_DelayPayment"
                DeleteGeneralData(ressource.GetString("Title_DelayPayment"), ressource.GetString("Question_DeleteDelayPayment"), RSGeneralData.TypeParametre.DelayPayment, ressource.GetString("Error_DelayPaymentUsedBy"), ressource.GetString("Error_DeletingDelayPayment"), Mode.DelayPayment, 0, 1, Nothing)
            Case "Node_ModePayment"
                DeleteGeneralData(ressource.GetString("Title_ModePayment"), ressource.GetString("Question_DeleteModePayment"), RSGeneralData.TypeParametre.Paiement, ressource.GetString("Error_ModePaymentUsedBy"), ressource.GetString("Error_DeletingModePayment"), Mode.Paiement, 0, 1, Nothing)
            Case "Node_VAT"
                DeleteGeneralData(ressource.GetString("Title_VAT"), ressource.GetString("Question_DeleteVAT"), RSGeneralData.TypeParametre.TVA, ressource.GetString("Error_VATUsedBy"), ressource.GetString("Error_DeletingVAT"), Mode.TVA, 0, 1, Nothing)
            Case "Node_Description"
                DeleteGeneralData(ressource.GetString("Title_Description"), ressource.GetString("Question_DeleteDescription"), RSGeneralData.TypeParametre.Description, ressource.GetString("Error_DescriptionUsedBy"), ressource.GetString("Error_DeletingDescription"), Mode.Description, 0, 1, Nothing)
            Case "Node_Family"
                DeleteGeneralData(ressource.GetString("Title_Family"), ressource.GetString("Question_DeleteFamily"), RSGeneralData.TypeParametre.Famille, ressource.GetString("Error_FamilyUsedBy"), ressource.GetString("Error_DeletingFamily"), Mode.Famille, 0, 1, Nothing)
            Case "Node_MaintenanceAction"
                DeleteGeneralData(ressource.GetString("Title_Maintenance"), ressource.GetString("Question_DeleteMaintenance"), RSGeneralData.TypeParametre.TypeMaintenance, ressource.GetString("Error_MaintenanceUsedBy"), ressource.GetString("Error_DeletingMaintenance"), Mode.TypeMaintenance, 0, 1, Nothing)
            Case "Node_Reliability"
                DeleteGeneralData(ressource.GetString("Title_Reliability"), ressource.GetString("Question_DeleteReliability"), RSGeneralData.TypeParametre.Fiabilite, ressource.GetString("Error_ReliabilityUsedBy"), ressource.GetString("Error_DeletingReliability"), Mode.Fiabilite, 0, 1, Nothing)
            Case "Node_CertifType"
                DeleteGeneralData(ressource.GetString("Title_CertifType"), ressource.GetString("Question_DeleteCertifType"), RSGeneralData.TypeParametre.TypeQualification, ressource.GetString("Error_CertifTypeUsedBy"), ressource.GetString("Error_DeletingCertifType"), Mode.TypeQualification, 0, 1, Nothing)
            Case "Node_CertifCode"
                DeleteGeneralData(ressource.GetString("Title_CertifCode"), ressource.GetString("Question_DeleteCertifCode"), RSGeneralData.TypeParametre.CodeQualification, ressource.GetString("Error_CertifCodeUsedBy"), ressource.GetString("Error_DeletingCertifCode"), Mode.CodeQualification, 0, 1, Nothing)
            Case "Node_TypeAlternate"
                DeleteGeneralData(ressource.GetString("Title_TypeAlternate"), ressource.GetString("Question_DeleteTypeAlternate"), RSGeneralData.TypeParametre.TypeAlternate, ressource.GetString("Error_TypeAlternateUsedBy"), ressource.GetString("Error_DeletingTypeAlternate"), Mode.TypeAlternate, 0, 1, Nothing)
            Case "Node_Cond"
                DeleteGeneralData(ressource.GetString("Title_Cond"), ressource.GetString("Question_DeleteCond"), RSGeneralData.TypeParametre.Conditionnement, ressource.GetString("Error_CondUsedBy"), ressource.GetString("Error_DeletingCond"), Mode.Conditionnement, 0, 1, Nothing)
            Case "Node_UOM"
                DeleteGeneralData(ressource.GetString("Title_UOM"), ressource.GetString("Question_DeleteUOM"), RSGeneralData.TypeParametre.UOM, ressource.GetString("Error_UOMUsedBy"), ressource.GetString("Error_DeletingUOM"), Mode.UOM, 0, 1, Nothing)
            Case "Node_Location"
                DeleteGeneralData(ressource.GetString("Title_Location"), ressource.GetString("Question_DeleteLocation"), RSGeneralData.TypeParametre.Localisation, ressource.GetString("Error_LocationUsedBy"), ressource.GetString("Error_DeletingLocation"), Mode.Localisation, 0, 1, Nothing)
            Case "Node_CustomerCategory"
                DeleteGeneralData(ressource.GetString("Title_CustomerCategory"), ressource.GetString("Question_DeleteCustomerCategory"), RSGeneralData.TypeParametre.CustomerCategory, ressource.GetString("Error_CustomerCategoryUsedBy"), ressource.GetString("Error_DeletingCustomerCategory"), Mode.CustomerCategory, 0, 1, Nothing)
            Case "Node_VendorCategory"
                DeleteGeneralData(ressource.GetString("Title_VendorCategory"), ressource.GetString("Question_DeleteVendorCategory"), RSGeneralData.TypeParametre.VendorCategory, ressource.GetString("Error_VendorCategoryUsedBy"), ressource.GetString("Error_DeletingVendorCategory"), Mode.CustomerCategory, 0, 1, Nothing)
            Case "Node_Department"
                DeleteGeneralData(ressource.GetString("Title_Department"), ressource.GetString("Question_DeleteDepartment"), RSGeneralData.TypeParametre.Department, ressource.GetString("Error_DepartmentUsedBy"), ressource.GetString("Error_DeletingDepartment"), Mode.Department, 0, 1, Nothing)
            Case "Node_Incoterms"
                DeleteGeneralData(ressource.GetString("Title_Incoterms"), ressource.GetString("Question_DeleteIncoterms"), RSGeneralData.TypeParametre.Incoterms, ressource.GetString("Error_IncotermsUsedBy"), ressource.GetString("Error_DeletingIncoterms"), Mode.Incoterms, 0, 1, Nothing)
            Case "Node_Receiving"
                DeleteGeneralData(ressource.GetString("Title_Inspection"), ressource.GetString("Question_DeleteInspection"), RSGeneralData.TypeParametre.Reception, ressource.GetString("Error_InspectionUsedBy"), ressource.GetString("Error_DeletingInspection"), Mode.Reception, 0, 1, Nothing)
            Case "Node_Final"
                ' Shares every resource string and Mode.Reception with Node_Receiving. Only the
                ' TypeParametre value, Final instead of Reception, tells the two apart.
                DeleteGeneralData(ressource.GetString("Title_Inspection"), ressource.GetString("Question_DeleteInspection"), RSGeneralData.TypeParametre.Final, ressource.GetString("Error_InspectionUsedBy"), ressource.GetString("Error_DeletingInspection"), Mode.Reception, 0, 1, Nothing)
            Case "Node_Job"
                DeleteGeneralData(ressource.GetString("Title_Job"), ressource.GetString("Question_DeleteJob"), RSGeneralData.TypeParametre.Metier, ressource.GetString("Error_JobUsedBy"), ressource.GetString("Error_DeletingJob"), Mode.Metier, 0, 1, Nothing)
            Case "Node_Effectivity"
                DeleteGeneralData(ressource.GetString("Title_Effectivity"), ressource.GetString("Question_DeleteEffectivity"), RSGeneralData.TypeParametre.Effectivity, ressource.GetString("Error_EffectivityUsedBy"), ressource.GetString("Error_DeletingEffectivity"), Mode.Effectivity, 0, 1, Nothing)
            Case "Node_Characteristic"
                DeleteGeneralData(ressource.GetString("Title_Characteristic"), ressource.GetString("Question_DeleteCharacteristic"), RSGeneralData.TypeParametre.Caracteristique, ressource.GetString("Error_CharacteristicUsedBy"), ressource.GetString("Error_DeletingCharacteristic"), Mode.Charasteristic, 0, 1, Nothing)
            Case "Node_MilSpec"
                DeleteGeneralData(ressource.GetString("Title_MilSpec"), ressource.GetString("Question_DeleteMilSpec"), RSGeneralData.TypeParametre.NormeMil, ressource.GetString("Error_MilSpecUsedBy"), ressource.GetString("Error_DeletingMilSpec"), Mode.MilSpec, 0, 1, Nothing)
            Case "Node_NATOSpec"
                DeleteGeneralData(ressource.GetString("Title_NATOSpec"), ressource.GetString("Question_DeleteNATOSpec"), RSGeneralData.TypeParametre.NormeNATO, ressource.GetString("Error_NATOSpecUsedBy"), ressource.GetString("Error_DeletingNATOSpec"), Mode.NatoSpec, 0, 1, Nothing)
            Case "Node_OtherSpec"
                DeleteGeneralData(ressource.GetString("Title_OtherSpec"), ressource.GetString("Question_DeleteOtherSpec"), RSGeneralData.TypeParametre.NormeAutre, ressource.GetString("Error_OtherSpecUsedBy"), ressource.GetString("Error_DeletingOtherSpec"), Mode.Specification, 0, 1, Nothing)
            Case "Node_CustomTariffHeading"
                DeleteGeneralData(ressource.GetString("Title_CustomTariffHeading"), ressource.GetString("Question_DeleteCustomTariffHeading"), RSGeneralData.TypeParametre.NatureDouanes, ressource.GetString("Error_CustomTariffHeadingUsedBy"), ressource.GetString("Error_DeletingCustomTariffHeading"), Mode.NatureDouanes, 0, 1, Nothing)
            Case "Node_Documentation"
                DeleteGeneralData(ressource.GetString("Title_Documentation"), ressource.GetString("Question_DeleteDocumentation"), RSGeneralData.TypeParametre.Documentation, ressource.GetString("Error_DocumentationUsedBy"), ressource.GetString("Error_DeletingDocumentation"), Mode.Documentation, 0, 1, Nothing)
            Case "Node_Trace"
                ' Uses the Header_Trace title with the documentation question and error strings
                ' and Mode.Documentation, while TypeParametre.Traceur selects the data sent to the
                ' service.
                DeleteGeneralData(ressource.GetString("Header_Trace"), ressource.GetString("Question_DeleteDocumentation"), RSGeneralData.TypeParametre.Traceur, ressource.GetString("Error_DocumentationUsedBy"), ressource.GetString("Error_DeletingDocumentation"), Mode.Documentation, 0, 1, Nothing)
            Case "Node_ImportLicence"
                DeleteGeneralData(ressource.GetString("Title_ImportLicence"), ressource.GetString("Question_DeleteImportLicence"), RSGeneralData.TypeParametre.LicenceImport, ressource.GetString("Error_ImportLicenceUsedBy"), ressource.GetString("Error_DeletingImportLicence"), Mode.ImportLicence, 0, 1, Nothing)
            Case "Node_Cost"
                DeleteGeneralData(ressource.GetString("Title_Cost"), ressource.GetString("Question_DeleteCost"), RSGeneralData.TypeParametre.Cost, ressource.GetString("Error_CostUsedBy"), ressource.GetString("Error_DeletingCost"), Mode.Cost, 0, 1, Nothing)
            Case "Node_ATAChapter"
                DeleteGeneralData(ressource.GetString("Title_ATAChapter"), ressource.GetString("Question_DeleteATAChapter"), RSGeneralData.TypeParametre.ATAChapter, ressource.GetString("Error_ATAChapterUsedBy"), ressource.GetString("Error_DeletingATAChapter"), Mode.ATAChapter, 0, 1, Nothing)
            Case "Node_Certification"
                DeleteGeneralData(ressource.GetString("Title_Certification"), ressource.GetString("Question_DeleteCertification"), RSGeneralData.TypeParametre.Certification, ressource.GetString("Error_CertificationUsedBy"), ressource.GetString("Error_DeletingCertification"), Mode.Certification, 0, 1, Nothing)
            Case "Node_ReceiptType"
                DeleteGeneralData(ressource.GetString("Title_ReceiptType"), ressource.GetString("Question_DeleteReceiptType"), RSGeneralData.TypeParametre.Receipt, ressource.GetString("Error_ReceiptTypeUsedBy"), ressource.GetString("Error_DeletingReceiptType"), Mode.ReceiptType, 0, 1, Nothing)
            Case "Node_DeliveryType"
                DeleteGeneralData(ressource.GetString("Title_DeliveryType"), ressource.GetString("Question_DeleteDeliveryType"), RSGeneralData.TypeParametre.Delivery, ressource.GetString("Error_DeliveryTypeUsedBy"), ressource.GetString("Error_DeletingDeliveryType"), Mode.DeliveryType, 0, 1, Nothing)
            Case "Node_Comments"
                ' Passes Nothing where the other cases pass an in-use message, so no in-use text
                ' is supplied for comments.
                DeleteGeneralData(ressource.GetString("Title_Comment"), ressource.GetString("Question_DeleteComment"), RSGeneralData.TypeParametre.Comments, Nothing, ressource.GetString("Error_DeletingComment"), Mode.comments, 0, 1, Nothing)
            Case "Node_Trays"
                DeleteGeneralData(ressource.GetString("Title_Tray"), ressource.GetString("Question_DeleteTray"), RSGeneralData.TypeParametre.Tray, ressource.GetString("Error_TrayUsedBy"), ressource.GetString("Error_DeletingTray"), Mode.Tray, 0, 1, Nothing)


            ' Relation types are deleted inline. Besides each selected row, every row whose column
            ' 1 holds a selected row's id is added, and the whole id list goes to
            ' webGeneralData.delete in one call.
            Case "Node_RelationTypeAlternate"
                Dim temp As Integer = 0
                ' Sums RowCount across every selection range so the id array can start at the size
                ' of the selection. For example, two ranges of 3 and 2 rows give a count of 5.
                For i As Integer = 0 To FPS_GENERAL_DATA_Sheet1.GetSelections.GetUpperBound(0)
                    temp += FPS_GENERAL_DATA_Sheet1.GetSelection(i).RowCount
                Next

                ' Declares indices 0 to temp - 1, that is temp slots. With nothing selected, temp
                ' is 0 and the array is empty with an upper bound of -1.
                Dim idItem(temp - 1) As Integer
                Dim j As Long = 0
                Dim m, n As Integer
                'boucle pour memoriser les types utilises
                Dim msg As String
                ' More than one selected row gets the generic multi-item question. A count of 0 or
                ' 1 gets the single-item question, which names the value in column 4 of the active
                ' row.
                If temp > 1 Then msg = ressource.GetString("Question_DeleteSelectedItems") Else msg = ressource.GetString("Question_DeleteRelationTypeAlternate") & " " & FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 4).Value & " ?"

                ' Button2 makes No the default, so pressing Enter declines. Declining skips the
                ' service call but still falls through to the grid refresh and selection reset
                ' below.
                If MessageBox.Show(msg, ressource.GetString("Title_RelationTypeAlternate"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    For i As Integer = 0 To FPS_GENERAL_DATA_Sheet1.GetSelections.Length - 1
                        ' m and n are the first and last rows of this selection range. A range
                        ' starting at row 4 with RowCount 3 gives m = 4 and n = 6.
                        m = FPS_GENERAL_DATA_Sheet1.GetSelection(i).Row
                        n = FPS_GENERAL_DATA_Sheet1.GetSelection(i).Row + FPS_GENERAL_DATA_Sheet1.GetSelection(i).RowCount - 1
                        For k As Integer = m To n
                            ' Column 0 holds the row's id, converted with CInt. j advances once
                            ' per stored id, so once the selected rows are done every slot from
                            ' the initial allocation is filled.
                            idItem(j) = CInt(FPS_GENERAL_DATA_Sheet1.Cells(k, 0).Value)
                            j += 1
                            'Si l'element selectionne n'est pas trouvé dans la suite plus loin 
                            'dans la liste alors il est unique donc rajout de data
                            For w As Integer = 0 To FPS_GENERAL_DATA_Sheet1.RowCount - 1
                                ' Scans the whole sheet for rows whose column 1 equals the current
                                ' row's id while their own id differs, i.e. rows pointing at this
                                ' one. The id comparison keeps a row from matching itself.
                                If (FPS_GENERAL_DATA_Sheet1.Cells(w, 1).Value = FPS_GENERAL_DATA_Sheet1.Cells(k, 0).Value) And (FPS_GENERAL_DATA_Sheet1.Cells(w, 0).Value <> FPS_GENERAL_DATA_Sheet1.Cells(k, 0).Value) Then
                                    ' Each match grows the array by exactly one slot before
                                    ' writing at j, so the write stays in bounds. For example,
                                    ' selected id 5 with two rows whose column 1 is 5 and whose
                                    ' ids are 7 and 9 yields 5, 7, 9.
                                    ReDim Preserve idItem(idItem.GetUpperBound(0) + 1)
                                    idItem(j) = CInt(FPS_GENERAL_DATA_Sheet1.Cells(w, 0).Value)
                                    j += 1
                                End If
                            Next
                        Next

                    Next

                    Try
                        ' Shows the wait state while the service call blocks. FinAttente is
                        ' reached when the call returns or raises a fault.
                        DebutAttente()
                        ' The service receives the relation parameter type and the full id list. A
                        ' negative return opens an in-use warning carrying that value; zero or
                        ' more shows no dialog.
                        Dim errNum As Integer = webGeneralData.delete(RSGeneralData.TypeParametre.TypeAlternateRelation, idItem)
                        FinAttente(False)
                        If errNum < 0 Then
                            ' The warning form gets errNum and Mode.RelationTypeAlternate. It is
                            ' shown modally and disposed once the user closes it.
                            Dim FrmErreur As New FRM_InfoErreur(ressource.GetString("Title_RelationTypeAlternate"), ressource.GetString("Error_RelationTypeAlternateUsedBy"), errNum, FRM_InfoErreur.MessageErreurIcone.Warning, Mode.RelationTypeAlternate, True)
                            FrmErreur.ShowDialog()
                            FrmErreur.Dispose()
                        End If
                    Catch ex As SoapException
                        ' Only SoapException is handled here. The wait state is ended before the
                        ' modal error form shows the fault message followed by its stack trace.
                        FinAttente(False)
                        Dim frm As New FRM_Erreur(ressource.GetString("Error_DeletingRelationTypeAlternate"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_RelationTypeAlternate"), FRM_Erreur.MessageErreurIcone.Error)
                        frm.ShowDialog()
                        frm.Dispose()
                    End Try
                End If
                ' Runs whether or not the user confirmed and whether or not the call succeeded, so
                ' the grid is reloaded after every delete attempt on this node.
                RempliSpread()

                ' temp is a sum of row counts and cannot be negative, so this block runs each
                ' time. The selection is cleared and the Delete and Modify entries are disabled
                ' when visible, so they are not left active with no row selected.
                If temp >= 0 Then
                    FPS_GENERAL_DATA_Sheet1.ClearSelection()
                    If CTXMNU_DEL.Visible = True Then CTXMNU_DEL.Enabled = False
                    If CTXMNU_MODIFY.Visible = True Then CTXMNU_MODIFY.Enabled = False
                End If


            ' Document formats follow the same count, confirm and collect steps as relation types.
            ' They send only the selected rows' ids, with no dependent-row scan, to
            ' webDocType.delFormat.
            Case "Node_Format"
                Dim tmp As Integer = 0
                For i As Integer = 0 To FPS_GENERAL_DATA_Sheet1.GetSelections.GetUpperBound(0)
                    tmp += FPS_GENERAL_DATA_Sheet1.GetSelection(i).RowCount
                Next

                ' tmp slots for tmp selected rows; zero selected rows give an empty array.
                Dim idItem(tmp - 1) As Integer
                Dim j As Long = 0
                Dim m, n As Integer
                'boucle pour memoriser les types utilises
                Dim msg As String
                ' The single-item question names column 1 of the active row, whereas the relation
                ' case reads column 4.
                If tmp > 1 Then msg = ressource.GetString("Question_DeleteSelectedItems") Else msg = ressource.GetString("Question_DeleteFormat") & " " & FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value & " ?"

                If MessageBox.Show(msg, ressource.GetString("Title_Format"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    For i As Integer = 0 To FPS_GENERAL_DATA_Sheet1.GetSelections.Length - 1
                        m = FPS_GENERAL_DATA_Sheet1.GetSelection(i).Row
                        n = FPS_GENERAL_DATA_Sheet1.GetSelection(i).Row + FPS_GENERAL_DATA_Sheet1.GetSelection(i).RowCount - 1
                        For k As Integer = m To n
                            ' Ids come from column 0. The array never grows in this path, so its
                            ' size, fixed from tmp, matches exactly the number of rows written.
                            idItem(j) = CInt(FPS_GENERAL_DATA_Sheet1.Cells(k, 0).Value)
                            j += 1
                        Next
                    Next

                    Try
                        ' Shows the wait state while the service call blocks. FinAttente is
                        ' reached when the call returns or raises a fault.
                        DebutAttente()
                        ' The format call takes only the id array, with no parameter type. A
                        ' negative result is shown as an in-use warning tied to
                        ' Mode.FormatDocument.
                        Dim errNum As Integer = webDocType.delFormat(idItem)
                        FinAttente(False)
                        If errNum < 0 Then
                            Dim frmErreur As New FRM_InfoErreur(ressource.GetString("Title_Format"), ressource.GetString("Error_FormatUsedBy"), errNum, FRM_InfoErreur.MessageErreurIcone.Warning, Mode.FormatDocument, True)
                            frmErreur.ShowDialog()
                            frmErreur.Dispose()
                        End If
                    Catch ex As SoapException
                        ' Ends the wait state before showing the SOAP fault text and stack trace
                        ' under the format-specific title and message.
                        FinAttente(False)
                        Dim frmErreur As New FRM_Erreur(ressource.GetString("Error_DeletingFormat"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Format"), FRM_Erreur.MessageErreurIcone.Error)
                        frmErreur.ShowDialog()
                        frmErreur.Dispose()
                    End Try
                End If
                ' As in the other inline paths, the grid is reloaded and the selection reset even
                ' when the user answered No.
                RempliSpread()

                If tmp >= 0 Then
                    FPS_GENERAL_DATA_Sheet1.ClearSelection()
                    If CTXMNU_DEL.Visible = True Then CTXMNU_DEL.Enabled = False
                    If CTXMNU_MODIFY.Visible = True Then CTXMNU_MODIFY.Enabled = False

                End If

            ' Document sub-types repeat the format path step by step. They differ only in resource
            ' strings, the service method delSousTypeDoc and Mode.DocSubType.
            Case "Node_SubDocType"
                Dim cpt As Integer = 0
                For i As Integer = 0 To FPS_GENERAL_DATA_Sheet1.GetSelections.GetUpperBound(0)
                    cpt += FPS_GENERAL_DATA_Sheet1.GetSelection(i).RowCount
                Next

                Dim idItem(cpt - 1) As Integer
                Dim j As Long = 0
                Dim m, n As Integer
                'boucle pour memoriser les types utilises
                Dim msg As String
                ' A cpt of 0 or 1 builds the single-item question from column 1 of the active row;
                ' anything larger uses the generic multi-item question.
                If cpt > 1 Then msg = ressource.GetString("Question_DeleteSelectedItems") Else msg = ressource.GetString("Question_DeleteDocSubType") & " " & FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value & " ?"

                If MessageBox.Show(msg, ressource.GetString("Title_DocSubType"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    For i As Integer = 0 To FPS_GENERAL_DATA_Sheet1.GetSelections.Length - 1
                        m = FPS_GENERAL_DATA_Sheet1.GetSelection(i).Row
                        n = FPS_GENERAL_DATA_Sheet1.GetSelection(i).Row + FPS_GENERAL_DATA_Sheet1.GetSelection(i).RowCount - 1
                        For k As Integer = m To n
                            ' Stores one id per selected row from column 0, in selection order.
                            ' Ranges covering rows 2–3 and row 7 give the ids of rows 2, 3 and 7.
                            idItem(j) = CInt(FPS_GENERAL_DATA_Sheet1.Cells(k, 0).Value)
                            j += 1
                        Next
                    Next

                    Try
                        ' Shows the wait state while the service call blocks. FinAttente is
                        ' reached when the call returns or raises a fault.
                        DebutAttente()
                        ' A negative return value opens the in-use warning carrying errNum. Any
                        ' other value shows no dialog before the grid is refreshed.
                        Dim errNum As Integer = webDocType.delSousTypeDoc(idItem)
                        FinAttente(False)
                        If errNum < 0 Then
                            Dim frmErreur As New FRM_InfoErreur(ressource.GetString("Title_DocSubType"), ressource.GetString("Error_DocSubTypeUsedBy"), errNum, FRM_InfoErreur.MessageErreurIcone.Warning, Mode.DocSubType, True)
                            frmErreur.ShowDialog()
                            frmErreur.Dispose()
                        End If
                    Catch ex As SoapException
                        FinAttente(False)
                        Dim frmErreur As New FRM_Erreur(ressource.GetString("Error_DeletingDocSubType"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_DocSubType"), FRM_Erreur.MessageErreurIcone.Error)
                        frmErreur.ShowDialog()
                        frmErreur.Dispose()
                    End Try
                End If
                RempliSpread()

                ' This always holds for a row count, so the selection is cleared and the Delete
                ' and Modify entries are disabled after each attempt, including a declined one.
                If cpt >= 0 Then
                    FPS_GENERAL_DATA_Sheet1.ClearSelection()
                    If CTXMNU_DEL.Visible = True Then CTXMNU_DEL.Enabled = False
                    If CTXMNU_MODIFY.Visible = True Then CTXMNU_MODIFY.Enabled = False
                End If

        End Select

    End Sub

#End Region

End Class
