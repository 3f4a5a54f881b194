Imports System.Data
Imports System.Web.Services.Protocols

Imports VB = Microsoft.VisualBasic
Imports FO = SPM_Core.FonctionsUtiles
Imports FS = SPM_Core.Formatage
Imports FM = SPM_Core.FileManagement
Imports PN = SPM_Core.Module1


Imports SDB = SPM_Core.SQLDatabaseTools
Imports EX = SPM_Core.EXCEL
Imports SPM_Core
Imports TalvoVia.MENUtils
Imports AMS

Partial Public Class FRM_Liste
    Inherits System.Windows.Forms.Form


#Region "Menu contextuel"

#Region "Edition"

    ''' <summary>
    ''' Context-menu delete for the current list. It counts the selected rows and sizes the ID
    ''' array, then picks a branch by list type. Reference-data lists hand off to
    ''' FRM_GeneralData. The others confirm, gather one ID per selected row and call del on the
    ''' matching web service once. Every path ends with the info pane and selection-dependent
    ''' menu items reset.
    ''' </summary>
    Private Sub CTXMNU_DEL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_DEL.Click
        ' One slot per selected row, filled in selection order. Every branch that calls del
        ' sends this array whole, whatever was written into it.
        Dim listeIDTierToDel() As Integer
        ' i indexes the sheet's selections in the counting loop below and again in whichever
        ' gathering loop runs. Each loop starts it at 0, so nothing carries over from the count.
        ' The count bounds with GetUpperBound(0) and the gathering loops with Length() - 1, and
        ' both cover the same indices.
        Dim i, j As Integer
        ' j first holds the total count of selected rows. That count is read for the array
        ' size and for the single-or-many question before each branch reuses j as its row loop
        ' variable, so those reads must stay ahead of the loops.
        j = 0

        ' With no selection, GetUpperBound(0) is -1, the loop is skipped and j stays 0. A row
        ' covered by two overlapping selections is counted once per selection. The gathering
        ' loops visit it the same way, so the count and the fill stay equal.
        For i = 0 To FPS_LISTE_Sheet1.GetSelections.GetUpperBound(0)
            ' Each selection adds its own RowCount, not its count of distinct rows. Example:
            ' selections of rows 0 to 9 and 20 to 21 give 10 + 2 = 12. The gathering loops later
            ' take the same RowCount from the same selections, so the slots they fill match this
            ' sum.
            j = j + FPS_LISTE_Sheet1.GetSelection(i).RowCount()
        Next

        ' Shared write position in listeIDTierToDel. Only one branch runs, so it starts at 0
        ' for whichever branch fills the array.
        Dim index As Long = 0
        ' Example: a selection of rows 2 to 4 and a selection of row 7 give j = 3 + 1 = 4, and
        ' ReDim(3) makes slots 0 to 3. With j = 0 this is ReDim(-1), a zero-length array.
        ReDim listeIDTierToDel(j - 1)
        ' Lists built on Liste are told apart by their TypeListe value, and the other list
        ' kinds by their own type further down. A list of no listed kind deletes nothing but
        ' still gets the reset at the end.
        If TypeOf TypeDeListe Is Liste Then
            ' There is no Case Else. A TypeListe value not named below gets no question and no
            ' server call, and goes straight to the common reset after the If chain.
            Select Case TypeDeListe.TypeListe
                ' Reference-data lists go through DeleteGeneralData. It gets the title,
                ' question and error texts, the parameter kind, the right checked for it, and
                ' the ID and label columns of this sheet. It is handed the sheet itself, and j
                ' and listeIDTierToDel are not used by these cases.
                Case FRM_Liste.TypeListe.ListeDescription
                    ' Each reference-data case builds its own FRM_GeneralData only to call
                    ' DeleteGeneralData on it. This method never shows that form itself. The
                    ' question, in-use text and error text are all passed in, so any prompt or
                    ' failure message comes from inside DeleteGeneralData.
                    Dim y = New FRM_GeneralData()
                    ' The arguments go in this order: title, delete question, parameter kind,
                    ' in-use text, deleting-error text, the right, then the ID column index, the
                    ' label column index and the sheet. Every reference-data case below keeps this
                    ' order. A new kind needs its own resource keys, TypeParametre member, right
                    ' and column pair in the same shape.
                    y.DeleteGeneralData(ressource.GetString("Title_Description"), _
                         ressource.GetString("Question_DeleteDescription"), _
                        TalvoVia.RSGeneralData.TypeParametre.Description, _
                         ressource.GetString("Error_DescriptionUsedBy"), _
                         ressource.GetString("Error_DeletingDescription"), _
                        Mode.DroitDescription, _
                        FPS_COL_DESCRIPTION_IDDESCRIPTION, FPS_COL_DESCRIPTION_DESCRIPTION, Me.FPS_LISTE_Sheet1)
                ' MilSpec entries follow the Description pattern. Only the resource keys,
                ' TypeParametre.MilSpec, Mode.DroitMilSpec and the LISTEMILSPEC column pair
                ' change.
                Case FRM_Liste.TypeListe.ListeMilSpec
                    Dim y = New FRM_GeneralData()
                    ' The right checked is Mode.DroitMilSpec. The sheet passed is this list's own
                    ' FPS_LISTE_Sheet1, the same as in the other reference-data cases.
                    y.DeleteGeneralData(ressource.GetString("Title_MilSpec"), _
                                     ressource.GetString("Question_DeleteMilSpec"), _
                                    TalvoVia.RSGeneralData.TypeParametre.MilSpec, _
                                     ressource.GetString("Error_MilSpecUsedBy"), _
                                    ressource.GetString("Error_DeletingMilSpec"), _
                                    Mode.DroitMilSpec, _
                                    FPS_COL_LISTEMILSPEC_IDMILSPEC, FPS_COL_LISTEMILSPEC_MILSPEC, Me.FPS_LISTE_Sheet1)
                ' The list type is spelled with OTAN, while the resource keys,
                ' TypeParametre.NATOSpec, Mode.DroitNATOSpec and the LISTENATOSPEC columns all use
                ' NATO. They all belong to this one case.
                Case FRM_Liste.TypeListe.ListeOTANSpec
                    Dim y = New FRM_GeneralData()
                    ' NATO specs take the ID from FPS_COL_LISTENATOSPEC_IDNATOSPEC and the label
                    ' from FPS_COL_LISTENATOSPEC_NATOSPEC.
                    y.DeleteGeneralData(ressource.GetString("Title_NATOSpec"), _
                                     ressource.GetString("Question_DeleteNATOSpec"), _
                                    TalvoVia.RSGeneralData.TypeParametre.NATOSpec, _
                                     ressource.GetString("Error_NATOSpecUsedBy"), _
                                    ressource.GetString("Error_DeletingNATOSpec"), _
                                    Mode.DroitNATOSpec, _
                                    FPS_COL_LISTENATOSPEC_IDNATOSPEC, FPS_COL_LISTENATOSPEC_NATOSPEC, Me.FPS_LISTE_Sheet1)
                ' ListeAutreSpec is wired to the OtherSpec texts, TypeParametre.OtherSpec,
                ' Mode.DroitOtherSpec and the LISTEOTHERSPEC columns.
                Case FRM_Liste.TypeListe.ListeAutreSpec
                    Dim y = New FRM_GeneralData()
                    ' As in the other reference-data cases, j and listeIDTierToDel are sized above
                    ' but not read here. The selected rows are reached through the sheet passed as
                    ' the last argument.
                    y.DeleteGeneralData(ressource.GetString("Title_OtherSpec"), _
                                     ressource.GetString("Question_DeleteOtherSpec"), _
                                    TalvoVia.RSGeneralData.TypeParametre.OtherSpec, _
                                     ressource.GetString("Error_OtherSpecUsedBy"), _
                                    ressource.GetString("Error_DeletingOtherSpec"), _
                                    Mode.DroitOtherSpec, _
                                    FPS_COL_LISTEOTHERSPEC_IDOTHERSPEC, FPS_COL_LISTEOTHERSPEC_OTHERSPEC, Me.FPS_LISTE_Sheet1)
                ' Documentation entries use the LISTEDOCUMENTATION ID and label columns and
                ' Mode.DroitDocumentation.
                Case FRM_Liste.TypeListe.ListeDocumentation
                    Dim y = New FRM_GeneralData()
                    ' The same call shape, with TypeParametre.Documentation as the kind.
                    y.DeleteGeneralData(ressource.GetString("Title_Documentation"), _
                                     ressource.GetString("Question_DeleteDocumentation"), _
                                    TalvoVia.RSGeneralData.TypeParametre.Documentation, _
                                     ressource.GetString("Error_DocumentationUsedBy"), _
                                    ressource.GetString("Error_DeletingDocumentation"), _
                                    Mode.DroitDocumentation, _
                                    FPS_COL_LISTEDOCUMENTATION_IDDOCUMENTATION, FPS_COL_LISTEDOCUMENTATION_DOCUMENTATION, Me.FPS_LISTE_Sheet1)
                ' ListeTitreTarif uses the CustomTariffHeading texts, the
                ' Mode.DroitCustomTariffHeading right and the LISTECUSTOMTARIFFHEADING columns.
                ' Its parameter kind is TypeParametre.CustomTariff, which is named without
                ' Heading.
                Case FRM_Liste.TypeListe.ListeTitreTarif
                    Dim y = New FRM_GeneralData()
                    ' Unlike the other reference-data cases, the resource keys here do not share
                    ' the TypeParametre member's name.
                    y.DeleteGeneralData(ressource.GetString("Title_CustomTariffHeading"), _
                                     ressource.GetString("Question_DeleteCustomTariffHeading"), _
                                    TalvoVia.RSGeneralData.TypeParametre.CustomTariff, _
                                     ressource.GetString("Error_CustomTariffHeadingUsedBy"), _
                                    ressource.GetString("Error_DeletingCustomTariffHeading"), _
                                    Mode.DroitCustomTariffHeading, _
                                    FPS_COL_LISTECUSTOMTARIFFHEADING_IDCUSTOMTARIFFHEADING, FPS_COL_LISTECUSTOMTARIFFHEADING_CUSTOMTARIFFHEADING, Me.FPS_LISTE_Sheet1)
                ' ListeLicenceImport maps to the ImportLicence texts, TypeParametre.ImportLicence,
                ' Mode.DroitImportLicence and the LISTEIMPORTLICENCE columns.
                Case FRM_Liste.TypeListe.ListeLicenceImport
                    Dim y = New FRM_GeneralData()
                    ' Import licences are named by the IMPORTLICENCE column, and that column is
                    ' passed as the label column.
                    y.DeleteGeneralData(ressource.GetString("Title_ImportLicence"), _
                                     ressource.GetString("Question_DeleteImportLicence"), _
                                    TalvoVia.RSGeneralData.TypeParametre.ImportLicence, _
                                     ressource.GetString("Error_ImportLicenceUsedBy"), _
                                    ressource.GetString("Error_DeletingImportLicence"), _
                                    Mode.DroitImportLicence, _
                                    FPS_COL_LISTEIMPORTLICENCE_IDIMPORTLICENCE, FPS_COL_LISTEIMPORTLICENCE_IMPORTLICENCE, Me.FPS_LISTE_Sheet1)
                ' Units of measure pass TypeParametre.UnitValue and the PN-list right
                ' Mode.DroitListeUOMPN, not names built on UOM.
                Case FRM_Liste.TypeListe.ListeUOM
                    ' Units of measure are handled by the same FRM_GeneralData path as the spec
                    ' lists.
                    Dim y = New FRM_GeneralData()
                    ' The label column for units is FPS_COL_LISTEUOMPN_LIBELLE. Its name does not
                    ' follow the kind, unlike the spec lists.
                    y.DeleteGeneralData(ressource.GetString("Title_UOM"), _
                                     ressource.GetString("Question_DeleteUOM"), _
                                    TalvoVia.RSGeneralData.TypeParametre.UnitValue, _
                                     ressource.GetString("Error_UOMUsedBy"), _
                                    ressource.GetString("Error_DeletingUOM"), _
                                    Mode.DroitListeUOMPN, _
                                    FPS_COL_LISTEUOMPN_IDUOM, FPS_COL_LISTEUOMPN_LIBELLE, Me.FPS_LISTE_Sheet1)
                ' ATA chapters likewise pass the PN-list right Mode.DroitListeATAPN.
                Case FRM_Liste.TypeListe.ListeATA
                    ' ATA chapters use the same reference-data path.
                    Dim y = New FRM_GeneralData()
                    ' ATA also reads its label from a LIBELLE column, FPS_COL_LISTEATA_LIBELLE,
                    ' with IDs from FPS_COL_LISTEATA_IDATA.
                    y.DeleteGeneralData(ressource.GetString("Title_ATAChapter"), _
                                     ressource.GetString("Question_DeleteATAChapter"), _
                                    TalvoVia.RSGeneralData.TypeParametre.ATA, _
                                     ressource.GetString("Error_ATAChapterUsedBy"), _
                                    ressource.GetString("Error_DeletingATAChapter"), _
                                    Mode.DroitListeATAPN, _
                                    FPS_COL_LISTEATA_IDATA, FPS_COL_LISTEATA_LIBELLE, Me.FPS_LISTE_Sheet1)
                ' Each case from here follows one pattern. It confirms, shows the wait state,
                ' gathers one ID per selected row, calls del once with the whole array, warns
                ' on a blocked result, and shows the SOAP fault on failure.
                Case FRM_Liste.TypeListe.ListeClient
                    ' Each Case block is its own scope in VB, so every case can declare its own
                    ' txtMessage. With no selection, j is 0: the single-row question still names
                    ' the active row, but if the user says Yes the gathering loops add nothing and
                    ' del receives a zero-length array.
                    Dim txtMessage As String
                    ' The total number of selected rows decides the wording, not the number of
                    ' selections. A single row gets a question that names it.
                    If j > 1 Then
                        ' The multi-row text carries no count and no names, so it reads the same
                        ' for 2 rows as for 200. Every case and branch in this method uses this
                        ' same key for more than one row.
                        txtMessage = ressource.GetString("Question_DeleteSelectedItems")
                    Else
                        ' The code and name come from the active row, so they name the
                        ' selected row only when the active cell is in it. A cell holding
                        ' Nothing joins as empty text.
                        txtMessage = ressource.GetString("Question_DeleteCustomer") & " " & _
                                    FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTECLIENT_CODE).Value & " - " & _
                                    FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTECLIENT_NOM).Value & " ?"
                    End If
                    ' Button2 makes No the default, so pressing Enter on the question does not
                    ' delete.
                    If MessageBox.Show(txtMessage, ressource.GetString("Title_Customer"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                        ' DebutAttente and FinAttente bracket the server call. FinAttente
                        ' after the Try is reached whether del returned or raised a
                        ' SoapException.
                        DebutAttente()
                        ' The row loop reuses j. After this point j no longer holds the
                        ' selected-row count, which is why every read of that count sits above
                        ' this loop.
                        For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                            ' Visits rows Row() to Row() + RowCount() - 1 of each selection,
                            ' in selection order. Example: a selection at row 5 with RowCount
                            ' 3 visits rows 5, 6 and 7. j loses its count here.
                            For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                                ' The cell value is an Object converted to Integer on
                                ' assignment. An empty cell gives 0, and a non-numeric one
                                ' throws InvalidCastException before any server call is made.
                                listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTECLIENT_IDTIERS).Value
                                ' index is not reset between selections, so the rows of the second
                                ' selection follow those of the first. Example: selections of rows
                                ' 2 to 4 and then row 7 fill slots 0, 1 and 2 from rows 2, 3 and
                                ' 4, and slot 3 from row 7.
                                index = index + 1
                            Next
                        Next
                        ' The Try holds only the server call and the handling of its result. The
                        ' gathering loops above sit outside it, so an error while reading a cell
                        ' is not caught by the SoapException handler here.
                        Try
                            ' All selected customers go in one call. A negative result is
                            ' handed with Mode.ClientsPdR to FRM_InfoErreur, which shows the
                            ' warning.
                            Dim result As Integer = webCustomer.del(listeIDTierToDel)
                            ' For customers, 0 and any positive value both count as success and
                            ' show nothing. Only the store lists treat a positive result as
                            ' blocked.
                            If result < 0 Then
                                ' FRM_InfoErreur gets the title, the in-use text, the raw result
                                ' code, the warning icon, the area to report and True. Every
                                ' warning in this method except the delivery one is built with
                                ' this same six-argument shape.
                                Dim f = New FRM_InfoErreur(ressource.GetString("Title_Customer"), ressource.GetString("Error_CustomerUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.ClientsPdR, True)
                                ' The wait state started by DebutAttente is still on while this
                                ' warning is open. FinAttente is reached only after the user
                                ' closes it.
                                f.ShowDialog()
                                ' A form shown with ShowDialog is not disposed when it closes, so
                                ' it is disposed here right after.
                                f.Dispose()
                            End If
                        Catch ex As SoapException
                            ' Only SoapException is handled. Any other exception leaves the
                            ' method before FinAttente and before the menu reset at the end.
                            ' The fault message and its stack trace are shown together.
                            Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingCustomer"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Customer"), FRM_Erreur.MessageErreurIcone.[Error])
                            ' The fault dialog is modal. Control goes on to FinAttente only once
                            ' the user closes it.
                            Msg.ShowDialog()
                        End Try
                        ' This is the only FinAttente on the customer path after the question, so
                        ' it pairs with the single DebutAttente above.
                        FinAttente()
                    End If

                ' The question names a contact by last and first name rather than by code.
                Case FRM_Liste.TypeListe.ListeContact
                    ' The contact case has the same shape as the customer case. Only the texts,
                    ' the columns, the service and the reported area change.
                    Dim txtMessage As String
                    ' j is still the selected-row total here, because the gathering loop that
                    ' overwrites it comes later in this case.
                    If j > 1 Then
                        txtMessage = ressource.GetString("Question_DeleteSelectedItems")
                    Else
                        ' Last name and first name are joined by " - " and followed by " ?".
                        ' Example: a last name X and a first name Y give the question text, a
                        ' space, then "X - Y ?".
                        txtMessage = ressource.GetString("Question_DeleteContact") & " " & _
                                    FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTECONTACT_NOM).Value & " - " & _
                                    FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTECONTACT_PRENOM).Value & " ?"
                    End If
                    ' Title_Contact is the caption for the question, for the in-use warning and
                    ' for the fault dialog in this case.
                    If MessageBox.Show(txtMessage, ressource.GetString("Title_Contact"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                        ' The busy state starts only after the user answers Yes. A No leaves this
                        ' case without any server call.
                        DebutAttente()
                        ' The loop over selections is the same as in the customer case, so the
                        ' count and the fill stay equal here too.
                        For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                            For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                                ' Contact rows are deleted by their contact ID column, not by
                                ' a tiers ID.
                                listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTECONTACT_IDCONTACT).Value
                                ' The write position moves by one per visited row, and ends equal
                                ' to the array length when the selections have not changed since
                                ' the count.
                                index = index + 1
                            Next
                        Next
                        ' As in every deleting case, only the server call and its result handling
                        ' are guarded.
                        Try
                            ' webContact.del receives contact IDs in the same Integer array that
                            ' other cases fill with tiers IDs. Only the column read differs.
                            Dim result As Integer = webContact.del(listeIDTierToDel)
                            If result < 0 Then 'GESTION DES TIERS POUR LE MOMENT
                                ' Contacts are reported under Mode.Contacts, here and in the
                                ' ListeContactTiers branch after the Select.
                                Dim f = New FRM_InfoErreur(ressource.GetString("Title_Contact"), ressource.GetString("Error_ContactUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.Contacts, True)
                                f.ShowDialog()
                                ' The warning form is disposed as soon as it closes.
                                f.Dispose()
                            End If
                        Catch ex As SoapException
                            ' The fault message and its stack trace are joined with a carriage
                            ' return, as in the other fault dialogs here.
                            Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingContact"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Contact"), FRM_Erreur.MessageErreurIcone.[Error])
                            Msg.ShowDialog()
                            ' The fault dialog is disposed once the user closes it.
                            Msg.Dispose()
                        End Try
                        ' The busy state ends here whether del returned normally or raised a
                        ' SoapException that was caught.
                        FinAttente()
                    End If

                ' Stores differ from the other lists in how the result is tested below.
                Case FRM_Liste.TypeListe.ListeDepot
                    ' The store case from the main store list. Three more store list types after
                    ' the Select repeat it with the same columns and service.
                    Dim txtMessage As String
                    If j > 1 Then
                        txtMessage = ressource.GetString("Question_DeleteSelectedItems")
                    Else
                        ' A store is named by its code and name from the active row.
                        txtMessage = ressource.GetString("Question_DeleteStore") & " " & _
                                    FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTEDEPOT_CODE).Value & " - " & _
                                    FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTEDEPOT_NOM).Value & " ?"
                    End If
                    ' The question, the warning and the fault dialog all use the Title_Store
                    ' caption.
                    If MessageBox.Show(txtMessage, ressource.GetString("Title_Store"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                        DebutAttente()
                        For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                            For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                                ' Stores are sent by the tiers ID column of the store list,
                                ' FPS_COL_LISTEDEPOT_IDTIERS.
                                listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTEDEPOT_IDTIERS).Value
                                index = index + 1
                            Next
                        Next
                        Try
                            ' webStore.del gets every selected store in one call.
                            Dim result As Integer = webStore.del(listeIDTierToDel)
                            ' Stores use a nonzero test, not the < 0 of the other lists, so a
                            ' positive result from webStore.del also opens the warning.
                            If result <> 0 Then 'GESTION DES TIERS POUR LE MOMENT
                                ' Mode.Depots is the area reported for every store warning, in
                                ' this case and in the three store branches after the Select.
                                Dim f = New FRM_InfoErreur(ressource.GetString("Title_Store"), ressource.GetString("Error_StoreUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.Depots, True)
                                f.ShowDialog()
                                f.Dispose()
                            End If
                        Catch ex As SoapException
                            ' A SoapException from webStore.del lands here, and the stored result
                            ' is never tested.
                            Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingStore"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Store"), FRM_Erreur.MessageErreurIcone.[Error])
                            Msg.ShowDialog()
                            Msg.Dispose()
                        End Try
                        ' Ends the busy state for the store path.
                        FinAttente()
                    End If
                ' The main vendor list. The two vendor-relation list types after the Select delete
                ' vendors through the same service.
                Case FRM_Liste.TypeListe.ListeFournisseur
                    Dim txtMessage As String
                    If j > 1 Then
                        txtMessage = ressource.GetString("Question_DeleteSelectedItems")
                    Else
                        ' The vendor list has its approved column before the code and the name.
                        txtMessage = ressource.GetString("Question_DeleteVendor") & " " & _
                                    FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTEFOUR_CODE + 1).Value & " - " & _
                                    FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTEFOUR_NOM + 1).Value & " ?"
                    End If
                    ' Title_Vendor captions the question and both result dialogs for vendors.
                    If MessageBox.Show(txtMessage, ressource.GetString("Title_Vendor"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                        DebutAttente()
                        For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                            For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                                ' Vendors are deleted by their tiers ID column.
                                listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTEFOUR_IDTIERS).Value
                                index = index + 1
                            Next
                        Next
                        Try
                            ' All selected vendors go in one webVendor.del call.
                            Dim result As Integer = webVendor.del(listeIDTierToDel)
                            If result < 0 Then 'problème d'integrité sur une des transactions
                                ' Blocked vendor deletions are reported under Mode.Fournisseurs,
                                ' here and in both relation-list branches.
                                Dim f = New FRM_InfoErreur(ressource.GetString("Title_Vendor"), ressource.GetString("Error_VendorUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.Fournisseurs, True)
                                f.ShowDialog()
                                f.Dispose()
                            End If
                        Catch ex As SoapException
                            ' The vendor fault dialog uses Error_DeletingVendor with the SOAP
                            ' message and its stack trace.
                            Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingVendor"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Vendor"), FRM_Erreur.MessageErreurIcone.[Error])
                            Msg.ShowDialog()
                            Msg.Dispose()
                        End Try
                        ' Pairs with the DebutAttente above.
                        FinAttente()
                    End If

                ' Part numbers are deleted by their IDREF column through webPN.
                Case FRM_Liste.TypeListe.ListePN
                    ' The part number case. ListePNKit, ListePNInterchange and the two interchange
                    ' types after the Select share its columns, texts and service.
                    Dim txtMessage As String
                    If j > 1 Then
                        txtMessage = ressource.GetString("Question_DeleteSelectedItems")
                    Else
                        ' Only the PN column names the part in the single-row question. No other
                        ' column is added.
                        txtMessage = ressource.GetString("Question_DeletePN") & " " & _
                                    FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTEPN_PN).Value & " ?"
                    End If
                    ' Title_PN is the caption for every part number question, warning and fault in
                    ' this method.
                    If MessageBox.Show(txtMessage, ressource.GetString("Title_PN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                        DebutAttente()
                        For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                            For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                                ' Part numbers are identified by FPS_COL_LISTEPN_IDREF, not by the
                                ' PN text shown to the user.
                                listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTEPN_IDREF).Value
                                index = index + 1
                            Next
                        Next
                        Try
                            ' webPN.del is the service for every list in this method that deletes
                            ' part numbers.
                            Dim result As Integer = webPN.del(listeIDTierToDel)
                            If result < 0 Then
                                ' Part number warnings are reported under Mode.PN.
                                Dim f = New FRM_InfoErreur(ressource.GetString("Title_PN"), ressource.GetString("Error_PNUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.PN, True)
                                f.ShowDialog()
                                f.Dispose()
                            End If
                        Catch ex As SoapException
                            ' Error_DeletingPN is the fault text for every part number path.
                            Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingPN"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.[Error])
                            Msg.ShowDialog()
                            Msg.Dispose()
                        End Try
                        FinAttente()
                    End If

                ' The kit list uses the same PN columns, texts and service as the part number
                ' list.
                Case FRM_Liste.TypeListe.ListePNKit
                    ' The question, IDs, service, warning and fault match the ListePN case line
                    ' for line.
                    Dim txtMessage As String
                    If j > 1 Then
                        txtMessage = ressource.GetString("Question_DeleteSelectedItems")
                    Else
                        txtMessage = ressource.GetString("Question_DeletePN") & " " & _
                                    FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTEPN_PN).Value & " ?"
                    End If
                    If MessageBox.Show(txtMessage, ressource.GetString("Title_PN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                        DebutAttente()
                        For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                            For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                                ' The kit list reads its IDs from the part number IDREF column.
                                listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTEPN_IDREF).Value
                                index = index + 1
                            Next
                        Next
                        Try
                            ' Kits are deleted as part numbers through webPN.del.
                            Dim result As Integer = webPN.del(listeIDTierToDel)
                            If result < 0 Then
                                Dim f = New FRM_InfoErreur(ressource.GetString("Title_PN"), ressource.GetString("Error_PNUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.PN, True)
                                f.ShowDialog()
                                f.Dispose()
                            End If
                        Catch ex As SoapException
                            Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingPN"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.[Error])
                            Msg.ShowDialog()
                            Msg.Dispose()
                        End Try
                        FinAttente()
                    End If

                ' The quotation case has the common shape, with webQuotation as its service.
                Case FRM_Liste.TypeListe.ListeQuotation
                    Dim txtMessage As String
                    If j > 1 Then
                        txtMessage = ressource.GetString("Question_DeleteSelectedItems")
                    Else
                        ' A quotation is named by its code alone.
                        txtMessage = ressource.GetString("Question_DeleteQuotation") & " " & FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTEQUOTATION_CODE).Value & " ?"
                    End If
                    ' Title_Quotation captions the question and both result dialogs.
                    If MessageBox.Show(txtMessage, ressource.GetString("Title_Quotation"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                        DebutAttente()
                        For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                            For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                                ' IDs come from FPS_COL_LISTEQUOTATION_IDQUOTATION.
                                listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTEQUOTATION_IDQUOTATION).Value
                                index = index + 1
                            Next
                        Next
                        Try
                            ' Returns a negative value when a quotation cannot be deleted.
                            ' Mode.DroitQUO is the area handed to the warning.
                            Dim result As Integer = webQuotation.del(listeIDTierToDel)
                            ' Only a negative result opens the quotation warning. Zero and
                            ' positive results pass silently.
                            If result < 0 Then
                                Dim f = New FRM_InfoErreur(ressource.GetString("Title_Quotation"), ressource.GetString("Error_QuotationUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.DroitQUO, True)
                                f.ShowDialog()
                                f.Dispose()
                            End If
                        Catch ex As SoapException
                            ' The quotation fault dialog uses Error_DeletingQuotation.
                            Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingQuotation"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Quotation"), FRM_Erreur.MessageErreurIcone.[Error])
                            Msg.ShowDialog()
                        End Try
                        ' Reached after either outcome of the Try.
                        FinAttente()
                    End If

                ' The requisition case. ListeRequisitionExpedition and ListeRequisitionFacture
                ' reuse its columns, texts and service.
                Case FRM_Liste.TypeListe.ListeRequisition
                    Dim txtMessage As String
                    If j > 1 Then
                        txtMessage = ressource.GetString("Question_DeleteSelectedItems")
                    Else
                        ' A requisition is named by its code only.
                        txtMessage = ressource.GetString("Question_DeleteRequisition") & " " & FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTEREQUISITION_CODE).Value & " ?"
                    End If
                    If MessageBox.Show(txtMessage, ressource.GetString("Title_Requisition"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                        DebutAttente()
                        For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                            For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                                ' IDs come from FPS_COL_LISTEREQUISITION_IDREQUISITION.
                                listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTEREQUISITION_IDREQUISITION).Value
                                index = index + 1
                            Next
                        Next
                        Try
                            ' webRequisition.del gets the whole array in one call.
                            Dim result As Integer = webRequisition.del(listeIDTierToDel)
                            If result < 0 Then
                                ' Mode.DroitRQNC is the area for requisition warnings. It is used
                                ' here, in the shipping requisition case, in the repair
                                ' requisition case and in the ListeRequisitionFacture branch.
                                Dim f = New FRM_InfoErreur(ressource.GetString("Title_Requisition"), ressource.GetString("Error_RequisitionUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.DroitRQNC, True)
                                f.ShowDialog()
                                f.Dispose()
                            End If
                        Catch ex As SoapException
                            ' The requisition fault dialog uses Error_DeletingRequisition.
                            Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingRequisition"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.[Error])
                            Msg.ShowDialog()
                        End Try
                        FinAttente()
                    End If

                ' The shipping requisition list reads the same requisition columns and calls
                ' the same service as the requisition list.
                Case FRM_Liste.TypeListe.ListeRequisitionExpedition
                    ' The only difference from the requisition case is the list type that selects
                    ' it.
                    Dim txtMessage As String
                    If j > 1 Then
                        txtMessage = ressource.GetString("Question_DeleteSelectedItems")
                    Else
                        txtMessage = ressource.GetString("Question_DeleteRequisition") & " " & FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTEREQUISITION_CODE).Value & " ?"
                    End If
                    If MessageBox.Show(txtMessage, ressource.GetString("Title_Requisition"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                        DebutAttente()
                        For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                            For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                                ' Shipping requisitions are identified by the same requisition ID
                                ' column.
                                listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTEREQUISITION_IDREQUISITION).Value
                                index = index + 1
                            Next
                        Next
                        Try
                            ' They go to the same webRequisition.del service.
                            Dim result As Integer = webRequisition.del(listeIDTierToDel)
                            If result < 0 Then
                                Dim f = New FRM_InfoErreur(ressource.GetString("Title_Requisition"), ressource.GetString("Error_RequisitionUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.DroitRQNC, True)
                                f.ShowDialog()
                                f.Dispose()
                            End If
                        Catch ex As SoapException
                            Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingRequisition"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.[Error])
                            Msg.ShowDialog()
                        End Try
                        FinAttente()
                    End If

                ' The purchase order case. PO reception, pending POs and POs listed for an invoice
                ' repeat it.
                Case FRM_Liste.TypeListe.ListePO
                    Dim txtMessage As String
                    If j > 1 Then
                        txtMessage = ressource.GetString("Question_DeleteSelectedItems")
                    Else
                        ' A purchase order is named by FPS_COL_LISTEPO_CODE.
                        txtMessage = ressource.GetString("Question_DeletePO") & " " & FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTEPO_CODE).Value & " ?"
                    End If
                    If MessageBox.Show(txtMessage, ressource.GetString("Title_PO"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                        DebutAttente()
                        For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                            For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                                ' IDs come from FPS_COL_LISTEPO_IDPO. All four PO-deleting paths
                                ' read this same column.
                                listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTEPO_IDPO).Value
                                index = index + 1
                            Next
                        Next
                        Try
                            ' webPO.del is the service for all four PO paths, and every one of
                            ' them reports under Mode.DroitPO.
                            Dim result As Integer = webPO.del(listeIDTierToDel)
                            If result < 0 Then
                                Dim f = New FRM_InfoErreur(ressource.GetString("Title_PO"), ressource.GetString("Error_POUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.DroitPO, True)
                                f.ShowDialog()
                                f.Dispose()
                            End If
                        Catch ex As SoapException
                            ' The PO fault dialog uses Error_DeletingPO.
                            Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingPO"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PO"), FRM_Erreur.MessageErreurIcone.[Error])
                            Msg.ShowDialog()
                        End Try
                        FinAttente()
                    End If

                ' On the PO reception list, a row deletes the purchase order itself by IDPO
                ' through webPO.
                Case FRM_Liste.TypeListe.ListePOReception
                    ' The PO reception list reuses the PO columns, texts and service unchanged.
                    Dim txtMessage As String
                    If j > 1 Then
                        txtMessage = ressource.GetString("Question_DeleteSelectedItems")
                    Else
                        txtMessage = ressource.GetString("Question_DeletePO") & " " & FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTEPO_CODE).Value & " ?"
                    End If
                    If MessageBox.Show(txtMessage, ressource.GetString("Title_PO"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                        DebutAttente()
                        For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                            For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                                ' The reception list reads the PO ID column, so each row stands
                                ' for its purchase order.
                                listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTEPO_IDPO).Value
                                index = index + 1
                            Next
                        Next
                        Try
                            ' The same single webPO.del call as in the PO case.
                            Dim result As Integer = webPO.del(listeIDTierToDel)
                            If result < 0 Then
                                Dim f = New FRM_InfoErreur(ressource.GetString("Title_PO"), ressource.GetString("Error_POUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.DroitPO, True)
                                f.ShowDialog()
                                f.Dispose()
                            End If
                        Catch ex As SoapException
                            Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingPO"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PO"), FRM_Erreur.MessageErreurIcone.[Error])
                            Msg.ShowDialog()
                        End Try
                        FinAttente()
                    End If

                ' The RFQ case has the common shape, apart from the extra user argument on del.
                Case FRM_Liste.TypeListe.ListeRFQ
                    Dim txtMessage As String
                    If j > 1 Then
                        txtMessage = ressource.GetString("Question_DeleteSelectedItems")
                    Else
                        ' An RFQ is named by FPS_COL_LISTERFQ_CODE.
                        txtMessage = ressource.GetString("Question_DeleteRFQ") & " " & FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTERFQ_CODE).Value & " ?"
                    End If
                    If MessageBox.Show(txtMessage, ressource.GetString("Title_RFQ"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                        DebutAttente()
                        For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                            For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                                ' IDs come from FPS_COL_LISTERFQ_IDRFQ.
                                listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTERFQ_IDRFQ).Value
                                index = index + 1
                            Next
                        Next
                        Try
                            ' RFQ deletion is the only one here that also sends the current
                            ' user's ID.
                            Dim result As Integer = webRFQ.del(listeIDTierToDel, User.IDUser)
                            If result < 0 Then
                                ' Blocked RFQ deletions are reported under Mode.DroitPO, the same
                                ' area as purchase orders.
                                Dim f = New FRM_InfoErreur(ressource.GetString("Title_RFQ"), ressource.GetString("Error_RFQUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.DroitPO, True)
                                f.ShowDialog()
                                f.Dispose()
                            End If
                        Catch ex As SoapException
                            ' The RFQ fault dialog uses Error_DeletingRFQ.
                            Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingRFQ"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_RFQ"), FRM_Erreur.MessageErreurIcone.[Error])
                            Msg.ShowDialog()
                        End Try
                        FinAttente()
                    End If

                ' Receipts split the rows between two deletion paths. webReceipt.del handles the
                ' old path in one call, and each new-path receipt goes through its own
                ' confirmation prompt.
                Case FRM_Liste.TypeListe.ListeReception
                    Dim txtMessage As String
                    If j > 1 Then
                        txtMessage = ressource.GetString("Question_DeleteSelectedItems")
                    Else
                        ' A receipt is named by its number.
                        txtMessage = ressource.GetString("Question_DeleteReceipt") & " " & FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTERECEIPT_NUMBER).Value & " ?"
                    End If
                    ' Title_Receipt captions the question, the old-path warning and the fault
                    ' dialog.
                    If MessageBox.Show(txtMessage, ressource.GetString("Title_Receipt"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                        ' The busy state starts before the per-row path checks, because
                        ' useNewDelete is consulted once for each selected row.
                        DebutAttente()
                        ' Receipts on the new deletion path are collected here, apart from the
                        ' array sent to webReceipt.del.
                        Dim listeIDReceipt As New ArrayList
                        ' The path check runs inside this gathering loop, outside the Try below,
                        ' so an exception raised by useNewDelete is not handled by the
                        ' SoapException catch.
                        For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                            For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1

                                ' The path is chosen per receipt, so a single selection can
                                ' mix both paths.
                                If rs_Receipt.useNewDelete(FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTERECEIPT_IDRECEIPT).Value) Then
                                    ' The cell value goes into the ArrayList as an Object without
                                    ' any Integer conversion. It is later handed back unchanged to
                                    ' getElementsToDelete and to DeleteDocument.
                                    listeIDReceipt.Add(FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTERECEIPT_IDRECEIPT).Value)
                                    ' index advances for new-path rows too, so each row keeps
                                    ' its own slot and this row's slot in listeIDTierToDel
                                    ' stays 0. Example: rows A (old path), B (new path), C
                                    ' (old path) give the array {idA, 0, idC} and
                                    ' listeIDReceipt {idB}.
                                    index = index + 1
                                Else
                                    ' An old-path row fills its own slot. If no row takes this
                                    ' path, the array sent to webReceipt.del holds only zeros, one
                                    ' per selected row.
                                    listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTERECEIPT_IDRECEIPT).Value
                                    index = index + 1
                                End If
                            Next
                        Next
                        Try
                            ' The old-path call runs first and gets the full-length array,
                            ' including the 0 slots left by new-path rows. Its result is only
                            ' reported after the new-path prompts below.
                            Dim result As Integer = webReceipt.del(listeIDTierToDel)


                            ' One process comes back per new-path receipt. The loop pairs the
                            ' n-th process with the n-th ID of listeIDReceipt, so the list
                            ' must keep that order and count. With no new-path receipts the
                            ' loop body never runs.
                            Dim listToDelete As List(Of TalvoVia.CProcess) = rs_Receipt.getElementsToDelete(listeIDReceipt)
                            ' index2 is the position in listeIDReceipt that pairs with the current
                            ' process.
                            Dim index2 As Integer = 0
                            ' The processes are visited in the order the returned list gives them.
                            For Each item As TalvoVia.CProcess In listToDelete
                                ' A fresh prompt form is built for each process and disposed after
                                ' its answer.
                                Dim popup As New FRM_ElementsToDelete2(item)
                                ' The wait state is ended before each prompt, so no busy
                                ' cursor shows while the user decides. It is resumed only if
                                ' they confirm.
                                FinAttente()
                                ' The loop waits here for each receipt in turn. Nothing for the
                                ' next receipt happens until this prompt is closed.
                                If popup.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                    ' The busy state comes back on before the document is deleted,
                                    ' so the server work runs with it showing.
                                    DebutAttente()
                                    ' The document is deleted only on OK. Any other dialog
                                    ' result leaves that receipt in place and moves on to the
                                    ' next process.
                                    rs_Receipt.DeleteDocument(listeIDReceipt.Item(index2))
                                    ' Called on FRM_ElementsToDelete2 itself, not on the popup
                                    ' instance, with the process just handled.
                                    FRM_ElementsToDelete2.refreshProcess(item)
                                End If
                                ' Released after each prompt whatever the answer, since ShowDialog
                                ' does not dispose the form.
                                popup.Dispose()

                                ' index2 advances whether or not the user confirmed, which
                                ' keeps the pairing with listeIDReceipt in step.
                                index2 = index2 + 1
                            Next

                            ' Checked after all prompts, so a blocked old-path deletion is
                            ' announced last.
                            If result < 0 Then
                                ' Old-path receipt warnings are reported under Mode.Recept.
                                Dim f = New FRM_InfoErreur(ressource.GetString("Title_Receipt"), ressource.GetString("Error_ReceiptUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.Recept, True)
                                f.ShowDialog()
                                f.Dispose()
                            End If

                        Catch ex As SoapException
                            ' A SoapException from the old-path call skips every new-path prompt,
                            ' since they come after it inside the same Try.
                            Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingReceipt"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Receipt"), FRM_Erreur.MessageErreurIcone.[Error])
                            Msg.ShowDialog()
                        End Try
                        ' Ends the receipt path's busy state after the prompts and the possible
                        ' warning.
                        FinAttente()
                    End If
                ' Deliveries mirror the receipt case, with rs_Delivery, webDelivery and the
                ' delivery columns.
                Case FRM_Liste.TypeListe.ListeExpedition
                    Dim txtMessage As String
                    If j > 1 Then
                        txtMessage = ressource.GetString("Question_DeleteSelectedItems")
                    Else
                        ' A delivery is named by its BL column.
                        txtMessage = ressource.GetString("Question_DeleteDelivery") & " " & FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTEDELIVERY_BL).Value & " ?"
                    End If
                    ' Title_Delivery captions the question and the fault dialog.
                    If MessageBox.Show(txtMessage, ressource.GetString("Title_Delivery"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                        DebutAttente()
                        ' Deliveries use the same two-path split as receipts, decided by
                        ' rs_Delivery.
                        Dim listeIDDelivery As New ArrayList
                        ' As with receipts, the path check runs per row while the IDs are
                        ' gathered.
                        For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                            For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                                ' Chosen per delivery, so one selection can mix both paths.
                                If rs_Delivery.useNewDelete(FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTEDELIVERY_IDDELIVERY).Value) Then
                                    ' The delivery ID is kept as the raw cell Object for the new
                                    ' path.
                                    listeIDDelivery.Add(FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTEDELIVERY_IDDELIVERY).Value)
                                    ' As with receipts, this row's slot in listeIDTierToDel
                                    ' stays 0 and the array length still equals the selected
                                    ' row count.
                                    index = index + 1
                                Else
                                    ' Old-path deliveries fill their own slot. With no old-path
                                    ' rows the array holds only zeros.
                                    listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTEDELIVERY_IDDELIVERY).Value
                                    index = index + 1
                                End If

                            Next
                        Next

                        Try
                            ' The old-path call gets the whole array, including the 0 slots of
                            ' new-path rows, before any new-path prompt appears.
                            Dim result As Integer = webDelivery.del(listeIDTierToDel)

                            ' The n-th process is paired with the n-th ID of listeIDDelivery,
                            ' so the returned list must match that order and count.
                            Dim listToDelete As List(Of TalvoVia.CProcess) = rs_Delivery.getElementsToDelete(listeIDDelivery)
                            ' index2 follows the position in listeIDDelivery that matches the
                            ' current process.
                            Dim index2 As Integer = 0
                            For Each item As TalvoVia.CProcess In listToDelete
                                ' One prompt form per process.
                                Dim popup As New FRM_ElementsToDelete2(item)
                                ' The busy state is dropped while the user looks at each
                                ' process and restored only on OK.
                                FinAttente()
                                ' Each delivery prompt blocks until answered. Only OK deletes.
                                If popup.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                    ' The busy state is restored for the deletion that follows.
                                    DebutAttente()
                                    ' The ID passed is the Object stored at the same position as
                                    ' this process.
                                    rs_Delivery.DeleteDocument(listeIDDelivery.Item(index2))
                                    ' Called on the FRM_ElementsToDelete2 type with the process
                                    ' just handled, as in the receipt loop.
                                    FRM_ElementsToDelete2.refreshProcess(item)
                                End If
                                ' Disposed whatever the answer.
                                popup.Dispose()

                                ' Advances on every process, confirmed or not, to stay aligned
                                ' with listeIDDelivery.
                                index2 = index2 + 1
                            Next

                            If result < 0 Then
                                ' Deliveries warn through MsgBox rather than FRM_InfoErreur,
                                ' so the negative result code is not passed on to the user.
                                MsgBox("Error_DeliveryUsedBy", "Title_Delivery", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End If
                        Catch ex As SoapException
                            ' The delivery fault dialog uses Error_DeletingDelivery and
                            ' Title_Delivery.
                            Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingDelivery"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Delivery"), FRM_Erreur.MessageErreurIcone.[Error])
                            Msg.ShowDialog()
                        End Try
                        ' Ends the delivery path's busy state.
                        FinAttente()
                    End If
                ' The site case has the common shape, with webSite as its service.
                Case FRM_Liste.TypeListe.ListeSite
                    Dim txtMessage As String
                    If j > 1 Then
                        txtMessage = ressource.GetString("Question_DeleteSelectedItems")
                    Else
                        ' A site is named by code and name, and is deleted by its tiers ID.
                        txtMessage = ressource.GetString("Question_DeleteSite") & " " & FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTESITE_CODE).Value & " - " & FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTESITE_NOM).Value & " ?"
                    End If
                    ' Title_Site captions the question, the warning and the fault dialog.
                    If MessageBox.Show(txtMessage, ressource.GetString("Title_Site"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                        DebutAttente()
                        For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                            For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                                ' Sites are sent by their tiers ID column,
                                ' FPS_COL_LISTESITE_IDTIERS.
                                listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTESITE_IDTIERS).Value
                                index = index + 1
                            Next
                        Next
                        Try
                            ' One webSite.del call for all selected sites. Only a negative result
                            ' is treated as blocked.
                            Dim result As Integer = webSite.del(listeIDTierToDel)
                            If result < 0 Then 'GESTION DES TIERS POUR LE MOMENT
                                ' Sites are reported under Mode.ClientsPdRSiteNom.
                                Dim f = New FRM_InfoErreur(ressource.GetString("Title_Site"), ressource.GetString("Error_SiteUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.ClientsPdRSiteNom, True)
                                f.ShowDialog()
                                f.Dispose()
                            End If
                        Catch ex As SoapException
                            ' The site fault dialog uses Error_DeletingSite.
                            Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingSite"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Site"), FRM_Erreur.MessageErreurIcone.[Error])
                            Msg.ShowDialog()
                            Msg.Dispose()
                        End Try
                        ' Pairs with the DebutAttente above.
                        FinAttente()
                    End If

                ' The forwarding agent case. ListeTransitairesTiers after the Select repeats it
                ' exactly.
                Case FRM_Liste.TypeListe.ListeTransitaire
                    Dim txtMessage As String
                    If j > 1 Then
                        txtMessage = ressource.GetString("Question_DeleteSelectedItems")
                    Else
                        ' Forwarding agents are named by code and name, and are deleted by
                        ' their tiers ID.
                        txtMessage = ressource.GetString("Question_DeleteForwardAgent") & " " & FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTETRANS_CODE).Value & " - " & FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTETRANS_NOM).Value & " ?"
                    End If
                    ' Title_ForwardAgent captions every dialog in this case.
                    If MessageBox.Show(txtMessage, ressource.GetString("Title_ForwardAgent"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                        DebutAttente()
                        For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                            For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                                ' Forwarding agents are sent by FPS_COL_LISTETRANS_IDTIERS.
                                listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTETRANS_IDTIERS).Value
                                index = index + 1
                            Next
                        Next
                        Try
                            ' A single webForwardAgent.del call covers the whole selection.
                            Dim result As Integer = webForwardAgent.del(listeIDTierToDel)
                            If result < 0 Then
                                ' Blocked forwarding agents are reported under
                                ' Mode.ClientsPdRSiteSousTransit, here and in the
                                ' ListeTransitairesTiers branch.
                                Dim f = New FRM_InfoErreur(ressource.GetString("Title_ForwardAgent"), ressource.GetString("Error_ForwardAgentUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.ClientsPdRSiteSousTransit, True)
                                f.ShowDialog()
                                f.Dispose()
                            End If
                        Catch ex As SoapException
                            ' The forwarding agent fault dialog uses Error_DeletingForwardAgent.
                            Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingForwardAgent"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_ForwardAgent"), FRM_Erreur.MessageErreurIcone.[Error])
                            Msg.ShowDialog()
                            Msg.Dispose()
                        End Try
                        FinAttente()
                    End If

                ' The repair quotation case has the common shape, with webRepairQuot as its
                ' service.
                Case FRM_Liste.TypeListe.ListeRepairQuotation
                    Dim txtMessage As String
                    If j > 1 Then
                        txtMessage = ressource.GetString("Question_DeleteSelectedItems")
                    Else
                        ' Repair quotations report blocked deletions under Mode.DroitQUO, the
                        ' same area as quotations.
                        txtMessage = ressource.GetString("Question_DeleteRepairQuotation") & " " & FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTEREPAIRQUOT_CODE).Value & " ?"
                    End If
                    ' Title_RepairQuotation captions the question and both result dialogs.
                    If MessageBox.Show(txtMessage, ressource.GetString("Title_RepairQuotation"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                        DebutAttente()
                        For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                            For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                                ' IDs come from FPS_COL_LISTEREPAIRQUOT_IDREPAIRQUOT.
                                listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTEREPAIRQUOT_IDREPAIRQUOT).Value
                                index = index + 1
                            Next
                        Next
                        Try
                            ' All selected repair quotations go in one call.
                            Dim result As Integer = webRepairQuot.del(listeIDTierToDel)
                            If result < 0 Then
                                Dim f = New FRM_InfoErreur(ressource.GetString("Title_RepairQuotation"), ressource.GetString("Error_RepairQuotationUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.DroitQUO, True)
                                f.ShowDialog()
                                f.Dispose()
                            End If
                        Catch ex As SoapException
                            ' The repair quotation fault dialog uses
                            ' Error_DeletingRepairQuotation.
                            Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingRepairQuotation"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_RepairQuotation"), FRM_Erreur.MessageErreurIcone.[Error])
                            Msg.ShowDialog()
                        End Try
                        FinAttente()
                    End If

                ' The repair requisition case has the common shape, with webRepairRequisition as
                ' its service.
                Case FRM_Liste.TypeListe.ListeRepairRequisition
                    Dim txtMessage As String
                    If j > 1 Then
                        txtMessage = ressource.GetString("Question_DeleteSelectedItems")
                    Else
                        ' A repair requisition is named by its code column.
                        txtMessage = ressource.GetString("Question_DeleteRepairRequisition") & " " & FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTEREPAIRREQUISITION_CODE).Value & " ?"
                    End If
                    If MessageBox.Show(txtMessage, ressource.GetString("Title_RepairRequisition"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                        DebutAttente()
                        For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                            For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                                ' IDs come from
                                ' FPS_COL_LISTEREPAIRREQUISITION_IDREPAIRREQUISITION.
                                listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTEREPAIRREQUISITION_IDREPAIRREQUISITION).Value
                                index = index + 1
                            Next
                        Next
                        Try
                            ' Repair requisitions report under Mode.DroitRQNC, the same area
                            ' as requisitions.
                            Dim result As Integer = webRepairRequisition.del(listeIDTierToDel)
                            If result < 0 Then
                                ' The warning shows Error_RepairRequisitionUsedBy with the raw
                                ' result code.
                                Dim f = New FRM_InfoErreur(ressource.GetString("Title_RepairRequisition"), ressource.GetString("Error_RepairRequisitionUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.DroitRQNC, True)
                                f.ShowDialog()
                                f.Dispose()
                            End If
                        Catch ex As SoapException
                            ' The repair requisition fault dialog uses
                            ' Error_DeletingRepairRequisition.
                            Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingRepairRequisition"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_RepairRequisition"), FRM_Erreur.MessageErreurIcone.[Error])
                            Msg.ShowDialog()
                        End Try
                        FinAttente()
                    End If

                ' The vendor invoice case. The vendor credit note case reuses its service and
                ' area.
                Case FRM_Liste.TypeListe.ListeFactureFournisseur
                    Dim txtMessage As String
                    If j > 1 Then
                        txtMessage = ressource.GetString("Question_DeleteSelectedItems")
                    Else
                        ' A vendor invoice is named by its number and deleted by its invoice
                        ' ID.
                        txtMessage = ressource.GetString("Question_DeleteInvoice") & " " & FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTEVENDORINVOICE_NUMBER).Value & " ?"
                    End If
                    ' Title_VendorInvoice captions the question and both result dialogs.
                    If MessageBox.Show(txtMessage, ressource.GetString("Title_VendorInvoice"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                        DebutAttente()
                        For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                            For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                                ' IDs come from FPS_COL_LISTEVENDORINVOICE_IDINVOICE.
                                listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTEVENDORINVOICE_IDINVOICE).Value
                                index = index + 1
                            Next
                        Next
                        Try
                            ' webVendorInvoice.del serves both vendor invoices and vendor credit
                            ' notes.
                            Dim result As Integer = webVendorInvoice.del(listeIDTierToDel)
                            If result < 0 Then
                                ' Mode.DroitInvoice is the area for both invoice kinds and both
                                ' credit note kinds.
                                Dim f = New FRM_InfoErreur(ressource.GetString("Title_VendorInvoice"), ressource.GetString("Error_InvoiceUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.DroitInvoice, True)
                                f.ShowDialog()
                                f.Dispose()
                            End If
                        Catch ex As SoapException
                            ' Error_DeletingInvoice is shared with the customer invoice case.
                            Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingInvoice"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_VendorInvoice"), FRM_Erreur.MessageErreurIcone.[Error])
                            Msg.ShowDialog()
                        End Try
                        FinAttente()
                    End If

                ' The customer invoice case. The customer credit note case reuses its service.
                Case FRM_Liste.TypeListe.ListeFactureClient
                    Dim txtMessage As String
                    If j > 1 Then
                        txtMessage = ressource.GetString("Question_DeleteSelectedItems")
                    Else
                        ' Customer invoices use the shared Question_DeleteInvoice and
                        ' Error_InvoiceUsedBy texts. Only the title tells them apart from
                        ' vendor invoices.
                        txtMessage = ressource.GetString("Question_DeleteInvoice") & " " & FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTECUSTOMERINVOICE_NUMBER).Value & " ?"
                    End If
                    ' Title_CustomerInvoice is the only text here that differs from the vendor
                    ' invoice case.
                    If MessageBox.Show(txtMessage, ressource.GetString("Title_CustomerInvoice"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                        DebutAttente()
                        For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                            For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                                ' IDs come from FPS_COL_LISTECUSTOMERINVOICE_IDINVOICE.
                                listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTECUSTOMERINVOICE_IDINVOICE).Value
                                index = index + 1
                            Next
                        Next
                        Try
                            ' webCustomerInvoice.del gets all selected invoices at once.
                            Dim result As Integer = webCustomerInvoice.del(listeIDTierToDel)
                            If result < 0 Then
                                Dim f = New FRM_InfoErreur(ressource.GetString("Title_CustomerInvoice"), ressource.GetString("Error_InvoiceUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.DroitInvoice, True)
                                f.ShowDialog()
                                f.Dispose()
                            End If
                        Catch ex As SoapException
                            ' The fault text is the shared Error_DeletingInvoice.
                            Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingInvoice"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_CustomerInvoice"), FRM_Erreur.MessageErreurIcone.[Error])
                            Msg.ShowDialog()
                        End Try
                        FinAttente()
                    End If

                ' Customer credit notes are deleted through webCustomerInvoice and warned with
                ' the invoice usage text. Only the titles and the deleting error text differ
                ' from customer invoices.
                Case FRM_Liste.TypeListe.ListeCreditNoteClient
                    Dim txtMessage As String
                    If j > 1 Then
                        txtMessage = ressource.GetString("Question_DeleteSelectedItems")
                    Else
                        ' Question_DeleteCN is shared by customer and vendor credit notes. Each
                        ' adds its own number column.
                        txtMessage = ressource.GetString("Question_DeleteCN") & " " & FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTECREDITNOTECLIENT_NUMBER).Value & " ?"
                    End If
                    If MessageBox.Show(txtMessage, ressource.GetString("Title_CreditNoteClient"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                        DebutAttente()
                        For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                            For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                                ' Customer credit notes are read from an IDINVOICE column of their
                                ' own list.
                                listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTECREDITNOTECLIENT_IDINVOICE).Value
                                index = index + 1
                            Next
                        Next
                        Try
                            ' Credit notes pass their IDs as invoices to the same service.
                            Dim result As Integer = webCustomerInvoice.del(listeIDTierToDel)
                            If result < 0 Then
                                ' The warning reuses Error_InvoiceUsedBy and Mode.DroitInvoice
                                ' under the credit note title.
                                Dim f = New FRM_InfoErreur(ressource.GetString("Title_CreditNoteClient"), ressource.GetString("Error_InvoiceUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.DroitInvoice, True)
                                f.ShowDialog()
                                f.Dispose()
                            End If
                        Catch ex As SoapException
                            ' The fault dialog uses Error_DeletingCN, the only deleting text that
                            ' differs from customer invoices.
                            Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingCN"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_CreditNoteClient"), FRM_Erreur.MessageErreurIcone.[Error])
                            Msg.ShowDialog()
                        End Try
                        FinAttente()
                    End If

                ' Vendor credit notes go through webVendorInvoice, in the same way as vendor
                ' invoices.
                Case FRM_Liste.TypeListe.ListeCreditNoteFournisseur
                    Dim txtMessage As String
                    If j > 1 Then
                        txtMessage = ressource.GetString("Question_DeleteSelectedItems")
                    Else
                        ' The vendor credit note is named by
                        ' FPS_COL_LISTECREDITNOTEFOURNISSEUR_NUMBER.
                        txtMessage = ressource.GetString("Question_DeleteCN") & " " & FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTECREDITNOTEFOURNISSEUR_NUMBER).Value & " ?"
                    End If
                    If MessageBox.Show(txtMessage, ressource.GetString("Title_CreditNoteFournisseur"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                        DebutAttente()
                        For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                            For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                                ' IDs come from the IDINVOICE column of the vendor credit note
                                ' list.
                                listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTECREDITNOTEFOURNISSEUR_IDINVOICE).Value
                                index = index + 1
                            Next
                        Next
                        Try
                            ' Vendor credit notes go to webVendorInvoice.del with the vendor
                            ' invoices.
                            Dim result As Integer = webVendorInvoice.del(listeIDTierToDel)
                            If result < 0 Then
                                Dim f = New FRM_InfoErreur(ressource.GetString("Title_CreditNoteFournisseur"), ressource.GetString("Error_InvoiceUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.DroitInvoice, True)
                                f.ShowDialog()
                                f.Dispose()
                            End If
                        Catch ex As SoapException
                            ' Error_DeletingCN under Title_CreditNoteFournisseur.
                            Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingCN"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_CreditNoteFournisseur"), FRM_Erreur.MessageErreurIcone.[Error])
                            Msg.ShowDialog()
                        End Try
                        FinAttente()
                    End If

            End Select

        ElseIf TypeOf TypeDeListe Is ListePOEnAttente Then
            ' Pending purchase orders are deleted as purchase orders, with the same columns,
            ' texts and service as the PO case.
            Dim txtMessage As String
            ' The ElseIf chain is tested from top to bottom and only the first matching type runs.
            ' A list that is a Liste never reaches these branches. j still holds the total
            ' selected-row count here.
            If j > 1 Then
                txtMessage = ressource.GetString("Question_DeleteSelectedItems")
            Else
                txtMessage = ressource.GetString("Question_DeletePO") & " " & FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTEPO_CODE).Value & " ?"
            End If
            ' Pending POs use the Title_PO caption for every dialog.
            If MessageBox.Show(txtMessage, ressource.GetString("Title_PO"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                DebutAttente()
                For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                    For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                        ' IDs come from the same FPS_COL_LISTEPO_IDPO column as the other PO
                        ' paths.
                        listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTEPO_IDPO).Value
                        index = index + 1
                    Next
                Next
                Try
                    ' One webPO.del call, as in the PO cases inside the Select.
                    Dim result As Integer = webPO.del(listeIDTierToDel)
                    If result < 0 Then
                        Dim f = New FRM_InfoErreur(ressource.GetString("Title_PO"), ressource.GetString("Error_POUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.DroitPO, True)
                        f.ShowDialog()
                        f.Dispose()
                    End If
                Catch ex As SoapException
                    Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingPO"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PO"), FRM_Erreur.MessageErreurIcone.[Error])
                    Msg.ShowDialog()
                End Try
                FinAttente()
            End If

        ElseIf TypeOf TypeDeListe Is ListeContactTiers Then
            ' Contacts shown for a tiers are deleted outright through webContact, as in the
            ' main contact list.
            Dim txtMessage As String
            ' ListeContactTiers repeats the contact case from the Select.
            If j > 1 Then
                txtMessage = ressource.GetString("Question_DeleteSelectedItems")
            Else
                ' The question joins last name and first name, as in the contact case.
                txtMessage = ressource.GetString("Question_DeleteContact") & " " & _
                            FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTECONTACT_NOM).Value & " - " & _
                            FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTECONTACT_PRENOM).Value & " ?"
            End If
            If MessageBox.Show(txtMessage, ressource.GetString("Title_Contact"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                DebutAttente()
                For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                    For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                        ' Contacts are sent by FPS_COL_LISTECONTACT_IDCONTACT.
                        listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTECONTACT_IDCONTACT).Value
                        index = index + 1
                    Next
                Next
                Try
                    ' webContact.del gets the whole array.
                    Dim result As Integer = webContact.del(listeIDTierToDel)
                    If result < 0 Then
                        Dim f = New FRM_InfoErreur(ressource.GetString("Title_Contact"), ressource.GetString("Error_ContactUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.Contacts, True)
                        f.ShowDialog()
                        f.Dispose()
                    End If
                Catch ex As SoapException
                    Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingContact"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Contact"), FRM_Erreur.MessageErreurIcone.[Error])
                    Msg.ShowDialog()
                    Msg.Dispose()
                End Try
                FinAttente()
            End If

        ElseIf TypeOf TypeDeListe Is ListeTransitairesTiers Then
            ' Forwarding agents shown for a tiers are deleted outright through
            ' webForwardAgent.
            Dim txtMessage As String
            ' ListeTransitairesTiers repeats the forwarding agent case.
            If j > 1 Then
                txtMessage = ressource.GetString("Question_DeleteSelectedItems")
            Else
                txtMessage = ressource.GetString("Question_DeleteForwardAgent") & " " & FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTETRANS_CODE).Value & " - " & FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTETRANS_NOM).Value & " ?"
            End If
            If MessageBox.Show(txtMessage, ressource.GetString("Title_ForwardAgent"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                DebutAttente()
                For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                    For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                        ' IDs come from FPS_COL_LISTETRANS_IDTIERS.
                        listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTETRANS_IDTIERS).Value
                        index = index + 1
                    Next
                Next
                Try
                    ' The same single call and the same Mode.ClientsPdRSiteSousTransit warning as
                    ' the main forwarding agent case.
                    Dim result As Integer = webForwardAgent.del(listeIDTierToDel)
                    If result < 0 Then
                        Dim f = New FRM_InfoErreur(ressource.GetString("Title_ForwardAgent"), ressource.GetString("Error_ForwardAgentUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.ClientsPdRSiteSousTransit, True)
                        f.ShowDialog()
                        f.Dispose()
                    End If
                Catch ex As SoapException
                    Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingForwardAgent"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_ForwardAgent"), FRM_Erreur.MessageErreurIcone.[Error])
                    Msg.ShowDialog()
                    Msg.Dispose()
                End Try
                FinAttente()
            End If

        ElseIf TypeOf TypeDeListe Is ListeDepotSite Then
            ' Stores shown for a site are deleted outright through webStore, with the same
            ' nonzero result test.
            Dim txtMessage As String
            ' ListeDepotSite repeats the store case.
            If j > 1 Then
                txtMessage = ressource.GetString("Question_DeleteSelectedItems")
            Else
                txtMessage = ressource.GetString("Question_DeleteStore") & " " & _
                            FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTEDEPOT_CODE).Value & " - " & _
                            FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTEDEPOT_NOM).Value & " ?"
            End If
            If MessageBox.Show(txtMessage, ressource.GetString("Title_Store"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                DebutAttente()
                For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                    For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                        ' Stores are sent by FPS_COL_LISTEDEPOT_IDTIERS.
                        listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTEDEPOT_IDTIERS).Value
                        index = index + 1
                    Next
                Next
                Try
                    ' webStore.del gets all selected stores at once.
                    Dim result As Integer = webStore.del(listeIDTierToDel)
                    ' Any nonzero result counts as blocked, as in the other store cases.
                    If result <> 0 Then
                        Dim f = New FRM_InfoErreur(ressource.GetString("Title_Store"), ressource.GetString("Error_StoreUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.Depots, True)
                        f.ShowDialog()
                        f.Dispose()
                    End If
                Catch ex As SoapException
                    Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingStore"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Store"), FRM_Erreur.MessageErreurIcone.[Error])
                    Msg.ShowDialog()
                    Msg.Dispose()
                End Try
                FinAttente()
            End If

        ElseIf TypeOf TypeDeListe Is ListePNInterchange Then
            ' Interchange rows delete the part number by IDREF through webPN.
            Dim txtMessage As String
            ' ListePNInterchange and the ListeInterchangePN branch further down are separate types
            ' with identical handling.
            If j > 1 Then
                txtMessage = ressource.GetString("Question_DeleteSelectedItems")
            Else
                txtMessage = ressource.GetString("Question_DeletePN") & " " & _
                            FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTEPN_PN).Value & " ?"
            End If
            If MessageBox.Show(txtMessage, ressource.GetString("Title_PN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                DebutAttente()
                For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                    For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                        ' Part numbers are sent by IDREF.
                        listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTEPN_IDREF).Value
                        index = index + 1
                    Next
                Next
                Try
                    ' The same webPN.del call and Mode.PN warning as the other part number paths.
                    Dim result As Integer = webPN.del(listeIDTierToDel)
                    If result < 0 Then
                        Dim f = New FRM_InfoErreur(ressource.GetString("Title_PN"), ressource.GetString("Error_PNUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.PN, True)
                        f.ShowDialog()
                        f.Dispose()
                    End If
                Catch ex As SoapException
                    Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingPN"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.[Error])
                    Msg.ShowDialog()
                    Msg.Dispose()
                End Try
                FinAttente()
            End If

        ElseIf TypeOf TypeDeListe Is ListePNKit Then
            ' Kit lists not built on Liste use the same handling as the ListePNKit case above.
            Dim txtMessage As String
            ' This branch tests the ListePNKit type itself, while the Select above tests the
            ' TypeListe value of the same name.
            If j > 1 Then
                txtMessage = ressource.GetString("Question_DeleteSelectedItems")
            Else
                txtMessage = ressource.GetString("Question_DeletePN") & " " & _
                            FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTEPN_PN).Value & " ?"
            End If
            If MessageBox.Show(txtMessage, ressource.GetString("Title_PN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                DebutAttente()
                For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                    For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                        ' IDs come from FPS_COL_LISTEPN_IDREF.
                        listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTEPN_IDREF).Value
                        index = index + 1
                    Next
                Next
                Try
                    ' Kits are deleted through webPN.del here too.
                    Dim result As Integer = webPN.del(listeIDTierToDel)
                    If result < 0 Then
                        Dim f = New FRM_InfoErreur(ressource.GetString("Title_PN"), ressource.GetString("Error_PNUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.PN, True)
                        f.ShowDialog()
                        f.Dispose()
                    End If
                Catch ex As SoapException
                    Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingPN"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.[Error])
                    Msg.ShowDialog()
                    Msg.Dispose()
                End Try
                FinAttente()
            End If

        ElseIf TypeOf TypeDeListe Is ListeDepotPN Then
            ' Stores shown for a part number are deleted outright through webStore.
            Dim txtMessage As String
            ' ListeDepotPN repeats the store case.
            If j > 1 Then
                txtMessage = ressource.GetString("Question_DeleteSelectedItems")
            Else
                txtMessage = ressource.GetString("Question_DeleteStore") & " " & _
                            FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTEDEPOT_CODE).Value & " - " & _
                            FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTEDEPOT_NOM).Value & " ?"
            End If
            If MessageBox.Show(txtMessage, ressource.GetString("Title_Store"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                DebutAttente()
                For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                    For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                        ' Store tiers ID column, as in every store path.
                        listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTEDEPOT_IDTIERS).Value
                        index = index + 1
                    Next
                Next
                Try
                    ' One webStore.del call for the selection.
                    Dim result As Integer = webStore.del(listeIDTierToDel)
                    ' Nonzero test, as for every store case.
                    If result <> 0 Then
                        Dim f = New FRM_InfoErreur(ressource.GetString("Title_Store"), ressource.GetString("Error_StoreUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.Depots, True)
                        f.ShowDialog()
                        f.Dispose()
                    End If
                Catch ex As SoapException
                    Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingStore"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Store"), FRM_Erreur.MessageErreurIcone.[Error])
                    Msg.ShowDialog()
                    Msg.Dispose()
                End Try
                FinAttente()
            End If

        ElseIf TypeOf TypeDeListe Is ListeDistributeurDe Then
            ' Vendor-relation lists delete the vendors themselves by tiers ID.
            Dim txtMessage As String
            ' ListeDistributeurDe deletes the listed vendors through the same service as the
            ' vendor case.
            If j > 1 Then
                txtMessage = ressource.GetString("Question_DeleteSelectedItems")
            Else
                ' The code and name are read at FPS_COL_LISTEFOUR_CODE and FPS_COL_LISTEFOUR_NOM
                ' directly, without the + 1 applied in the ListeFournisseur case.
                txtMessage = ressource.GetString("Question_DeleteVendor") & " " & _
                            FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTEFOUR_CODE).Value & " - " & _
                            FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTEFOUR_NOM).Value & " ?"
            End If
            If MessageBox.Show(txtMessage, ressource.GetString("Title_Vendor"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                DebutAttente()
                For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                    For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                        ' Vendors are sent by FPS_COL_LISTEFOUR_IDTIERS.
                        listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTEFOUR_IDTIERS).Value
                        index = index + 1
                    Next
                Next
                Try
                    ' webVendor.del gets the whole array, and a negative result opens the
                    ' Fournisseurs warning.
                    Dim result As Integer = webVendor.del(listeIDTierToDel)
                    If result < 0 Then
                        Dim f = New FRM_InfoErreur(ressource.GetString("Title_Vendor"), ressource.GetString("Error_VendorUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.Fournisseurs, True)
                        f.ShowDialog()
                        f.Dispose()
                    End If
                Catch ex As SoapException
                    Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingVendor"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Vendor"), FRM_Erreur.MessageErreurIcone.[Error])
                    Msg.ShowDialog()
                    Msg.Dispose()
                End Try
                FinAttente()
            End If

        ElseIf TypeOf TypeDeListe Is ListeDistribuePar Then
            ' Same vendor deletion as the list above, in the other direction of the relation.
            Dim txtMessage As String
            ' ListeDistribuePar repeats the ListeDistributeurDe branch.
            If j > 1 Then
                txtMessage = ressource.GetString("Question_DeleteSelectedItems")
            Else
                ' Like ListeDistributeurDe, the code and name are read without the + 1 offset.
                txtMessage = ressource.GetString("Question_DeleteVendor") & " " & _
                            FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTEFOUR_CODE).Value & " - " & _
                            FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTEFOUR_NOM).Value & " ?"
            End If
            If MessageBox.Show(txtMessage, ressource.GetString("Title_Vendor"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                DebutAttente()
                For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                    For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                        listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTEFOUR_IDTIERS).Value
                        index = index + 1
                    Next
                Next
                Try
                    ' The same webVendor.del call and Mode.Fournisseurs warning.
                    Dim result As Integer = webVendor.del(listeIDTierToDel)
                    If result < 0 Then
                        Dim f = New FRM_InfoErreur(ressource.GetString("Title_Vendor"), ressource.GetString("Error_VendorUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.Fournisseurs, True)
                        f.ShowDialog()
                        f.Dispose()
                    End If
                Catch ex As SoapException
                    Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingVendor"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Vendor"), FRM_Erreur.MessageErreurIcone.[Error])
                    Msg.ShowDialog()
                    Msg.Dispose()
                End Try
                FinAttente()
            End If

        ElseIf TypeOf TypeDeListe Is ListeDepotReception Then
            ' Stores shown on a receipt are deleted outright through webStore.
            Dim txtMessage As String
            ' ListeDepotReception repeats the store case.
            If j > 1 Then
                txtMessage = ressource.GetString("Question_DeleteSelectedItems")
            Else
                txtMessage = ressource.GetString("Question_DeleteStore") & " " & _
                            FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTEDEPOT_CODE).Value & " - " & _
                            FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTEDEPOT_NOM).Value & " ?"
            End If
            If MessageBox.Show(txtMessage, ressource.GetString("Title_Store"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                DebutAttente()
                For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                    For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                        ' Store tiers ID column.
                        listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTEDEPOT_IDTIERS).Value
                        index = index + 1
                    Next
                Next
                Try
                    ' One webStore.del call for the selection.
                    Dim result As Integer = webStore.del(listeIDTierToDel)
                    ' Nonzero test, as for every store case.
                    If result <> 0 Then
                        Dim f = New FRM_InfoErreur(ressource.GetString("Title_Store"), ressource.GetString("Error_StoreUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.Depots, True)
                        f.ShowDialog()
                        f.Dispose()
                    End If
                Catch ex As SoapException
                    Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingStore"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Store"), FRM_Erreur.MessageErreurIcone.[Error])
                    Msg.ShowDialog()
                    Msg.Dispose()
                End Try
                FinAttente()
            End If

        ElseIf TypeOf TypeDeListe Is ListeInterchangePN OrElse TypeOf TypeDeListe Is ListeInterchangePNAndObsoletes Then
            ' Both interchange list types are handled here and delete part numbers by IDREF.
            Dim txtMessage As String
            If j > 1 Then
                txtMessage = ressource.GetString("Question_DeleteSelectedItems")
            Else
                txtMessage = ressource.GetString("Question_DeletePN") & " " & _
                            FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTEPN_PN).Value & " ?"
            End If
            If MessageBox.Show(txtMessage, ressource.GetString("Title_PN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                DebutAttente()
                For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                    For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                        ' Part numbers are sent by IDREF for both interchange types.
                        listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTEPN_IDREF).Value
                        index = index + 1
                    Next
                Next
                Try
                    ' The same webPN.del call as the other part number paths.
                    Dim result As Integer = webPN.del(listeIDTierToDel)
                    If result < 0 Then
                        Dim f = New FRM_InfoErreur(ressource.GetString("Title_PN"), ressource.GetString("Error_PNUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.PN, True)
                        f.ShowDialog()
                        f.Dispose()
                    End If
                Catch ex As SoapException
                    Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingPN"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.[Error])
                    Msg.ShowDialog()
                    Msg.Dispose()
                End Try
                FinAttente()
            End If

        ElseIf TypeOf TypeDeListe Is ListePOFacture Then
            ' Purchase orders listed for an invoice are deleted through webPO.
            Dim txtMessage As String
            ' ListePOFacture repeats the PO case.
            If j > 1 Then
                txtMessage = ressource.GetString("Question_DeleteSelectedItems")
            Else
                txtMessage = ressource.GetString("Question_DeletePO") & " " & FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTEPO_CODE).Value & " ?"
            End If
            If MessageBox.Show(txtMessage, ressource.GetString("Title_PO"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                DebutAttente()
                For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                    For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                        ' The same FPS_COL_LISTEPO_IDPO column as every PO path.
                        listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTEPO_IDPO).Value
                        index = index + 1
                    Next
                Next
                Try
                    ' webPO.del, with Mode.DroitPO for a negative result.
                    Dim result As Integer = webPO.del(listeIDTierToDel)
                    If result < 0 Then
                        Dim f = New FRM_InfoErreur(ressource.GetString("Title_PO"), ressource.GetString("Error_POUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.DroitPO, True)
                        f.ShowDialog()
                        f.Dispose()
                    End If
                Catch ex As SoapException
                    Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingPO"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PO"), FRM_Erreur.MessageErreurIcone.[Error])
                    Msg.ShowDialog()
                End Try
                FinAttente()
            End If

        ElseIf TypeOf TypeDeListe Is ListeRequisitionFacture Then
            ' Requisitions listed for an invoice are deleted through webRequisition.
            Dim txtMessage As String
            ' ListeRequisitionFacture repeats the requisition case.
            If j > 1 Then
                txtMessage = ressource.GetString("Question_DeleteSelectedItems")
            Else
                txtMessage = ressource.GetString("Question_DeleteRequisition") & " " & FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex(), FPS_COL_LISTEREQUISITION_CODE).Value & " ?"
            End If
            If MessageBox.Show(txtMessage, ressource.GetString("Title_Requisition"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                DebutAttente()
                For i = 0 To FPS_LISTE_Sheet1.GetSelections.Length() - 1
                    For j = FPS_LISTE_Sheet1.GetSelection(i).Row() To FPS_LISTE_Sheet1.GetSelection(i).Row() + FPS_LISTE_Sheet1.GetSelection(i).RowCount() - 1
                        ' IDs come from FPS_COL_LISTEREQUISITION_IDREQUISITION.
                        listeIDTierToDel(index) = FPS_LISTE_Sheet1.Cells(j, FPS_COL_LISTEREQUISITION_IDREQUISITION).Value
                        index = index + 1
                    Next
                Next
                Try
                    ' webRequisition.del, with Mode.DroitRQNC for a negative result.
                    Dim result As Integer = webRequisition.del(listeIDTierToDel)
                    If result < 0 Then
                        Dim f = New FRM_InfoErreur(ressource.GetString("Title_Requisition"), ressource.GetString("Error_RequisitionUsedBy"), result, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.DroitRQNC, True)
                        f.ShowDialog()
                        f.Dispose()
                    End If
                Catch ex As SoapException
                    Dim Msg As New FRM_Erreur(ressource.GetString("Error_DeletingRequisition"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.[Error])
                    Msg.ShowDialog()
                End Try
                FinAttente()
            End If
        End If
        ' Runs after every branch, including a declined question or a reference-data delete.
        ' The info pane is cleared because the rows it showed may be gone.
        AfficheInfos(False)
        ' Only visible items are disabled, so an item hidden for this list type keeps its
        ' Enabled state.
        If CTXMNU_DEL.Visible Then CTXMNU_DEL.Enabled = False
        ' As with delete, a hidden view item keeps whatever Enabled state it had.
        If CTXMNU_VIEW.Visible Then CTXMNU_VIEW.Enabled = False
        ' The duplicate commands act on the selection too, so they are disabled with delete
        ' and view.
        If CTXMNU_DUPLICATETO_CUSTOMER.Visible Then CTXMNU_DUPLICATETO_CUSTOMER.Enabled = False
        ' The customer and vendor duplicate items are each checked for visibility on their own, so
        ' either can be left alone.
        If CTXMNU_DUPLICATETO_VENDOR.Visible Then CTXMNU_DUPLICATETO_VENDOR.Enabled = False
    End Sub


#End Region
#End Region

End Class
