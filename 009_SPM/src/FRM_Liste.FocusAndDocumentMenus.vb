' Part of the list form that sizes it inside its MDI parent, converts an RFQ into purchase orders
' and a requisition, picks the default focus column of the filter sheet, and handles the
' context-menu actions on the rows selected in the list grid. The RFQ conversion runs a choice
' dialog, then the web service, then opens a child form for each nonzero ID it returns. The menu
' handlers read FPS_LISTE_Sheet1 one selection block at a time and one row at a time. Shared state
' is TypeDeListe, which decides both the focus column and which ID column is read, plus
' SelectedID, FenParent and FenetresEnfants.
Imports TalvoVia

Partial Public Class FRM_Liste
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Widens or centres the form so every visible column fits, within limits set by the MDI
    ''' parent. For example, visible columns of 100, 150 and 200 plus a 40-pixel row header give
    ''' 518. In a 1000-pixel parent that is below 900, so the width becomes 518 (if that exceeds
    ''' MinimumSize.Width) and Left becomes 241. The form must have an MDI parent, because both
    ''' branches read its width.
    ''' </summary>
    Private Sub CentreForm()

        Dim LargeurMin As Integer
        Dim i As Integer
        For i = 0 To FPS_LISTE_Sheet1.ColumnCount - 1
            If FPS_LISTE_Sheet1.Columns(i).Visible Then
                LargeurMin += FPS_LISTE_Sheet1.Columns(i).Width
            End If
        Next i
        ' Adds the first row-header column and a fixed 28-pixel allowance to the sum of the
        ' visible data columns.
        LargeurMin += FPS_LISTE_Sheet1.RowHeader.Columns(0).Width + 28

        ' Content that would take 90% or more of the parent is capped at 70% instead. With a
        ' 1000-pixel parent, width 700 and left 150.
        If LargeurMin >= 0.9 * Me.MdiParent.Width Then
            Me.Width = 0.7 * Me.MdiParent.Width
            Me.Left = (Me.MdiParent.Width - Me.Width) / 2
        Else
            ' If the content width does not exceed the minimum width, neither the width nor the
            ' position is changed.
            If LargeurMin > Me.MinimumSize.Width Then
                Me.Width = LargeurMin
                Me.Left = (Me.MdiParent.Width - Me.Width) / 2
            End If
        End If

    End Sub

    ''' <summary>
    ''' Callback from another FRM_Liste used as a picker. Its first selected ID becomes the PO, and
    ''' the RFQ ID is read from the active row of this list. Nothing happens when the picker returns
    ''' Nothing.
    ''' </summary>
    Private Sub FRM_LISTE_PO_Select(ByVal sender As Object)
        Dim ListID As ArrayList = DirectCast(sender, FRM_Liste).GetSelectedID

        If Not (ListID Is Nothing) Then
            RFQ2PO(FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTERFQ_IDRFQ).Value, ListID(0))
        End If

    End Sub

    ''' <summary>
    ''' Asks how to transform the RFQ, has the service build the documents, and opens what it
    ''' returns for editing. IDPO defaults to 0 when no existing PO is given.
    ''' </summary>
    Private Sub RFQ2PO(ByVal IDRFQ As Integer, Optional ByVal IDPO As Integer = 0)
        Dim FRMChoix As FRM_Tranformation
        Dim TypeMarge As Boolean
        Dim TypeQTE As Boolean
        Dim EnRepair As Boolean

        Dim Infos() As Boolean
        Dim Retour() As Integer

        Dim ErrGestion As FRM_Erreur

        Dim i As Integer, frmEdit As FRM_PO, Requisition As FRM_REQUISITION

        FRMChoix = New FRM_Tranformation
        FRMChoix.GetSetTypeDeTransformation = FRM_Tranformation.TypeTransformation.RFQToPO

        Dim HasFind As Boolean

        ' Cancelling the transformation dialog leaves everything untouched.
        If FRMChoix.ShowDialog = Windows.Forms.DialogResult.OK Then

            DebutAttente()

            ' The three flags come back in a fixed order: quantity type, margin type, repair. The
            ' service call receives them in its own order.
            Infos = FRMChoix.GetSelectedInfos
            TypeQTE = Infos(0)
            TypeMarge = Infos(1)
            EnRepair = Infos(2)

            Try
                ' If the call throws, the error dialog is shown and Retour stays Nothing, which
                ' ends the method after the wait state is cleared.
                Retour = webRFQ.rfqToPO(IDRFQ, IDPO, User.IDUser, TypeQTE, TypeMarge, EnRepair)
            Catch ex As Exception
                ErrGestion = New FRM_Erreur(ressource.GetString("Error_SavingPO"), ex.Message & Chr(13) & ex.StackTrace, ressource.GetString("Title_RFQ"), FRM_Erreur.MessageErreurIcone.Error)
                ErrGestion.ShowDialog()
                ErrGestion.Dispose()
            End Try

            ' Sits after the Try block, so the wait state is ended whether or not the service call
            ' failed.
            FinAttente(False)

            If Retour Is Nothing Then Exit Sub

            ' Stops one before the upper bound. With a three-element result, indexes 0 and 1 open
            ' as PO forms and index 2 is left for the requisition below. Zero entries are skipped.
            For i = 0 To Retour.GetUpperBound(0) - 1
                If Retour(i) <> 0 Then
                    frmEdit = New FRM_PO(SPM_Core.Module1.ModeOuverture.Modification, Retour(i))
                    frmEdit.MdiParent = MdiParent
                    ' Each opened child reports its closing back to this list through FRM_Closing.
                    AddHandler frmEdit.Closing, AddressOf FRM_Closing
                    frmEdit.open()
                End If
            Next

            ' A nonzero value at index 2 is the requisition created by the transformation, opened
            ' in modification mode.
            If Retour(2) <> 0 Then
                Requisition = New FRM_REQUISITION
                Requisition.Mode = SPM_Core.Module1.ModeOuverture.Modification
                Requisition.IDRequisition = Retour(2)
                Requisition.MdiParent = MdiParent
                AddHandler Requisition.Closing, AddressOf FRM_Closing

                Requisition.open()
            End If

            AfficheInfos(False)

        End If

    End Sub

    Private Sub AjouteMenuItemExportFichierExcel()
        ' Delegates to Module1 to add an Excel-export entry for the FPS_LISTE grid to the
        ' MenuExtender1 menu.
        Module1.AjouteExportFichierExcel(FPS_LISTE, MenuExtender1)
    End Sub

    Public ReadOnly Property ChildFrm() As ArrayList
        Get
            ' Returns the field itself. Because ArrayList is a reference type, callers share the
            ' same list of child windows.
            Return FenetresEnfants
        End Get
    End Property

    ''' <summary>
    ''' Get pour récupérer l'ID de l'objet sélectionné (Requisitions, Invoices, ...)
    ''' </summary>
    ''' <value>ArrayList des ID sélectionnés dans la dataGrid</value>
    Public ReadOnly Property GetSelectedID() As ArrayList
        Get
            ' Can be Nothing. FRM_LISTE_PO_Select tests for that before reading index 0.
            Return SelectedID
        End Get
    End Property
    ''' <summary>
    ''' Get pour récupérer le type de la liste dans sa générallité
    ''' (écran et type nécessaire à son initialisation)
    ''' </summary>
    ''' <value>Renvoi l'information de la liste utiliser pour la charger</value>
    Public ReadOnly Property GetTypeListe() As TypeListe
        Get
            Return TypeDeListe.TypeListe
        End Get
    End Property
    ''' <summary>
    ''' Set pour récupérer le Form parent dans le cas d'selection de plusieurs éléments
    ''' lors d'une transformation vers une Transaction
    ''' </summary>
    ''' <value>fenêtre à l'origine de l'écran liste</value>
    Public WriteOnly Property FenetreParent() As Form
        Set(ByVal value As Form)
            ' Kept in FenParent for the multi-select transformation flow described above.
            FenParent = value
        End Set
    End Property

    Private Sub FPS_FILTRE_Sheet1_CellChanged(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_FILTRE_Sheet1.CellChanged

    End Sub
    ''' <summary>
    ''' Affecte par défaut le focus sur une colonne pré-déterminé lors de l'affichage de la fiche
    ''' (uniquement quand l'utilisateur n'a pas défini de focus par défaut)
    ''' </summary>
    Private Sub SetFocusOnDefaultColumn()
        ' Starts at 0, so a list kind that matches no branch below puts the focus on column 0.
        Dim ColonneFocus As Integer
        Dim TypeQuoi As Object

        ' Generic lists are told apart by their TypeListe value. Every other list object is
        ' identified by its runtime type in the Else branch.
        If TypeOf (Me.TypeDeListe) Is Liste Then
            ' Held as Object, so each comparison below is resolved at run time against the enum
            ' value.
            TypeQuoi = Me.TypeDeListe.TypeListe

            If TypeQuoi = TypeListe.ListeClient Then
                ColonneFocus = Constantes.FPS_COL_LISTECLIENT_CODE

            ElseIf TypeQuoi = TypeListe.ListeContact Then
                ColonneFocus = Constantes.FPS_COL_LISTECONTACT_NOM

            ElseIf TypeQuoi = TypeListe.ListeDepot Then
                ColonneFocus = Constantes.FPS_COL_LISTEDEPOT_CODE

            ElseIf TypeQuoi = TypeListe.ListeDescription Then
                ColonneFocus = Constantes.FPS_COL_DESCRIPTION_DESCRIPTION

            ElseIf TypeQuoi = TypeListe.ListeMilSpec Then
                ColonneFocus = Constantes.FPS_COL_LISTEMILSPEC_MILSPEC

            ElseIf TypeQuoi = TypeListe.ListeOTANSpec Then
                ColonneFocus = Constantes.FPS_COL_LISTENATOSPEC_NATOSPEC

            ElseIf TypeQuoi = TypeListe.ListeAutreSpec Then
                ColonneFocus = Constantes.FPS_COL_LISTEOTHERSPEC_OTHERSPEC

            ElseIf TypeQuoi = TypeListe.ListeDocumentation Then
                ColonneFocus = Constantes.FPS_COL_LISTEDOCUMENTATION_DOCUMENTATION

            ElseIf TypeQuoi = TypeListe.ListeTitreTarif Then
                ColonneFocus = Constantes.FPS_COL_LISTECUSTOMTARIFFHEADING_CUSTOMTARIFFHEADING

            ElseIf TypeQuoi = TypeListe.ListeLicenceImport Then
                ColonneFocus = Constantes.FPS_COL_LISTEIMPORTLICENCE_IMPORTLICENCE

            ElseIf TypeQuoi = TypeListe.ListeUOM Then
                ColonneFocus = Constantes.FPS_COL_LISTEUOMPN_LIBELLE

            ElseIf TypeQuoi = TypeListe.ListeATA Then
                ColonneFocus = Constantes.FPS_COL_LISTEATA_LIBELLE

            ElseIf TypeQuoi = TypeListe.ListeFournisseur Then
                ' After the vendor list's approved column.
                ColonneFocus = Constantes.FPS_COL_LISTEFOUR_CODE + 1

            ElseIf TypeQuoi = TypeListe.ListePN Then
                ColonneFocus = Constantes.FPS_COL_LISTEPN_PN

            ElseIf TypeQuoi = TypeListe.ListeQuotation Then
                ColonneFocus = Constantes.FPS_COL_LISTEQUOTATION_CODE

            ElseIf TypeQuoi = TypeListe.ListeRequisition OrElse TypeQuoi = TypeListe.ListeRequisitionExpedition Then
                ColonneFocus = Constantes.FPS_COL_LISTEREQUISITION_CODE

            ElseIf TypeQuoi = TypeListe.ListeRFQ Then
                ColonneFocus = Constantes.FPS_COL_LISTERFQ_CODE

            ElseIf TypeQuoi = TypeListe.ListePO Then
                ColonneFocus = Constantes.FPS_COL_LISTEPO_CODE

            ElseIf TypeQuoi = TypeListe.ListePOReception Then
                ' The PO reception list uses the same code column as the plain PO list.
                ColonneFocus = Constantes.FPS_COL_LISTEPO_CODE

            ElseIf TypeQuoi = TypeListe.ListeSite Then
                ColonneFocus = Constantes.FPS_COL_LISTESITE_CODE

            ElseIf TypeQuoi = TypeListe.ListeTransitaire Then
                ColonneFocus = Constantes.FPS_COL_LISTETRANS_CODE

            ElseIf TypeQuoi = TypeListe.ListeTypeCompteur Then
                ColonneFocus = Constantes.FPS_COL_TYPECOMPTEUR_LIBELLE

            ElseIf TypeQuoi = TypeListe.ListeReception Then
                ColonneFocus = Constantes.FPS_COL_LISTERECEIPT_NUMBER

            ElseIf TypeQuoi = TypeListe.ListeExpedition Then
                ColonneFocus = Constantes.FPS_COL_LISTEDELIVERY_BL

            ElseIf TypeQuoi = TypeListe.ListeRepairQuotation Then
                ColonneFocus = Constantes.FPS_COL_LISTEREPAIRQUOT_CODE

            ElseIf TypeQuoi = TypeListe.ListeRepairRequisition Then
                ColonneFocus = Constantes.FPS_COL_LISTEREPAIRREQUISITION_CODE

            ElseIf TypeQuoi = TypeListe.ListeEffectivite Then
                ColonneFocus = Constantes.FPS_COL_LISTEEFFECTIVITY_LIBELLE

            ElseIf TypeQuoi = TypeListe.ListeFrais Then
                ColonneFocus = Constantes.FPS_COL_LISTECOSTS_LIBELLE

            ElseIf TypeQuoi = TypeListe.ListeCertification Then
                ColonneFocus = Constantes.FPS_COL_LISTECERTIF_LIBELLE

            ElseIf TypeQuoi = TypeListe.ListeCommerciaux Then
                ColonneFocus = Constantes.FPS_COL_LISTESALESPERSON_SALESPERSON

            ElseIf TypeQuoi = TypeListe.ListeFactureFournisseur Then
                ColonneFocus = Constantes.FPS_COL_LISTEVENDORINVOICE_NUMBER

            ElseIf TypeQuoi = TypeListe.ListeFactureClient Then
                ColonneFocus = Constantes.FPS_COL_LISTECUSTOMERINVOICE_NUMBER

            ElseIf TypeQuoi = TypeListe.ListeCreditNoteClient Then
                ColonneFocus = Constantes.FPS_COL_LISTECREDITNOTECLIENT_NUMBER

            ElseIf TypeQuoi = TypeListe.ListeCreditNoteFournisseur Then
                ColonneFocus = Constantes.FPS_COL_LISTECREDITNOTEFOURNISSEUR_NUMBER

            ElseIf TypeQuoi = TypeListe.ListeCommentaire Then
                ColonneFocus = Constantes.FPS_COL_LISTECOMMENTS_TITLE

            End If
        Else

            ' The type tests run in order and the first match wins. The contact-tiers list reuses
            ' the contact name column.
            If TypeOf (Me.TypeDeListe) Is ListeContactTiers Then
                ColonneFocus = Constantes.FPS_COL_LISTECONTACT_NOM

            ElseIf TypeOf (Me.TypeDeListe) Is ListeTransitairesTiers Then
                ColonneFocus = Constantes.FPS_COL_LISTETRANS_CODE

            ElseIf TypeOf (Me.TypeDeListe) Is ListeCertifications Then
                ColonneFocus = Constantes.FPS_COL_LISTECERTIF_CERTIFCODE

            ElseIf TypeOf (Me.TypeDeListe) Is ListeCoordTiers Then
                ColonneFocus = Constantes.FPS_COL_LISTECOORD_NAME

            ElseIf TypeOf (Me.TypeDeListe) Is ListeSitesTiers Then
                ' The sites-tiers list reuses the coordinates name column.
                ColonneFocus = Constantes.FPS_COL_LISTECOORD_NAME

            ElseIf TypeOf (Me.TypeDeListe) Is ListeDepotSite Then
                ColonneFocus = Constantes.FPS_COL_LISTEDEPOT_CODE

            ElseIf TypeOf (Me.TypeDeListe) Is ListePNInterchange Then
                ColonneFocus = Constantes.FPS_COL_LISTEPN_PN

            ElseIf TypeOf (Me.TypeDeListe) Is ListePNKit Then
                ColonneFocus = Constantes.FPS_COL_LISTEPN_PN

            ElseIf TypeOf (Me.TypeDeListe) Is ListeUOMPN Then
                ColonneFocus = Constantes.FPS_COL_LISTEUOMPN_LIBELLE

            ElseIf TypeOf (Me.TypeDeListe) Is ListeDepotPN Then
                ColonneFocus = Constantes.FPS_COL_LISTESTOREPN_CODE

            ElseIf TypeOf (Me.TypeDeListe) Is ListeLocaVides Then
                ColonneFocus = Constantes.FPS_COL_LISTELOCATION_LIBELLE

            ElseIf TypeOf (Me.TypeDeListe) Is ListeDistributeurDe Then
                ColonneFocus = Constantes.FPS_COL_LISTEFOUR_CODE

            ElseIf TypeOf (Me.TypeDeListe) Is ListeDistribuePar Then
                ColonneFocus = Constantes.FPS_COL_LISTEFOUR_CODE

            ElseIf TypeOf (Me.TypeDeListe) Is ListeDepotReception Then
                ColonneFocus = Constantes.FPS_COL_LISTESTORERECE_STORE

            ElseIf TypeOf (Me.TypeDeListe) Is ListeInterchangePN OrElse TypeOf (Me.TypeDeListe) Is ListeInterchangePNAndObsoletes Then
                ColonneFocus = Constantes.FPS_COL_LISTEPN_PN

            ElseIf TypeOf (Me.TypeDeListe) Is ListePOEnAttente Then
                ColonneFocus = Constantes.FPS_COL_LISTEPO_CODE

            ElseIf TypeOf (Me.TypeDeListe) Is ListeCaracteristiquePN Then
                ColonneFocus = Constantes.FPS_COL_LISTECARACT_LIBELLE

            ElseIf TypeOf (Me.TypeDeListe) Is ListeLicenceImport Then
                ColonneFocus = Constantes.FPS_COL_LISTEIMPORTLICENCE_IMPORTLICENCE

            ElseIf TypeOf (Me.TypeDeListe) Is ListePOFacture Then
                ColonneFocus = Constantes.FPS_COL_LISTEPO_CODE

            ElseIf TypeOf (Me.TypeDeListe) Is ListeRequisitionFacture Then
                ColonneFocus = Constantes.FPS_COL_LISTEREQUISITION_CODE

            ElseIf TypeOf (Me.TypeDeListe) Is ListeBanette Then
                ColonneFocus = Constantes.FPS_COL_LISTETRAYS_TRAY
            End If
        End If

        ' Activates row 0 of the filter sheet, not the list sheet, in the chosen column.
        FPS_FILTRE_Sheet1.SetActiveCell(0, ColonneFocus)

    End Sub

    ''' <summary>
    ''' Moves all selected requisitions into a folder chosen in FRM_FOLDER. It first collects the
    ''' ID, current tray and row of every selected row across all selection blocks. For example,
    ''' blocks covering rows 2–4 and row 7 give four entries in that order.
    ''' </summary>
    Private Sub CTXMNU_FOLDER_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_FOLDER.Click
        Dim lstReq As New ArrayList
        Dim lstTray As New ArrayList
        Dim lstRow As New ArrayList

        For selBlock As Integer = 0 To Me.FPS_LISTE_Sheet1.GetSelections.GetUpperBound(0)
            For i As Integer = 0 To Me.FPS_LISTE_Sheet1.GetSelection(selBlock).RowCount - 1
                ' A block's Row is its first row, so adding i gives the absolute sheet row. The
                ' three lists stay index-aligned, one entry per row.
                Dim rowIndex As Integer = Me.FPS_LISTE_Sheet1.GetSelection(selBlock).Row + i

                Dim ID As Integer = FPS_LISTE_Sheet1.Cells(rowIndex, Constantes.FPS_COL_LISTEREQUISITION_IDREQUISITION).Value
                Dim Tray As String = FPS_LISTE_Sheet1.Cells(rowIndex, Constantes.FPS_COL_LISTEREQUISITION_TRAY).Value

                lstReq.Add(ID)
                lstTray.Add(Tray)
                lstRow.Add(rowIndex)
            Next
        Next

        ' All selected requisitions must belong to the same site, otherwise a warning is shown and
        ' nothing is changed.
        If Not webRequisition.IsSameSite(lstReq.ToArray(GetType(Integer))) Then
            MsgBox("Message_ErrorModifyFolder", "Title_RequisitionsList", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim ligneSelect As Integer = FPS_LISTE_Sheet1.ActiveRowIndex
        Dim idReq As Integer = lstReq(0)
        Dim idTray As String = lstTray(0)
        ' The dialog is seeded with the first collected requisition and its tray.
        Dim frmFolder As New FRM_FOLDER(idReq, idTray)
        If frmFolder.ShowDialog = Windows.Forms.DialogResult.OK Then
            'On modifie l'ensemble des bannettes de la liste
            Try
                ' One Try covers the whole loop. If a service call fails midway, the rows already
                ' processed keep their new folder in both the service and the grid, and the rest
                ' are left as they were.
                For i As Integer = 0 To lstReq.Count - 1
                    Dim WasTray As String = lstTray(i)
                    ' Rows whose tray text already equals the chosen folder are skipped, which
                    ' avoids a service call. Otherwise the folder is changed by IdBanette and the
                    ' grid cell shows the folder name.
                    If frmFolder.Folder <> WasTray Then
                        webRequisition.ChangeFolder(lstReq(i), frmFolder.IdBanette, User.IDUser)
                        FPS_LISTE_Sheet1.Cells(lstRow(i), Constantes.FPS_COL_LISTEREQUISITION_TRAY).Value = frmFolder.Folder
                    End If
                Next
            Catch ex As Exception
                Dim ErrGestion As New FRM_Erreur(ressource.GetString("Error_ModifyingTray"), ex.Message & Chr(13) & ex.StackTrace, ressource.GetString("Title_RequisitionsList"), FRM_Erreur.MessageErreurIcone.Error)
                ErrGestion.ShowDialog()
                ErrGestion.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns Nothing unless TypeDeListe is a generic Liste. Otherwise it returns the ID of every
    ''' selected row, in the order of the selection blocks.
    ''' </summary>
    Private Function GetSelectedIDSByDocType() As ArrayList
        Dim IdObjColumn As Integer


        If Not (TypeOf TypeDeListe Is Liste) Then
            Return Nothing
        End If

        Dim TypeDOCSL As Object = TypeDeListe.TypeListe

        ' Delivery lists read the delivery ID column and receipt lists read the receipt ID column.
        ' Any other kind leaves IdObjColumn at 0, so column 0 is read.
        If TypeDOCSL = TypeListe.ListeExpedition Then
            IdObjColumn = Constantes.FPS_COL_LISTEDELIVERY_IDDELIVERY

        ElseIf TypeDOCSL = TypeListe.ListeReception Then
            IdObjColumn = Constantes.FPS_COL_LISTERECEIPT_IDRECEIPT
        End If

        ' The function name serves as the result variable and is filled below.
        GetSelectedIDSByDocType = New ArrayList

        For selBlock As Integer = 0 To Me.FPS_LISTE_Sheet1.GetSelections.GetUpperBound(0)
            For i As Integer = 0 To Me.FPS_LISTE_Sheet1.GetSelection(selBlock).RowCount - 1
                Dim rowIndex As Integer = Me.FPS_LISTE_Sheet1.GetSelection(selBlock).Row + i

                Dim ID As Integer = FPS_LISTE_Sheet1.Cells(rowIndex, IdObjColumn).Value

                GetSelectedIDSByDocType.Add(ID)

            Next
        Next

        Return GetSelectedIDSByDocType
    End Function

    ''' <summary>
    ''' Collects shipping details from a dialog and writes them into the delivery columns of the
    ''' selected rows.
    ''' </summary>
    Private Sub CTXMNU_SHIPPINGDETAILS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_SHIPPINGDETAILS.Click
        Dim DetailsDlg As Frm_ShippingDetails
        Dim lstIDSUpdate As ArrayList = GetSelectedIDSByDocType()

        DetailsDlg = New Frm_ShippingDetails
        If DetailsDlg.ShowDialog = Windows.Forms.DialogResult.OK Then

            Try
                Dim AWBNumber As String = DetailsDlg.GetAWB
                Dim ShippedDate As Date = DetailsDlg.GetShippedDate
                Dim ExportdDoc As String = DetailsDlg.GetExportDoc
                Dim ExportDate As DateTime = DetailsDlg.GetExportDate
                Dim DeliveryOption As DeliveryOption = DetailsDlg.GetDeliveryOption

                ' Collected and hand-delivered shipments replace whatever AWB was typed with a
                ' localized status text.
                If DeliveryOption = DeliveryOption.Collected Then
                    AWBNumber = ressource.GetString("AWBstatut_WaitingDetails")
                ElseIf DeliveryOption = DeliveryOption.HandDelivered Then
                    AWBNumber = ressource.GetString("AWBstatut_HandDelivered")
                End If

                For selBlock As Integer = 0 To Me.FPS_LISTE_Sheet1.GetSelections.GetUpperBound(0)
                    For i As Integer = 0 To Me.FPS_LISTE_Sheet1.GetSelection(selBlock).RowCount - 1
                        Dim rowIndex As Integer = Me.FPS_LISTE_Sheet1.GetSelection(selBlock).Row + i

                        ' Each field is written only when it holds a value, so blank fields leave
                        ' the existing cell contents.
                        If AWBNumber <> "" Then FPS_LISTE_Sheet1.Cells(rowIndex, Constantes.FPS_COL_LISTEDELIVERY_AWB).Value = AWBNumber
                        If ExportdDoc <> "" Then FPS_LISTE_Sheet1.Cells(rowIndex, Constantes.FPS_COL_LISTEDELIVERY_EXPORTDOC).Value = ExportdDoc
                        ' Nothing for a DateTime is its default value, so an export date that was
                        ' not set is not written.
                        If ExportDate <> Nothing Then FPS_LISTE_Sheet1.Cells(rowIndex, Constantes.FPS_COL_LISTEDELIVERY_EXPORTDATE).Value = ExportDate

                    Next
                Next


            Catch ex As Exception
                Dim ErrGestion As New FRM_Erreur(ressource.GetString("Error_ModifyingShippingDetails"), ex.Message & Chr(13) & ex.StackTrace, ressource.GetString("Title_DeliveriesList"), FRM_Erreur.MessageErreurIcone.Error)
                ErrGestion.ShowDialog()
                ErrGestion.Dispose()
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Applies one customs document and date to all selected receipts. The IDs are gathered before
    ''' the dialog opens, so they reflect the selection at click time.
    ''' </summary>
    Private Sub CTXMNU_RECEIPTDETAILS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_RECEIPTDETAILS.Click
        Dim DetailsDlg As Frm_ReceiptDetails
        Dim lstIDSUpdate As ArrayList = GetSelectedIDSByDocType()

        DetailsDlg = New Frm_ReceiptDetails

        If DetailsDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                Dim DocDouane As String = DetailsDlg.GetImportDoc
                Dim DateDocDouane As Date = DetailsDlg.GetDateDocDouane

                ' Sends every selected receipt ID to the service in a single call, converted to an
                ' Integer array.
                webReceipt.ChangeReceiptDetails(lstIDSUpdate.ToArray(GetType(Integer)), DocDouane, DateDocDouane, User.IDUser)

            Catch ex As Exception
                Dim ErrGestion As New FRM_Erreur(ressource.GetString("Error_ModifyingReceiptDetails"), ex.Message & Chr(13) & ex.StackTrace, ressource.GetString("Title_ReceiptsList"), FRM_Erreur.MessageErreurIcone.Error)
                ErrGestion.ShowDialog()
                ErrGestion.Dispose()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Starts a new receipt form from the delivery note in the active row, passing this list as the
    ''' first argument.
    ''' </summary>
    Private Sub CTXMNU_CREATENEWRF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_CREATENEWRF.Click
        Dim IDDeliveryNote As Integer
        IDDeliveryNote = FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex, Constantes.FPS_COL_LISTEDELIVERY_IDDELIVERY).Value
        FRM_RECEIPT.CreateNewFormFromDN(Me, IDDeliveryNote, Nothing)
    End Sub

End Class
