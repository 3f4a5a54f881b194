Imports SPM.Param_tres
Imports TalvoVia
Imports TalvoVia.NSDocType
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports System.Math
Imports SPM.VBToolBox
Imports SPMStatus_Library.NSStatusEvaluate

Partial Public Class FRM_GeneralData
    Inherits System.Windows.Forms.Form

#Region " Contextual Menu "

#Region " Modify "

    ''' <summary>
    ''' Handles the Modify context-menu entry. It branches on the Tag of the selected tree node and
    ''' edits the active grid row, whose column 0 always holds the record id sent to the service.
    ''' After any branch, the grid is re-sorted and the dialog result fields are cleared.
    ''' </summary>
    Private Sub CTXMNU_MODIFY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_MODIFY.Click
        ' newTypeAlt is declared for the whole method but is filled only in the
        ' Node_RelationTypeAlternate branch. There it keeps the row as it was before editing, so
        ' it can be compared field by field with NewRelation, and its IsFullAlternate flag can be
        ' sent to the service and used to choose how the grid is patched.
        Dim newTypeAlt As RelationTypeAlternate
        ' The tag is compared with literal node names. A tag that matches no Case skips every
        ' branch, but the sort and the clearing of the result fields after End Select still run.
        ' Every branch edits the grid's active row, so that row must be the record the user chose
        ' before this menu entry fires.
        Select Case TREE_GENERAL_DATA.SelectedNode.Tag
            Case "Node_Currency"
                ' The dialog variable is declared here and created only after the old values have
                ' been read from the grid.
                Dim FrmCurrency As FRM_Currency
                Dim currentCurrency As Currency
                ' Column 1 holds the currency label and column 2 its TauxSecurite. These old
                ' values are kept so the service is only called when the dialog changed one of
                ' them.
                currentCurrency.Libelle = FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value
                ' The cell values are assigned straight into the fields. They keep whatever the
                ' grid holds, including an empty cell, so an empty old value can still differ from
                ' a non-empty one entered in the dialog.
                currentCurrency.TauxSecurite = FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 2).Value
                ' A new dialog is built on each Modify, so no values carry over from an earlier
                ' edit. It starts from the two values set just below.
                FrmCurrency = New FRM_Currency()
                ' Seeding the dialog with the current label and rate lets the user edit the
                ' existing values instead of typing them again. If the user confirms without
                ' changing anything, the change test below skips the service call.
                FrmCurrency.GetSetDevise = currentCurrency.Libelle
                FrmCurrency.GetSetTauxSecurite = currentCurrency.TauxSecurite
                ' The dialog's answer is read below from NewCurrency, not from the dialog itself,
                ' so the Closing handler must be attached before ShowDialog.
                AddHandler FrmCurrency.Closing, AddressOf FRM_CURRENCY_Closing
                ' ShowDialog blocks until the dialog closes. The Closing handler attached above
                ' runs during that wait, so NewCurrency is already set when the next lines read
                ' it.
                FrmCurrency.ShowDialog()
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' here once its result has been captured.
                FrmCurrency.Dispose()
                ' In Visual Basic, a string compared with Nothing also equals the empty string. An
                ' empty label is therefore treated the same as a cancelled dialog, and nothing is
                ' saved.
                If Not NewCurrency.Libelle = Nothing Then
                    ' Not binds more tightly than Or, so this reads as (label changed) Or (rate
                    ' changed). Example: the label stays the same and the rate goes from 5 to 7.
                    ' The first test is False and the second is True, so the service is called.
                    If Not NewCurrency.TauxSecurite = currentCurrency.TauxSecurite Or Not NewCurrency.Libelle = currentCurrency.Libelle Then
                        Try
                            Dim retour As Integer
                            ' DebutAttente and FinAttente bracket the service call. FinAttente is
                            ' called both after a normal return and in the SoapException handler,
                            ' so the wait state ends before either kind of message is shown.
                            Call DebutAttente()
                            ' Any non-zero return is reported as an existing currency, with the
                            ' code shown in the message. The grid is updated only on 0, so it
                            ' always matches what the server accepted.
                            retour = webGeneralData.modifyDoubleElement(RSGeneralData.TypeParametre.Currency, FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, NewCurrency.Libelle, NewCurrency.TauxSecurite, User.IDUser)
                            ' The wait state ends before the return code is examined, so the
                            ' warning form below opens after the wait has finished.
                            Call FinAttente()
                            ' Not applies to the result of retour = 0, so this branch is taken for
                            ' every non-zero code, negative or positive.
                            If Not retour = 0 Then
                                ' The return code is passed to the warning form together with the
                                ' title and message, so the user sees the code the service
                                ' produced.
                                Dim FrmInfoE As New FRM_InfoErreur(ressource.GetString("Title_Currency"), ressource.GetString("Error_ExistingCurrency"), retour, FRM_InfoErreur.MessageErreurIcone.Warning)
                                Call FrmInfoE.ShowDialog()
                                Call FrmInfoE.Dispose()
                            Else
                                ' Both cells are rewritten from NewCurrency only after a 0 return.
                                ' A failed call leaves the row showing its old label and rate.
                                FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value = NewCurrency.Libelle
                                FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 2).Value = NewCurrency.TauxSecurite
                            End If
                        Catch soapEx As System.Web.Services.Protocols.SoapException
                            Call FinAttente()
                            ' The error form gets a resource message and the SOAP message joined
                            ' to its stack trace with a carriage return. It is shown modally and
                            ' disposed, and the grid row is left unchanged.
                            Dim FrmError As New FRM_Erreur(ressource.GetString("Error_ModifyingCurrency"), soapEx.Message & vbCr & soapEx.StackTrace, ressource.GetString("Title_Currency"))

                            Call FrmError.ShowDialog()
                            Call FrmError.Dispose()
                        End Try
                    End If
                End If
            ' The condition editor differs from the currency editor in three ways: it reads its
            ' result from DialogResult, it trims the entered text, and it is disposed only after
            ' its properties have been read back.
            Case "Node_Cond"
                Dim condition As String
                Dim partsBase As String
                ' Column 1 holds the condition and column 2 the parts base.
                condition = FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value
                partsBase = FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 2).Value
                ' The dialog is seeded with both current cell values so it opens showing the row
                ' being edited.
                Dim frmCond As New FRM_Cond()
                frmCond.GetSetCondition = condition
                frmCond.GetSetPartsBase = partsBase
                ' Unlike the other editors, this dialog is checked through its DialogResult and
                ' not through a Closing handler.
                If frmCond.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' The entered text is trimmed before comparing and saving, so leading and
                    ' trailing spaces are never stored.
                    Dim sCondition As String = Trim(frmCond.GetSetCondition)
                    Dim sPartsBase As String = Trim(frmCond.GetSetPartsBase)
                    ' The trimmed new values are compared with the untrimmed old ones. Example:
                    ' the old cell holds ABC followed by a space and the user confirms without
                    ' editing. The trimmed value ABC differs from the old one, so the service is
                    ' still called and the cell is rewritten without the space.
                    If Not sCondition = condition Or Not sPartsBase = partsBase Then
                        Try
                            Dim retour As Integer
                            Call DebutAttente()
                            'MODIFICATION 2.3
                            retour = webGeneralData.modifyDoubleElement(RSGeneralData.TypeParametre.Condition, FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, sPartsBase, sCondition, User.IDUser)
                            Call FinAttente()
                            ' On a non-zero return the row keeps its old values. Only a 0 return
                            ' writes the trimmed values back.
                            If Not retour = 0 Then
                                MsgBox("Error_ExistingCond", "Title_Cond", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Else
                                ' The grid gets the trimmed strings, so it matches what was sent
                                ' to the service.
                                FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value = sCondition
                                FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 2).Value = sPartsBase
                            End If
                        Catch soapEx As System.Web.Services.Protocols.SoapException
                            Call FinAttente()
                            ' On a SOAP failure the wait state is ended first, and then the error
                            ' form shows the SOAP message and stack trace under the condition
                            ' title.
                            Dim FrmError As New FRM_Erreur(ressource.GetString("Error_ExistingCond"), soapEx.Message & vbCr & soapEx.StackTrace, ressource.GetString("Title_Cond"))
                            Call FrmError.ShowDialog()
                            Call FrmError.Dispose()
                        End Try
                    End If

                End If
                ' Dispose is called after GetSetCondition and GetSetPartsBase have been read back.
                ' It runs whether the dialog returned OK or not.
                frmCond.Dispose()
            ' A certification code row has four used columns: id, code, category id and category
            ' name.
            Case "Node_CertifCode"
                Dim oldCertif As CertifCode
                ' Column 2 holds the category id and column 3 its display name. Only the code and
                ' the id are sent to the service, but all three cells are refreshed on success.
                oldCertif.Code = FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value
                oldCertif.IDCategorie = FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 2).Value
                oldCertif.Categorie = FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 3).Value
                ' The dialog gets only the code and the category id. The category name comes back
                ' through NewCertif, which is filled by the Closing handler attached next.
                Dim frmCertif As New FRM_Certification()
                frmCertif.GetSetCode = oldCertif.Code
                frmCertif.GetSetIDCategory = oldCertif.IDCategorie
                AddHandler frmCertif.Closing, AddressOf FRM_CERTIFICATION_Closing
                frmCertif.ShowDialog()
                frmCertif.Dispose()
                ' As with currency, a Nothing or empty code in NewCertif is treated as a cancelled
                ' dialog.
                If Not NewCertif.Code = Nothing Then
                    ' The category name is not compared. Only a change of code or of category id
                    ' triggers the service call, for example the same code moved from category id
                    ' 2 to 4.
                    If Not NewCertif.Code = oldCertif.Code Or Not NewCertif.IDCategorie = oldCertif.IDCategorie Then
                        Try
                            Dim retour As Integer
                            Call DebutAttente()
                            ' The two values sent are the new code and the new category id.
                            retour = webGeneralData.modifyDoubleElement(RSGeneralData.TypeParametre.CertifCode, FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, NewCertif.Code, NewCertif.IDCategorie, User.IDUser)
                            Call FinAttente()
                            ' Any non-zero return leaves all three cells as they were and shows
                            ' the existing-code warning with the returned code.
                            If Not retour = 0 Then
                                Dim FrmInfoE As New FRM_InfoErreur(ressource.GetString("Title_CertifCode"), ressource.GetString("Error_ExistingCertifCode"), retour, FRM_InfoErreur.MessageErreurIcone.Warning)
                                Call FrmInfoE.ShowDialog()
                                Call FrmInfoE.Dispose()
                            Else
                                FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value = NewCertif.Code
                                ' The category name shown in column 3 is taken from the dialog
                                ' result, because the service call returns only a status.
                                FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 2).Value = NewCertif.IDCategorie
                                FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 3).Value = NewCertif.Categorie
                            End If
                        Catch soapEx As System.Web.Services.Protocols.SoapException
                            Call FinAttente()
                            ' The SOAP handler ends the wait state and reports the failure under
                            ' the certification code title, and the grid is left untouched.
                            Dim FrmError As New FRM_Erreur(ressource.GetString("Error_ModifyingCertifCode"), soapEx.Message & vbCr & soapEx.StackTrace, ressource.GetString("Title_CertifCode"))
                            Call FrmError.ShowDialog()
                            Call FrmError.Dispose()
                        End Try
                    End If
                End If
            Case "Node_RelationTypeAlternate"
                ' Relation rows use six columns: 0 is the id, 1 is the id of the reciprocal row, 2
                ' and 3 are type A and type B, 4 is the label and 5 is the reciprocal label.
                newTypeAlt.Libelle = FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 4).Value
                newTypeAlt.LibelleReciprocite = FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 5).Value
                newTypeAlt.IDTypeA = FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 2).Value
                newTypeAlt.IDTypeB = FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 3).Value
                ' A relation is full when both types are the same, for example type A 3 and type B
                ' 3. This flag describes the row before editing, and it decides below how the grid
                ' is reshaped.
                newTypeAlt.IsFullAlternate = (newTypeAlt.IDTypeA = newTypeAlt.IDTypeB)
                ' The dialog is seeded with both labels and both type ids taken from the row
                ' before editing.
                Dim frmTI As New FRM_TypeInterchange()
                frmTI.GetSetRelation = newTypeAlt.Libelle
                frmTI.GetSetRelationReciproque = newTypeAlt.LibelleReciprocite
                frmTI.GetSetTypeA = newTypeAlt.IDTypeA
                frmTI.GetSetTypeB = newTypeAlt.IDTypeB
                ' FRM_RELATIONTYPEINTERCHANGE_Closing is the source of NewRelation, which is read
                ' after the dialog has closed and been disposed.
                AddHandler frmTI.Closing, AddressOf FRM_RELATIONTYPEINTERCHANGE_Closing
                frmTI.ShowDialog()
                frmTI.Dispose()
                ' As in the other dialog branches, a Nothing or empty label in NewRelation means
                ' no answer, and nothing is saved.
                If Not NewRelation.Libelle = Nothing Then
                    ' The service is called only if at least one of the four edited fields
                    ' changed.
                    If Not NewRelation.Libelle = newTypeAlt.Libelle _
                    Or Not NewRelation.LibelleReciprocite = newTypeAlt.LibelleReciprocite _
                    Or Not NewRelation.IDTypeA = newTypeAlt.IDTypeA _
                    Or Not NewRelation.IDTypeB = newTypeAlt.IDTypeB Then
                        ' Everything from the service call through the grid patch runs inside one
                        ' Try, so a SoapException leaves the grid exactly as it was.
                        Try
                            Dim retour As Integer
                            Call DebutAttente()
                            ' Both the row id and its reciprocal id are sent, together with the
                            ' old full flag, so the server can decide whether to create or drop
                            ' the reciprocal record.
                            retour = webGeneralData.modifyRelationTypeAlternate(FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value, NewRelation.Libelle, NewRelation.LibelleReciprocite, NewRelation.IDTypeA, NewRelation.IDTypeB, newTypeAlt.IsFullAlternate, User.IDUser) '10.6.3
                            ' The wait state ends before the return value is used, whether it is
                            ' an error code or a reciprocal id.
                            Call FinAttente()
                            ' A return of -1 means the relation already exists. Any value below -1
                            ' means it is in use, and that case opens the error form in
                            ' TypeAlternateUtilise mode. A value of 0 or more is success.
                            If retour = -1 Then
                                ' For an existing relation, no cell is changed and the warning
                                ' shows the returned code.
                                Dim FrmInfoE As New FRM_InfoErreur(ressource.GetString("Title_RelationTypeAlternate"), ressource.GetString("Error_ExistingRelationTypeAlternate"), retour, FRM_InfoErreur.MessageErreurIcone.Warning)
                                Call FrmInfoE.ShowDialog()
                                Call FrmInfoE.Dispose()
                            ElseIf retour < -1 Then
                                ' The in-use form gets two extra arguments,
                                ' Mode.TypeAlternateUtilise and True, that the other warnings in
                                ' this method do not pass, along with the returned code.
                                Dim FrmInfoE As New FRM_InfoErreur(ressource.GetString("Title_TypeAlternate"), ressource.GetString("Error_RelationTypeAlternateUsedBy"), retour, FRM_InfoErreur.MessageErreurIcone.Warning, Mode.TypeAlternateUtilise, True)
                                Call FrmInfoE.ShowDialog()
                                Call FrmInfoE.Dispose()
                            Else
                                ' Four transitions follow: full to full, full to split, split to
                                ' full, and split to split. The grid is patched locally for each
                                ' one and not reloaded.
                                If newTypeAlt.IsFullAlternate Then
                                    ' The old flag from newTypeAlt and the new flag on NewRelation
                                    ' together choose one of the four grid updates.
                                    If NewRelation.IsFullAlternate Then
                                        ' A full relation points at itself, so column 1 is set to
                                        ' the row's own id. Both label columns also get the same
                                        ' label.
                                        FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value = FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value
                                        ' The row keeps its own id in column 0. Only the types and
                                        ' labels change.
                                        FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 2).Value = NewRelation.IDTypeA
                                        FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 3).Value = NewRelation.IDTypeB
                                        FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 4).Value = NewRelation.Libelle
                                        FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 5).Value = NewRelation.Libelle
                                    Else
                                        ' When a full relation becomes two-sided, the return value
                                        ' is the id of the new reciprocal record. Example: if the
                                        ' active row has id 12 and the service returns 40, this
                                        ' row's column 1 becomes 40.
                                        FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value = retour
                                        ' The active row now shows the label and the reciprocal
                                        ' label as entered, because it is no longer its own
                                        ' reciprocal.
                                        FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 2).Value = NewRelation.IDTypeA
                                        FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 3).Value = NewRelation.IDTypeB
                                        FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 4).Value = NewRelation.Libelle
                                        FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 5).Value = NewRelation.LibelleReciprocite
                                        ' A mirror row is appended with the types and labels
                                        ' swapped. Continuing the example, it gets id 40 and
                                        ' points back to 12. The sort at the end moves it into
                                        ' order.
                                        FPS_GENERAL_DATA_Sheet1.RowCount += 1
                                        ' After RowCount grows by one, RowCount - 1 is the index
                                        ' of the appended row. ActiveRowIndex still points at the
                                        ' edited row, because a row added at the end does not
                                        ' shift the earlier rows.
                                        FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.RowCount - 1, 0).Value = retour
                                        ' The mirror's column 1 takes the active row's id, so each
                                        ' of the two rows holds the other's id as its reciprocal.
                                        FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.RowCount - 1, 1).Value = FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value
                                        ' Type A and type B are swapped for the mirror, so it
                                        ' describes the same relation as seen from the other side.
                                        FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.RowCount - 1, 2).Value = NewRelation.IDTypeB
                                        FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.RowCount - 1, 3).Value = NewRelation.IDTypeA
                                        ' The labels are swapped as well. The mirror's main label
                                        ' is the reciprocal label, and its reciprocal label is the
                                        ' main label.
                                        FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.RowCount - 1, 4).Value = NewRelation.LibelleReciprocite
                                        FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.RowCount - 1, 5).Value = NewRelation.Libelle
                                    End If
                                Else
                                    If NewRelation.IsFullAlternate Then
                                        ' The reciprocal row is found through column 1 of the
                                        ' active row. This must happen before column 1 is
                                        ' overwritten with the row's own id below, or the partner
                                        ' row could no longer be located.
                                        For j As Integer = 0 To FPS_GENERAL_DATA_Sheet1.RowCount - 1
                                            ' Rows are matched by comparing column 0 with the
                                            ' active row's column 1. Both values are Object cell
                                            ' values compared with =.
                                            If FPS_GENERAL_DATA_Sheet1.Cells(j, 0).Value = FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value Then
                                                ' The active index is saved before RemoveRows,
                                                ' because removing a row above the active row shifts
                                                ' every later row up by one.
                                                Dim activeRow As Integer = FPS_GENERAL_DATA_Sheet1.ActiveRowIndex
                                                FPS_GENERAL_DATA_Sheet1.RemoveRows(j, 1)
                                                ' Example: the active row is at index 5 and the
                                                ' partner is found at index 2. After the removal the
                                                ' edited record sits at index 4, so ActiveRowIndex
                                                ' is set to 4 and the writes below land on the right
                                                ' row. A partner below the active row does not move
                                                ' it.
                                                If j < activeRow Then FPS_GENERAL_DATA_Sheet1.ActiveRowIndex = activeRow - 1
                                                ' The loop ends right after the removal. The For
                                                ' bound was fixed at the old RowCount, and only one
                                                ' partner row is expected. If no partner is found,
                                                ' nothing is removed and the active row is still
                                                ' updated.
                                                Exit For
                                            End If
                                        Next
                                        ' The row now points at itself, like the other full
                                        ' relations.
                                        FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value = FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value
                                        ' The types and both label columns follow, with the main
                                        ' label written to both label columns, the same as in the
                                        ' full-to-full case.
                                        FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 2).Value = NewRelation.IDTypeA
                                        FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 3).Value = NewRelation.IDTypeB
                                        FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 4).Value = NewRelation.Libelle
                                        FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 5).Value = NewRelation.Libelle
                                    Else
                                        ' Both rows stay two-sided. The active row takes the new
                                        ' values as entered, and its partner takes the same values
                                        ' mirrored.
                                        FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 2).Value = NewRelation.IDTypeA
                                        ' Column 1 is not touched in this case, so the row keeps
                                        ' its link to the existing partner row.
                                        FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 3).Value = NewRelation.IDTypeB
                                        FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 4).Value = NewRelation.Libelle
                                        FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 5).Value = NewRelation.LibelleReciprocite
                                        ' Only the first row whose id matches the reciprocal id is
                                        ' updated, because each relation has at most one partner
                                        ' row.
                                        For h As Integer = 0 To FPS_GENERAL_DATA_Sheet1.RowCount - 1
                                            ' The partner is found through column 1 of the active
                                            ' row, which was not changed in this branch. If no row
                                            ' matches, only the active row is updated.
                                            If FPS_GENERAL_DATA_Sheet1.Cells(h, 0).Value = FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value Then
                                                ' Example: the active row becomes type A 2 and type
                                                ' B 5. The partner gets type A 5 and type B 2, and
                                                ' its two labels are swapped to match.
                                                FPS_GENERAL_DATA_Sheet1.Cells(h, 2).Value = NewRelation.IDTypeB
                                                FPS_GENERAL_DATA_Sheet1.Cells(h, 3).Value = NewRelation.IDTypeA
                                                FPS_GENERAL_DATA_Sheet1.Cells(h, 4).Value = NewRelation.LibelleReciprocite
                                                FPS_GENERAL_DATA_Sheet1.Cells(h, 5).Value = NewRelation.Libelle
                                                Exit For
                                            End If
                                        Next
                                    End If
                                End If
                            End If


                        Catch soapEx As System.Web.Services.Protocols.SoapException
                            Call FinAttente()
                            ' A SOAP failure leaves both the active row and any partner row
                            ' unchanged, because the grid is patched only after a successful
                            ' return.
                            Dim FrmError As New FRM_Erreur(ressource.GetString("Error_ModifyingRelationTypeAlternate"), soapEx.Message & vbCr & soapEx.StackTrace, ressource.GetString("Title_RelationTypeAlternate"))
                            Call FrmError.ShowDialog()
                            Call FrmError.Dispose()
                        End Try
                    End If
                End If
            Case "Node_Format"
                ' Only IDFormat is set on the new CFormat before it is handed to the editor's
                ' constructor.
                Dim docFormat As CFormat
                docFormat = New CFormat()
                ' Format, sub document type, comment, characteristic and tray editors open as
                ' non-modal MDI children. Code after the Select, such as the sort and the reset,
                ' runs at once and does not wait for them to close.
                docFormat.IDFormat = FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value
                Dim FrmEFORMAT As New FRM_Format(docFormat)
                ' The Closing handler runs when the child window is closed later, long after this
                ' method has returned.
                AddHandler FrmEFORMAT.Closing, AddressOf FRM_FORMAT_Closing
                ' Setting MdiParent to this form's own parent opens the editor as a sibling window
                ' in the same MDI container, not as a child of this form.
                FrmEFORMAT.MdiParent = Me.MdiParent
                ' open() decides whether the editor is registered in FenetresEnfants. When it
                ' returns False, the form is not added to the list.
                If FrmEFORMAT.open() Then
                    ' A child window is tracked in FenetresEnfants only when open() returns True.
                    FenetresEnfants.Add(FrmEFORMAT)
                End If
            Case "Node_SubDocType"
                ' The sub document type editor follows the format editor: an object carrying only
                ' the row id, a Closing handler, the shared MDI parent, and tracking only when
                ' open() returns True.
                Dim subDocType As New CDocSubType
                subDocType.IDSousTypeDoc = FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value
                Dim FrmESubDocType As New FRM_SousTypeDoc(subDocType)
                AddHandler FrmESubDocType.Closing, AddressOf FRM_SUBDOC_Closing
                FrmESubDocType.MdiParent = Me.MdiParent
                If FrmESubDocType.open() Then
                    FenetresEnfants.Add(FrmESubDocType)
                End If
            Case "Node_Comments"
                ' The comment editor gets its id and title through properties instead of through a
                ' constructor object.
                Dim FrmEComments As New FRM_Comments
                ' Column 0 holds the comment id and column 1 its title, and both are passed in.
                FrmEComments.IDComment = FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value
                FrmEComments.Titre = FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value
                ' FRM_COMMENT_Closing runs only when this non-modal window closes, after the sort
                ' and the reset below have already run.
                AddHandler FrmEComments.Closing, AddressOf FRM_COMMENT_Closing
                FrmEComments.MdiParent = Me.MdiParent
                If FrmEComments.open() Then
                    FenetresEnfants.Add(FrmEComments)
                End If
            ' The customer category branch edits a single label through the general input dialog
            ' and updates column 1 directly instead of going through ModifyGeneralData.
            Case "Node_CustomerCategory"
                Dim categoryOldValue As String
                categoryOldValue = FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value
                ' FRM_Input gets the resource title twice, the current label, the number 50, and
                ' TypeDeRetour.Text. The inspection branches pass 255 in the same position.
                Dim FrmInput As New FRM_Input(ressource.GetString("Title_CustomerCategory"), ressource.GetString("Title_CustomerCategory"), categoryOldValue, 50, FRM_Input.TypeDeRetour.Text)
                ' FRM_INPUT_Closing fills NewValue, which this branch and the vendor, receiving
                ' and final branches all read.
                AddHandler FrmInput.Closing, AddressOf FRM_INPUT_Closing
                FrmInput.ShowDialog()
                FrmInput.Dispose()
                ' This condition skips the save when the input is empty, when the dialog was
                ' cancelled, or when the text is unchanged.
                If NewValue <> Nothing AndAlso NewValue <> categoryOldValue Then
                    Try
                        Dim retour As Integer
                        Call DebutAttente()
                        ' Categories carry only a label, so 0 is passed as the second value.
                        retour = webGeneralData.modifyDoubleElement(RSGeneralData.TypeParametre.CustomerCategory, FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, NewValue, 0, User.IDUser)
                        Call FinAttente()
                        ' On a non-zero return the label in column 1 is not changed.
                        If Not retour = 0 Then
                            Dim FrmInfoE As New FRM_InfoErreur(ressource.GetString("Title_CustomerCategory"), ressource.GetString("Error_ExistingCustomerCategory"), retour, FRM_InfoErreur.MessageErreurIcone.Warning)
                            Call FrmInfoE.ShowDialog()
                            Call FrmInfoE.Dispose()
                        Else
                            FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value = NewValue
                        End If
                    Catch soapEx As System.Web.Services.Protocols.SoapException
                        Call FinAttente()
                        ' A SOAP failure is reported with the customer category messages, and the
                        ' grid is not changed.
                        Dim FrmError As New FRM_Erreur(ressource.GetString("Error_ModifyingCustomerCategory"), soapEx.Message & vbCr & soapEx.StackTrace, ressource.GetString("Title_CustomerCategory"))
                        Call FrmError.ShowDialog()
                        Call FrmError.Dispose()
                    End Try
                End If
            ' The vendor category branch works like the customer category branch, but with the
            ' VendorCategory parameter type and the vendor resource strings.
            Case "Node_VendorCategory"
                Dim categoryOldValue As String
                categoryOldValue = FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value
                Dim FrmInput As New FRM_Input(ressource.GetString("Title_VendorCategory"), ressource.GetString("Title_VendorCategory"), categoryOldValue, 50, FRM_Input.TypeDeRetour.Text)
                AddHandler FrmInput.Closing, AddressOf FRM_INPUT_Closing
                FrmInput.ShowDialog()
                FrmInput.Dispose()
                ' A Nothing, empty, cancelled or unchanged answer skips the service call, the same
                ' as for customer categories.
                If NewValue <> Nothing AndAlso NewValue <> categoryOldValue Then
                    Try
                        Dim retour As Integer
                        Call DebutAttente()
                        ' As with customer categories, 0 is sent as the second value alongside the
                        ' new label.
                        retour = webGeneralData.modifyDoubleElement(RSGeneralData.TypeParametre.VendorCategory, FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, NewValue, 0, User.IDUser)
                        Call FinAttente()
                        If Not retour = 0 Then
                            Dim FrmInfoE As New FRM_InfoErreur(ressource.GetString("Title_VendorCategory"), ressource.GetString("Error_ExistingVendorCategory"), retour, FRM_InfoErreur.MessageErreurIcone.Warning)
                            Call FrmInfoE.ShowDialog()
                            Call FrmInfoE.Dispose()
                        Else
                            ' Column 1 is updated only after the service returns 0.
                            FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value = NewValue
                        End If
                    Catch soapEx As System.Web.Services.Protocols.SoapException
                        Call FinAttente()
                        Dim FrmError As New FRM_Erreur(ressource.GetString("Error_ModifyingVendorCategory"), soapEx.Message & vbCr & soapEx.StackTrace, ressource.GetString("Title_VendorCategory"))
                        Call FrmError.ShowDialog()
                        Call FrmError.Dispose()
                    End Try
                End If
            Case "Node_Incoterms"
                ' oldIncoterm keeps the Sigle and label from before editing, so they can be
                ' compared with NewIncoterm after the dialog closes.
                Dim oldIncoterm As Incoterm
                ' For incoterms, the label is in column 1 and the Sigle is in column 2. The
                ' service receives the label first and then the Sigle.
                oldIncoterm.Sigle = FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 2).Value
                oldIncoterm.Libelle = FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value
                Dim FrmIncoterms As New FRM_Incoterm
                FrmIncoterms.GetSetSigle = oldIncoterm.Sigle
                FrmIncoterms.GetSetLibelle = oldIncoterm.Libelle
                AddHandler FrmIncoterms.Closing, AddressOf FRM_INCOTERM_Closing
                FrmIncoterms.ShowDialog()
                ' The dialog is disposed before NewIncoterm is read. The result was already copied
                ' out by FRM_INCOTERM_Closing.
                FrmIncoterms.Dispose()
                If Not NewIncoterm.Libelle = Nothing Then
                    ' Either a new Sigle or a new label is enough to call the service. For
                    ' example, changing only the label still sends both values.
                    If Not NewIncoterm.Sigle = oldIncoterm.Sigle Or Not NewIncoterm.Libelle = oldIncoterm.Libelle Then
                        Try
                            Dim retour As Integer
                            Call DebutAttente()
                            retour = webGeneralData.modifyDoubleElement(RSGeneralData.TypeParametre.Incoterms, FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, NewIncoterm.Libelle, NewIncoterm.Sigle, User.IDUser)
                            Call FinAttente()
                            If Not retour = 0 Then
                                Dim FrmInfoE As New FRM_InfoErreur(ressource.GetString("Title_Incoterms"), ressource.GetString("Error_ExistingIncoterms"), retour, FRM_InfoErreur.MessageErreurIcone.Warning)
                                Call FrmInfoE.ShowDialog()
                                Call FrmInfoE.Dispose()
                            Else
                                ' Both cells are rewritten on success: the Sigle goes to column 2
                                ' and the label to column 1.
                                FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 2).Value = NewIncoterm.Sigle
                                FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value = NewIncoterm.Libelle
                            End If
                        Catch soapEx As System.Web.Services.Protocols.SoapException
                            Call FinAttente()
                            Dim FrmError As New FRM_Erreur(ressource.GetString("Error_ModifyingIncoterms"), soapEx.Message & vbCr & soapEx.StackTrace, ressource.GetString("Title_Incoterms"))
                            Call FrmError.ShowDialog()
                            Call FrmError.Dispose()
                        End Try
                    End If
                End If
            ' Receiving and final inspection checklists use the single-value modify call. Both
            ' report duplicates with the same Title_CheckList and Error_ExistingInspection
            ' messages.
            Case "Node_Receiving"
                ' The receiving branch reads the old text from column 1, the same way the category
                ' branches do.
                Dim checkOldValue As String
                checkOldValue = FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value
                Dim FrmInput As New FRM_Input(ressource.GetString("Title_Inspection"), ressource.GetString("Title_Inspection"), checkOldValue, 255, FRM_Input.TypeDeRetour.Text)
                AddHandler FrmInput.Closing, AddressOf FRM_INPUT_Closing
                FrmInput.ShowDialog()
                FrmInput.Dispose()
                ' The NewValue test is the same as for categories: a Nothing, empty or unchanged
                ' answer skips the call.
                If NewValue <> Nothing AndAlso NewValue <> checkOldValue Then
                    Try
                        Dim retour As Integer
                        Call DebutAttente()
                        ' The new text replaces column 1 only when the service returns 0.
                        retour = webGeneralData.modify(RSGeneralData.TypeParametre.Rcptg, FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, NewValue, User.IDUser)
                        Call FinAttente()
                        If Not retour = 0 Then
                            ' A non-zero return shows the shared checklist warning with the
                            ' returned code and leaves column 1 unchanged.
                            Dim FrmInfoE As New FRM_InfoErreur(ressource.GetString("Title_CheckList"), ressource.GetString("Error_ExistingInspection"), retour, FRM_InfoErreur.MessageErreurIcone.Warning)
                            Call FrmInfoE.ShowDialog()
                            Call FrmInfoE.Dispose()
                        Else
                            FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value = NewValue
                        End If
                    Catch soapEx As System.Web.Services.Protocols.SoapException
                        Call FinAttente()
                        Dim FrmError As New FRM_Erreur(ressource.GetString("Error_ModifyingInspection"), soapEx.Message & vbCr & soapEx.StackTrace, ressource.GetString("Title_Inspection"))
                        Call FrmError.ShowDialog()
                        Call FrmError.Dispose()
                    End Try
                End If
            ' Final inspection is the same as receiving except that it uses TypeParametre.Final.
            Case "Node_Final"
                Dim checkOldValue As String
                checkOldValue = FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value
                Dim FrmInput As New FRM_Input(ressource.GetString("Title_Inspection"), ressource.GetString("Title_Inspection"), checkOldValue, 255, FRM_Input.TypeDeRetour.Text)
                AddHandler FrmInput.Closing, AddressOf FRM_INPUT_Closing
                FrmInput.ShowDialog()
                FrmInput.Dispose()
                If NewValue <> Nothing AndAlso NewValue <> checkOldValue Then
                    Try
                        Dim retour As Integer
                        Call DebutAttente()
                        ' The single-value modify call takes the type, the row id, the new text
                        ' and the user id, with no second value.
                        retour = webGeneralData.modify(RSGeneralData.TypeParametre.Final, FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, NewValue, User.IDUser)
                        Call FinAttente()
                        If Not retour = 0 Then
                            Dim FrmInfoE As New FRM_InfoErreur(ressource.GetString("Title_CheckList"), ressource.GetString("Error_ExistingInspection"), retour, FRM_InfoErreur.MessageErreurIcone.Warning)
                            Call FrmInfoE.ShowDialog()
                            Call FrmInfoE.Dispose()
                        Else
                            FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value = NewValue
                        End If
                    Catch soapEx As System.Web.Services.Protocols.SoapException
                        Call FinAttente()
                        Dim FrmError As New FRM_Erreur(ressource.GetString("Error_ModifyingInspection"), soapEx.Message & vbCr & soapEx.StackTrace, ressource.GetString("Title_Inspection"))
                        Call FrmError.ShowDialog()
                        Call FrmError.Dispose()
                    End Try
                End If
            Case "Node_Characteristic"
                ' Only IDCaracteristique is set before the object is passed to the characteristic
                ' editor's constructor.
                Dim carac As New CCharacteristic
                carac.IDCaracteristique = FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value
                Dim frmChar As New FRM_Characteristic(carac)
                AddHandler frmChar.Closing, AddressOf FRM_CHARACTERISTIC_Closing
                frmChar.MdiParent = Me.MdiParent
                If frmChar.open() Then
                    FenetresEnfants.Add(frmChar)
                End If
            Case "Node_Trays"
                ' The tray object carries only IDBanette taken from column 0.
                Dim oTray As New CTray
                oTray.IDBanette = FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value
                Dim frmTray As New FRM_Tray
                ' Unlike the other non-modal editors, the tray editor gets its object through the
                ' Tray property after construction.
                frmTray.Tray = oTray
                AddHandler frmTray.Closing, AddressOf FRM_TRAY_Closing
                frmTray.MdiParent = Me.MdiParent
                ' The tray window is tracked in FenetresEnfants only when open() returns True, as
                ' with the other non-modal editors.
                If frmTray.open() Then
                    FenetresEnfants.Add(frmTray)
                End If
            Case "Node_DelayPayment"
                ' The remaining single-label types share ModifyGeneralData. Each passes the
                ' current label from column 1 and the record id from column 0.
                ModifyGeneralData(ressource.GetString("Title_DelayPayment"), ressource.GetString("Title_DelayPayment"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value, 50, 0, RSGeneralData.TypeParametre.DelayPayment, ressource.GetString("Error_ExistingDelayPayment"), ressource.GetString("Error_ModifyingDelayPayment"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, 1)
            ' Payment modes use the same argument pattern as payment delays: title twice, the
            ' label from column 1, 50, 0, the type, two error messages, the id from column 0, and
            ' 1.
            Case "Node_ModePayment"
                ModifyGeneralData(ressource.GetString("Title_ModePayment"), ressource.GetString("Title_ModePayment"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value, 50, 0, RSGeneralData.TypeParametre.ModePayment, ressource.GetString("Error_ExistingModePayment"), ressource.GetString("Error_ModifyingModePayment"), _
                FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, 1)
            Case "Node_VAT"
                ' VAT is the only type here that passes 1 as the fifth argument. Every other type
                ' passes 0 or Nothing.
                ModifyGeneralData(ressource.GetString("Title_VAT"), ressource.GetString("Title_VAT"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value, 50, 1, RSGeneralData.TypeParametre.VAT, ressource.GetString("Error_ExistingVAT"), ressource.GetString("Error_ModifyingVAT"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, 1)
            Case "Node_Description"
                ' Descriptions, families, maintenance actions, reliabilities, certification types
                ' and alternate types repeat the same call. Only the parameter type and the
                ' resource keys change.
                ModifyGeneralData(ressource.GetString("Title_Description"), ressource.GetString("Title_Description"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value, 50, 0, RSGeneralData.TypeParametre.Description, ressource.GetString("Error_ExistingDescription"), ressource.GetString("Error_ModifyingDescription"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, 1)
            Case "Node_Family"
                ModifyGeneralData(ressource.GetString("Title_Family"), ressource.GetString("Title_Family"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value, 50, 0, RSGeneralData.TypeParametre.Family, ressource.GetString("Error_ExistingFamily"), ressource.GetString("Error_ModifyingFamily"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, 1)
            Case "Node_MaintenanceAction"
                ModifyGeneralData(ressource.GetString("Title_Maintenance"), ressource.GetString("Title_Maintenance"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value, 50, 0, RSGeneralData.TypeParametre.Maint, ressource.GetString("Error_ExistingMaintenance"), ressource.GetString("Error_ModifyingMaintenance"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, 1)
            Case "Node_Reliability"
                ModifyGeneralData(ressource.GetString("Title_Reliability"), ressource.GetString("Title_Reliability"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value, 50, 0, RSGeneralData.TypeParametre.Reliability, ressource.GetString("Error_ExistingReliability"), ressource.GetString("Error_ModifyingReliability"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, 1)
            Case "Node_CertifType"
                ModifyGeneralData(ressource.GetString("Title_CertifType"), ressource.GetString("Title_CertifType"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value, 50, 0, RSGeneralData.TypeParametre.CertifType, ressource.GetString("Error_ExistingCertifType"), ressource.GetString("Error_ModifyingCertifType"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, 1)
            Case "Node_TypeAlternate"
                ModifyGeneralData(ressource.GetString("Title_TypeAlternate"), ressource.GetString("Title_TypeAlternate"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value, 50, 0, RSGeneralData.TypeParametre.TypeAlternate, ressource.GetString("Error_ExistingTypeAlternate"), ressource.GetString("Error_ModifyingTypeAlternate"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, 1)
            Case "Node_UOM"
                ' oUOM serves only to carry the id read from column 0 into frmUOM.UOM.
                Dim oUOM As New CUOM
                oUOM.IDUOM = FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value
                Dim frmUOM As New FRM_UOM
                ' Only the id is handed to the dialog, so the UOM form works from that id.
                frmUOM.UOM.IDUOM = oUOM.IDUOM
                ' The result of ShowDialog is not checked, so the grid is refilled below whether
                ' or not the user saved anything.
                frmUOM.ShowDialog()
                frmUOM.Dispose()
                ' The UOM dialog returns no result to this form, so the whole grid is refilled
                ' instead of patching the row.
                Call RempliSpread()
            Case "Node_Location"
                ' Locations and departments use the same ModifyGeneralData pattern with 50 in the
                ' fourth position.
                ModifyGeneralData(ressource.GetString("Title_Location"), ressource.GetString("Title_Location"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value, 50, 0, RSGeneralData.TypeParametre.Location, ressource.GetString("Error_ExistingLocation"), ressource.GetString("Error_ModifyingLocation"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, 1)
            Case "Node_Department"
                ModifyGeneralData(ressource.GetString("Title_Department"), ressource.GetString("Title_Department"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value, 50, 0, RSGeneralData.TypeParametre.Department, ressource.GetString("Error_ExistingDepartment"), ressource.GetString("Error_ModifyingDepartment"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, 1)
            Case "Node_Job"
                ' Jobs and effectivities pass 255 in the fourth position, where most of the other
                ' ModifyGeneralData calls pass 50.
                ModifyGeneralData(ressource.GetString("Title_Job"), ressource.GetString("Title_Job"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value, 255, 0, RSGeneralData.TypeParametre.Job, ressource.GetString("Error_ExistingJob"), ressource.GetString("Error_ModifyingJob"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, 1)
            Case "Node_Effectivity"
                ModifyGeneralData(ressource.GetString("Title_Effectivity"), ressource.GetString("Title_Effectivity"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value, 255, 0, RSGeneralData.TypeParametre.Effectivity, ressource.GetString("Error_ExistingEffectivity"), ressource.GetString("Error_ModifyingEffectivity"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, 1)
            Case "Node_MilSpec"
                ' The three specification types differ only in their parameter type and resource
                ' keys.
                ModifyGeneralData(ressource.GetString("Title_MilSpec"), ressource.GetString("Title_MilSpec"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value, 50, 0, RSGeneralData.TypeParametre.MilSpec, ressource.GetString("Error_ExistingMilSpec"), ressource.GetString("Error_ModifyingMilSpec"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, 1)
            Case "Node_NATOSpec"
                ModifyGeneralData(ressource.GetString("Title_NATOSpec"), ressource.GetString("Title_NATOSpec"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value, 50, 0, RSGeneralData.TypeParametre.NATOSpec, ressource.GetString("Error_ExistingNATOSpec"), ressource.GetString("Error_ModifyingNATOSpec"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, 1)
            Case "Node_OtherSpec"
                ModifyGeneralData(ressource.GetString("Title_OtherSpec"), ressource.GetString("Title_OtherSpec"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value, 50, 0, RSGeneralData.TypeParametre.OtherSpec, ressource.GetString("Error_ExistingOtherSpec"), ressource.GetString("Error_ModifyingOtherSpec"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, 1)
            Case "Node_CustomTariffHeading"
                ' Tariff headings use the TariffHeading parameter type with the
                ' CustomTariffHeading resource keys.
                ModifyGeneralData(ressource.GetString("Title_CustomTariffHeading"), ressource.GetString("Title_CustomTariffHeading"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value, 50, 0, RSGeneralData.TypeParametre.TariffHeading, ressource.GetString("Error_ExistingCustomTariffHeading"), ressource.GetString("Error_ModifyingCustomTariffHeading"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, 1)
            Case "Node_Documentation"
                ModifyGeneralData(ressource.GetString("Title_Documentation"), ressource.GetString("Title_Documentation"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value, 50, 0, RSGeneralData.TypeParametre.Documentation, ressource.GetString("Error_ExistingDocumentation"), ressource.GetString("Error_ModifyingDocumentation"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, 1)
            Case "Node_Trace"
                ' The trace code type reuses the Documentation error messages under the
                ' Header_Trace title.
                ModifyGeneralData(ressource.GetString("Header_Trace"), ressource.GetString("Header_Trace"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value, 50, 0, RSGeneralData.TypeParametre.CodeTrace, ressource.GetString("Error_ExistingDocumentation"), ressource.GetString("Error_ModifyingDocumentation"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, 1)
            Case "Node_ImportLicence"
                ' From import licences to delivery types, the fifth argument is Nothing instead of
                ' 0.
                ModifyGeneralData(ressource.GetString("Title_ImportLicence"), ressource.GetString("Title_ImportLicence"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value, 50, Nothing, RSGeneralData.TypeParametre.ImportLicence, ressource.GetString("Error_ExistingImportLicence"), ressource.GetString("Error_ModifyingImportLicence"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, 1)
            Case "Node_Cost"
                ModifyGeneralData(ressource.GetString("Title_Cost"), ressource.GetString("Title_Cost"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value, 50, Nothing, RSGeneralData.TypeParametre.Cost, ressource.GetString("Error_ExistingCost"), ressource.GetString("Error_ModifyingCost"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, 1)
            Case "Node_ATAChapter"
                ' ATA chapters and certifications follow the same pattern, with Nothing as the
                ' fifth argument.
                ModifyGeneralData(ressource.GetString("Title_ATAChapter"), ressource.GetString("Title_ATAChapter"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value, 50, Nothing, RSGeneralData.TypeParametre.ATAChapter, ressource.GetString("Error_ExistingATAChapter"), ressource.GetString("Error_ModifyingATAChapter"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, 1)
            Case "Node_Certification"
                ModifyGeneralData(ressource.GetString("Title_Certification"), ressource.GetString("Title_Certification"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value, 50, Nothing, RSGeneralData.TypeParametre.Certification, ressource.GetString("Error_ExistingCertification"), ressource.GetString("Error_ModifyingCertification"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, 1)
            Case "Node_ReceiptType"
                ' Receipt types and delivery types end the list of single-label types handled by
                ' ModifyGeneralData.
                ModifyGeneralData(ressource.GetString("Title_ReceiptType"), ressource.GetString("Title_ReceiptType"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value, 50, Nothing, RSGeneralData.TypeParametre.ReceiptType, ressource.GetString("Error_ExistingReceiptType"), ressource.GetString("Error_ModifyingReceiptType"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, 1)

            Case "Node_DeliveryType"
                ModifyGeneralData(ressource.GetString("Title_DeliveryType"), ressource.GetString("Title_DeliveryType"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 1).Value, 50, Nothing, RSGeneralData.TypeParametre.DeliveryType, ressource.GetString("Error_ExistingDeliveryType"), ressource.GetString("Error_ModifyingDeliveryType"), FPS_GENERAL_DATA_Sheet1.Cells(FPS_GENERAL_DATA_Sheet1.ActiveRowIndex, 0).Value, 1)

        End Select
        ' Rows are re-sorted ascending on column 1 after every branch. This also places a mirror
        ' row appended for a relation.
        FPS_GENERAL_DATA_Sheet1.SortRows(1, True, True)
        ' These fields are how the dialogs pass results back, and each branch treats a Nothing
        ' label as no answer. They are cleared so that a later Modify on another row cannot save a
        ' stale result.
        NewValue = Nothing
        ' The certification, incoterm and currency results are cleared in the same step as
        ' NewValue, so each dialog branch starts from Nothing on the next Modify.
        NewCertif = Nothing
        NewIncoterm = Nothing
        NewCurrency = Nothing
        NewTypeAlternate = Nothing
        ' NewRelation is cleared last. A later relation edit then sees a Nothing label until its
        ' own Closing handler fills it.
        NewRelation = Nothing
    End Sub

#End Region

#End Region

End Class
