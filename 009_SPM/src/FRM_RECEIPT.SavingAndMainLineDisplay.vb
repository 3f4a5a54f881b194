' Saves the receipt through the receipt web service and then rebuilds its main rows in the spread
' grid. EnregistreReceipt validates the form and copies Reception, the grid index columns and the
' line and package states. It then saves through EnregistreDatabase, and if that fails it restores
' all three copies, so the form returns to its state before the save. EnregistreDatabase calls
' SaveNew or SaveModified depending on whether IDReception is 0, and TraiteErreurSauvegarde turns
' the returned Erreur into a dialog or the new receipt ID. AfficheLignes refills the grid from
' Reception.Lignes, and AfficheLignePrincipale places each main line by its Rang and adds group
' and split rows around it.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports SPM_Core.Module1
Imports SPM_Core
Imports TalvoVia.CDeleteDoc_Infos
Imports TalvoVia.RSReceipt
Imports TalvoVia
Imports TalvoVia.CReceipt
Imports System.Web.Services.Protocols

Partial Public Class FRM_RECEIPT
    Inherits Form
    Implements I_MdiDocument
    Implements IDoc

    'Enum des différentes composantes qui peuvent être modifiées dans une ligne

    'Variables membres utilisés lors de l'ajout d'une nouvelle ligne

    'Indexes pour la grille servant de sauvegarde pour l'algorithme de revenirEnArrière

    Private Function EnregistreReceipt(ByVal EnregistrementProvisoire As Boolean) As Boolean
        Dim Reussite As Boolean = True
        ' The loading flag stays True for the whole save and is cleared again just before the
        ' single Return, so every path resets it.
        ChargementEnCours = True
        ' The document goes into the recent documents list before validation, so it is recorded
        ' even when the save is rejected.
        CLastDocumentsManager.getInstance.addDocuments(Reception.Numero, TypeDocument.tReceipt)
        'initialise l'error provider
        InitErrorProvider()
        ' Because of AndAlso, ValidateReceipt only runs once the mandatory fields have passed.
        If VerifChampsObligatoires() AndAlso ValidateReceipt() Then
            'Mise à jour de la classe Reception avec la recup des différents objets graphiques
            MiseAJourClasseReception()
            'Création d'une copie de sauvegarde de Reception
            ReceptionSave = CopyObject(Reception)

            'Sauvegarde des index des grilles
            SaveIndex()
            'Sauvegarde des états
            SaveEtats()
            'Correction des états: on ne garde que les changes. On supprime donc les Inchanges
            RetireElementsInchanges()
            'Enregistrement SQL 
            Dim DocAuto() As Object
            ' DocAuto is passed ByRef down to the web service call, which may fill it with the
            ' automatically generated documents.
            If EnregistreDatabase(DocAuto) Then
                ModeOuverture = ModeOuverture.Modifier
                flagtrysave = True
                ' A provisional save keeps the form open, so menus, change flags and states are
                ' reset and the lines are redrawn from the saved Reception. A final save skips
                ' this.
                If EnregistrementProvisoire Then
                    ModeOuverture = SPM_Core.Module1.ModeOuverture.Modifier
                    InitMenus()
                    InitModeOuverture()
                    ReinitBooleensChangement()
                    ReinitEtats()
                    GetGeneralInfos()
                    ' Set again just before the grid is emptied and refilled, so the redraw runs
                    ' under the loading flag whatever the calls above left it at.
                    ChargementEnCours = True
                    FPS_RECEIPT_Sheet1.RowCount = 0 'vide l'interface
                    ' With the default arguments, every line is redrawn as Inchange and
                    ' RangNouvelleLigne restarts from the count of shown lines.
                    AfficheLignes()
                    ChargementEnCours = False
                End If
            Else
                ' Falling back to the copy undoes what MiseAJourClasseReception and
                ' TraiteErreurSauvegarde changed, such as IDReception being reset to 0.
                Reception = ReceptionSave
                RestaurationEtats()
                RestaurationIndex()
                Reussite = False
            End If
            ' The generated documents are shown whether the save succeeded or not, as long as the
            ' service filled DocAuto.
            If DocAuto IsNot Nothing Then
                Dim infodocauto As New FRM_InfoDocAuto(DocAuto)
                infodocauto.ShowDialog()
            End If
        Else
            Reussite = False
        End If
        ChargementEnCours = False
        Return Reussite
    End Function

    ''' <summary>
    ''' A receipt whose IDReception is 0 is new and goes through SaveNew; any other ID goes through
    ''' SaveModified. The result comes from TraiteErreurSauvegarde unless a SoapException occurs or
    ''' the user cancels.
    ''' </summary>
    Private Function EnregistreDatabase(ByRef DocAuto() As Object) As Boolean
        Dim ResultatDAO As RSReceipt.Erreur = New RSReceipt.Erreur
        Dim Reussite As Boolean = True
        Dim info As FRM_InfoErreur

        If Reception.IDReception = 0 Then
            Try
                ' The user is only asked about automatic documents when the service reports that
                ' the receipt comes from an intersite supplier order. Yes passes False as the last
                ' SaveNew argument, No passes True, and Cancel returns False without saving.
                Dim RFIntersite As Boolean = webReceipt.IsRFFromPOIntersiteWithDS(Reception.IDCmdFournisseur)
                If RFIntersite Then
                    Dim Reponse As DialogResult = MessageBox.Show(ressource.GetString("Question_GenerateDocAuto"), "Information", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    If Reponse = DialogResult.Yes Then
                        DebutAttente()
                        ResultatDAO = webReceipt.SaveNew(Reception, Reception.IDNumDoc, User.IDUser, DocAuto, False)
                        ' The form's DialogResult is set to Yes once the service returns;
                        ' TraiteErreurSauvegarde may later turn it to No.
                        DialogResult = DialogResult.Yes
                        FinAttente(False)
                    ElseIf Reponse = DialogResult.No Then
                        DebutAttente()
                        ResultatDAO = webReceipt.SaveNew(Reception, Reception.IDNumDoc, User.IDUser, DocAuto, True)
                        DialogResult = DialogResult.Yes
                        FinAttente(False)
                    Else
                        Return False
                    End If
                Else
                    DebutAttente()
                    ' Without the question, the call is the same as the No answer above, with True
                    ' as the last argument.
                    ResultatDAO = webReceipt.SaveNew(Reception, Reception.IDNumDoc, User.IDUser, DocAuto, True)
                    DialogResult = DialogResult.Yes
                    FinAttente(False)
                    ' In this branch only, a refresh request is sent for each linked document
                    ' (repair and exchange customer and supplier orders, kit work order), tagged
                    ' with the receipt type and number. These requests go out before the returned
                    ' Erreur is checked.
                    m_MDI.ExectuteRequest(Me, New CRequestObject(Reception.IDRep_CmdClient, CDeleteDoc_Infos.eTypeDocument.RepairCustomerOrder, eRequestType.refresh, CDeleteDoc_Infos.eTypeDocument.Receipt, TBX_NUMBER.Text))
                    m_MDI.ExectuteRequest(Me, New CRequestObject(Reception.IDREP_CmdFour, CDeleteDoc_Infos.eTypeDocument.RepairSupplierOrder, eRequestType.refresh, CDeleteDoc_Infos.eTypeDocument.Receipt, TBX_NUMBER.Text))
                    m_MDI.ExectuteRequest(Me, New CRequestObject(Reception.IDExc_CmdClient, CDeleteDoc_Infos.eTypeDocument.ExchangeCustomerOrder, eRequestType.refresh, CDeleteDoc_Infos.eTypeDocument.Receipt, TBX_NUMBER.Text))
                    m_MDI.ExectuteRequest(Me, New CRequestObject(Reception.IDExc_CmdFour, CDeleteDoc_Infos.eTypeDocument.ExchangeSupplierOrder, eRequestType.refresh, CDeleteDoc_Infos.eTypeDocument.Receipt, TBX_NUMBER.Text))
                    m_MDI.ExectuteRequest(Me, New CRequestObject(Reception.IDKit_WorkOrder, CDeleteDoc_Infos.eTypeDocument.KitWorkOrder, eRequestType.refresh, CDeleteDoc_Infos.eTypeDocument.Receipt, TBX_NUMBER.Text))
                End If
            Catch ex As SoapException
                ' A SOAP failure on a new receipt ends the wait, is shown here and returns False.
                FinAttente(False)
                Dim form As New FRM_Erreur(ressource.GetString("Error_ModifyingReceipt"), ex.Message & Chr(13) & ex.StackTrace, ressource.GetString("Title_Receipt"), FRM_Erreur.MessageErreurIcone.Error)
                form.ShowDialog()
                form.Dispose()
                Return False
            End Try
            ' Only reached when no SoapException was thrown.
            Reussite = TraiteErreurSauvegarde(ResultatDAO)
        Else
            Try
                ' Unlike the new receipt path, this call runs without DebutAttente and sends no
                ' refresh requests.
                ResultatDAO = webReceipt.SaveModified(Reception, Reception.IDNumDoc, User.IDUser, DocAuto)
                DialogResult = DialogResult.Yes
            Catch ex As SoapException
                Dim form As New FRM_Erreur(ressource.GetString("Error_ModifyingReceipt"), ex.Message & Chr(13) & ex.StackTrace, ressource.GetString("Title_Receipt"), FRM_Erreur.MessageErreurIcone.Error)
                form.ShowDialog()
                form.Dispose()
                Reussite = False
                ' Exit Function returns the function's own return value, which was never assigned,
                ' so the caller gets False.
                Exit Function
            End Try
            Reussite = TraiteErreurSauvegarde(ResultatDAO)
        End If
        Return Reussite
    End Function

    ''' <summary>
    ''' An m_id of 0 means the receipt already exists. A negative m_id with one of four known types
    ''' shows a matching message, using the negative id as an error key. Any other value, including
    ''' a negative id with another type, is taken as success and stored as IDReception. For example,
    ''' m_id 57 gives IDReception 57 and True.
    ''' </summary>
    Private Function TraiteErreurSauvegarde(ByRef Retour As RSReceipt.Erreur) As Boolean

        Dim Reussite As Boolean = True

        If Retour.m_id = 0 Then
            Dim info As New FRM_InfoErreur(ressource.GetString("Title_Receipt") _
                                           , ressource.GetString("Error_ExistingReceipt") _
                                           , 0 _
                                           , FRM_InfoErreur.MessageErreurIcone.Warning _
                                           , TalvoVia.Mode.magasins, False)
            info.ShowDialog()
            info.Dispose()
            ' The ID is reset so the next attempt goes through SaveNew again.
            Reception.IDReception = 0
            DialogResult = DialogResult.No
            Reussite = False
        ElseIf Retour.m_id < 0 AndAlso Retour.m_type = TypeErreur.SerialNumExistant Then
            Dim info As New FRM_InfoErreur(ressource.GetString("Title_Receipt") _
                                           , ressource.GetString("Error_NumDocUsed") _
                                           , Retour.m_id _
                                           , FRM_InfoErreur.MessageErreurIcone.Warning _
                                           , TalvoVia.Mode.magasins, True)
            info.ShowDialog()
            info.Dispose()
            ' Je ne veux pas que les messages d'erreurs puissent apparaitre 2 fois en utilisant le manu discrepancy
            DialogResult = DialogResult.No
            Reussite = False
            ' Only this branch also clears ChangementDiscrepancy.
            ChangementDiscrepancy = False
        ElseIf Retour.m_id < 0 AndAlso Retour.m_type = TypeErreur.NumSerieUsed Then
            DebutAttente()
            Dim t As DataTable
            Dim sn As String
            Dim PN As String
            Dim msg As String
            Try
                ' The error key fetches one row whose first column is the serial number and second
                ' is the PN. They replace %1 and %2 in the message template.
                Dim ds As DataSet = webErrorInfo.GetInfoError(TalvoVia.Mode.magasins, Retour.m_id)
                t = ds.Tables(0)
                ' Debug.Assert only checks in debug builds; in a release build an empty table
                ' fails on the Rows(0) access instead.
                Debug.Assert(t.Rows.Count = 1)
                sn = t.Rows(0).Item(0)
                PN = t.Rows(0).Item(1)
                msg = ressource.GetString("Error_SerialNumUsed")
                msg = msg.Replace("%1", PN)
                msg = msg.Replace("%2", sn)
                FinAttente(False)
                MsgBox(msg, "Title_Receipt", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Catch ex As SoapException
                FinAttente(False)
                Dim info As New FRM_Erreur(ressource.GetString("Error_UsingErrorInfo"), ex.Message & Chr(13) & ex.StackTrace, ressource.GetString("Title_ErrorInfo"), FRM_Erreur.MessageErreurIcone.Error)
                info.ShowDialog()
                info.Dispose()
            End Try
            ' Runs after either the message or the SOAP error dialog, since both paths fall
            ' through to here.
            FinAttente(False)

            ' Je ne veux pas que les messages d'erreurs puissent apparaitre 2 fois en utilisant le manu discrepancy
            DialogResult = DialogResult.No
            Reussite = False
        ElseIf Retour.m_id < 0 AndAlso Retour.m_type = TypeErreur.CreationDNAutoFromRF Then
            Dim info As New FRM_InfoErreur(ressource.GetString("Title_Receipt") _
                                           , ressource.GetString("Error_CreationDNAutoFromRF") _
                                           , Retour.m_id _
                                           , FRM_InfoErreur.MessageErreurIcone.Warning _
                                           , TalvoVia.Mode.magasins, True)
            info.ShowDialog()
            info.Dispose()
            ' Je ne veux pas que les messages d'erreurs puissent apparaitre 2 fois en utilisant le manu discrepancy
            DialogResult = DialogResult.No
            Reussite = False
        ElseIf Retour.m_id < 0 AndAlso Retour.m_type = TypeErreur.ReturnToVendorForbidden Then
            Dim t As DataTable
            Dim sn As String
            Dim msg As String
            ' Unlike the branch above, this lookup is not wrapped in a Try, so a SoapException
            ' here leaves the method and its callers. DialogResult is left unchanged.
            t = webErrorInfo.GetInfoError(TalvoVia.Mode.magasins, Retour.m_id).Tables(0)
            Debug.Assert(t.Rows.Count = 1)
            sn = t.Rows(0).Item(0)
            msg = ressource.GetString("Error_ReturnToVendorForbidden")
            ' Only %1 is replaced here, with the serial number from the first column.
            msg = msg.Replace("%1", sn)
            MsgBox(msg, "Title_Receipt", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Reussite = False
        Else
            'Récupération de l'ID du Receipt
            Reception.IDReception = Retour.m_id
        End If

        Return Reussite

    End Function

    Private Sub ReinitBooleensChangement()
        Changement = False
        ChangementDiscrepancy = False
    End Sub

    ''' <summary>
    ''' Copies the index column of every row in both grids by row position. An empty grid gives an
    ''' empty array, since ReDim to -1 makes zero elements. RestaurationIndex writes them back by
    ''' the same positions, so the row counts must not change in between.
    ''' </summary>
    Private Sub SaveIndex()
        Dim i As Integer

        ReDim IndexLigne(FPS_RECEIPT_Sheet1.RowCount - 1)
        For i = 0 To FPS_RECEIPT_Sheet1.RowCount - 1
            IndexLigne(i) = FPS_RECEIPT_Sheet1.Cells(i, SAVE_FPS_COL_RECEIPT_INDEX).Value
        Next

        ReDim IndexColis(FPS_PACKAGES_Sheet1.RowCount - 1)
        For i = 0 To FPS_PACKAGES_Sheet1.RowCount - 1
            IndexColis(i) = FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_RECEIPT_PACKAGE_INDEX).Value
        Next
    End Sub ' Fin de la fonction SaveIndex

    Private Sub SaveEtats()
        ' Clone gives new arrays, so changing elements in the live arrays later leaves the saved
        ' copies as they were.
        If EtatsLignes IsNot Nothing Then EtatsLignesSave = EtatsLignes.Clone
        If EtatsColis IsNot Nothing Then EtatsColisSave = EtatsColis.Clone
    End Sub

    ''' <summary>
    ''' Line states are dropped because AfficheLignes rebuilds them with ReDim Preserve. Package
    ''' states are resized to Reception.Colis and set to Inchange, but only if the array already
    ''' existed.
    ''' </summary>
    Private Sub ReinitEtats()
        Dim i As Integer

        EtatsLignes = Nothing
        If EtatsColis IsNot Nothing Then
            ReDim EtatsColis(Reception.Colis.GetUpperBound(0))
            For i = 0 To EtatsColis.GetUpperBound(0)
                EtatsColis(i) = Etat.Inchange
            Next
        End If
    End Sub

    Private Sub RestaurationEtats()
        ' Each saved array is cloned back rather than shared, so a second failed save can restore
        ' the same copy again.
        If EtatsLignesSave IsNot Nothing Then EtatsLignes = EtatsLignesSave.Clone
        If EtatsColisSave IsNot Nothing Then EtatsColis = EtatsColisSave.Clone
    End Sub

    Private Sub RestaurationIndex()
        Dim i As Integer

        ' Loops over the current row counts, so rows added since SaveIndex would read past the
        ' saved arrays.
        For i = 0 To FPS_RECEIPT_Sheet1.RowCount - 1
            FPS_RECEIPT_Sheet1.Cells(i, SAVE_FPS_COL_RECEIPT_INDEX).Value = IndexLigne(i)
        Next
        For i = 0 To FPS_PACKAGES_Sheet1.RowCount - 1
            FPS_PACKAGES_Sheet1.Cells(i, FPS_COL_RECEIPT_PACKAGE_INDEX).Value = IndexColis(i)
        Next
    End Sub ' Fin de la fonction RestaurationIndex

    ''' <summary>
    ''' Without ModeAjout the lines from indexDepart on are shown as Inchange, and RangNouvelleLigne
    ''' counts them from 1. For example, three shown lines give 4. With ModeAjout they are marked
    ''' Change and Changement is set. SheetView defaults to the main receipt sheet.
    ''' </summary>
    Private Sub AfficheLignes(Optional ByVal ModeAjout As Boolean = False, Optional ByVal indexDepart As Integer = 0, Optional ByRef SheetView As SheetView = Nothing)
        Dim i As Integer
        If Reception.Lignes IsNot Nothing Then
            ' ReDim Preserve grows the state array to match the lines and keeps the states already
            ' stored.
            ReDim Preserve EtatsLignes(Reception.Lignes.GetUpperBound(0))
            If SheetView Is Nothing Then SheetView = FPS_RECEIPT_Sheet1
            If Not ModeAjout Then RangNouvelleLigne = 1
            For i = indexDepart To Reception.Lignes.GetUpperBound(0)
                ' Lines with IDPN 0 get neither a row nor a state.
                If Reception.Lignes(i).IDPN <> 0 Then
                    AjouteColonnesCaracteristiques(i)
                    'Récupération de l'état de la ligne
                    If ModeAjout Then
                        EtatsLignes(i) = Etat.Change
                    Else
                        RangNouvelleLigne += 1
                        EtatsLignes(i) = Etat.Inchange
                    End If
                    'Remplissage de la ligne principale
                    If LignePrincipale(i) Then
                        AfficheLignePrincipale(ModeAjout, i, SheetView)
                    ElseIf LigneInterchange(i) Then
                        AfficheLigneInterchange(ModeAjout, i, SheetView)
                    End If
                End If
            Next
            If ModeAjout Then Changement = True
            AfficheNumeroItem()
        End If
    End Sub ' Fin de la fonction AfficheLignes

    ''' <summary>
    ''' Finds the row for the line by Rang, shifts ranks in add mode, inserts and colours the row,
    ''' and sets its PN border. It then either joins it to the split rows of the same supplier order
    ''' line and PN or creates a group row above it when something was received.
    ''' </summary>
    Private Sub AfficheLignePrincipale(ByVal ModeAjout As Boolean, ByVal indexLigne As Integer, ByRef SheetView As SheetView)
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer

        'Recherche de l'emplacement ou placer la nouvelle ligne
        If SheetView.RowCount > 0 Then
            i = 0

            ' Skips group rows and rows whose line has a lower Rang. The loop stops at the first
            ' row with a Rang equal or higher, or at the end of the sheet.
            While (i <> SheetView.RowCount) AndAlso (LigneGroupe(i, FPS_RECEIPT_Sheet1) OrElse Reception.Lignes(SheetView.Cells(i, SAVE_FPS_COL_RECEIPT_INDEX).Value).Rang < Reception.Lignes(indexLigne).Rang)
                i += 1
            End While
            If i <> SheetView.RowCount AndAlso Reception.Lignes(SheetView.Cells(i, SAVE_FPS_COL_RECEIPT_INDEX).Value).Rang >= Reception.Lignes(indexLigne).Rang Then
                ' Landing on a split row right after its group row would place the line inside
                ' that group, so it moves up to go before the group row.
                If LigneSplit(i, SheetView) AndAlso LigneGroupe(i - 1, SheetView) Then   'Si on est arrivé sur une ligne split
                    i -= 1  'On s'insère avant la ligne groupe
                End If
            End If
        End If

        'Modif des index et RangParent
        If ModeAjout Then
            ' Each displayed line whose Rang or RangParent is at or above the new line's Rang
            ' moves up by one and is marked Change. For example, a new line with Rang 3 among
            ' Rangs 1 to 4 turns the old 3 and 4 into 4 and 5. The main sheet is scanned here
            ' whatever SheetView is.
            For j = 0 To FPS_RECEIPT_Sheet1.RowCount - 1
                ' Rows with index -1 have no line behind them and are skipped.
                If FPS_RECEIPT_Sheet1.Cells(j, SAVE_FPS_COL_RECEIPT_INDEX).Value <> -1 Then
                    If Reception.Lignes(FPS_RECEIPT_Sheet1.Cells(j, SAVE_FPS_COL_RECEIPT_INDEX).Value).RangParent >= Reception.Lignes(indexLigne).Rang Then
                        Reception.Lignes(FPS_RECEIPT_Sheet1.Cells(j, SAVE_FPS_COL_RECEIPT_INDEX).Value).RangParent += 1
                        FPS_RECEIPT_Sheet1.Cells(j, SAVE_FPS_COL_RECEIPT_RANGPARENT).Value += 1
                        EtatsLignes(FPS_RECEIPT_Sheet1.Cells(j, SAVE_FPS_COL_RECEIPT_INDEX).Value) = Etat.Change
                    End If
                    If Reception.Lignes(FPS_RECEIPT_Sheet1.Cells(j, SAVE_FPS_COL_RECEIPT_INDEX).Value).Rang >= Reception.Lignes(indexLigne).Rang Then
                        Reception.Lignes(FPS_RECEIPT_Sheet1.Cells(j, SAVE_FPS_COL_RECEIPT_INDEX).Value).Rang += 1
                        EtatsLignes(FPS_RECEIPT_Sheet1.Cells(j, SAVE_FPS_COL_RECEIPT_INDEX).Value) = Etat.Change
                    End If
                End If
            Next
        End If
        'Ajout de la ligne
        SheetView.Rows.Add(i, 1)
        'Coloration de la ligne
        SheetView.Rows(i).BackColor = K_COLOR_SPREAD_MAINPNROWBACKCOLOR
        SheetView.Cells(i, SAVE_FPS_COL_RECEIPT_SELECTION).HorizontalAlignment = CellHorizontalAlignment.Left
        'sauvegarde du PN (pour les expandGrid)
        SheetView.Cells(i, SAVE_FPS_COL_RECEIPT_PN).Value = Reception.Lignes(indexLigne).PN

        'regroupement par PN
        If i <> 0 Then
            j = i - 1

            'on trouve la premiere sous ligne en partant de la dernière (c.a.d la premiere) sous ligne
            While Not LignePrincipale(j, SheetView) Or LigneSplit(j, SheetView)
                If j <> 0 Then
                    j -= 1
                Else
                    Exit While
                End If
            End While

            ' The same PN as that row gives a thin top border, so rows of one PN look grouped; a
            ' different PN gives a medium border.
            If SheetView.Cells(j, SAVE_FPS_COL_RECEIPT_IDPN).Value = Reception.Lignes(indexLigne).IDPN Then
                SheetView.Rows(i).Border = BordureFineTop
            Else
                SheetView.Rows(i).Border = BordureMoyenneTop
            End If
        End If

        'Affichage des caracs propres à la ligne principale
        AfficheInfosCommunesLigne(indexLigne, i, SheetView)
        ' This joins the row to the one above only when that row is a main line with the same
        ' supplier order line and the same PN.
        If i > 0 AndAlso LignePrincipale(SheetView.Cells(i - 1, SAVE_FPS_COL_RECEIPT_INDEX).Value) AndAlso Reception.Lignes(SheetView.Cells(i - 1, SAVE_FPS_COL_RECEIPT_INDEX).Value).IDLigneCmdFour = Reception.Lignes(indexLigne).IDLigneCmdFour AndAlso Reception.Lignes(SheetView.Cells(i - 1, SAVE_FPS_COL_RECEIPT_INDEX).Value).IDPN = Reception.Lignes(indexLigne).IDPN Then
            If LigneSplit(i - 1, SheetView) Then
                If i = SheetView.RowCount - 1 OrElse Not LigneSplit(i + 1, SheetView) Then     'Il n'existe pas de 3ème ligne
                    k = i - 1
                    ' Walks back over the split rows to the group row k, whose header cell and
                    ' first split selection cell span the whole group. Each is grown by one.
                    While LigneSplit(k, SheetView)
                        k -= 1
                    End While
                    'augmenter de 1 le RowSpan de la SelectionCell
                    SheetView.Cells(k + 1, SAVE_FPS_COL_RECEIPT_SELECTION).RowSpan += 1

                    'augmenter de 1 le RowSpan de la cellule du HeaderColumn
                    SheetView.RowHeader.Cells(k, 0).RowSpan += 1
                End If
                ' The new split row takes the visibility of the row above, so it matches a
                ' collapsed or expanded group.
                SheetView.Rows(i).Visible = SheetView.Rows(i - 1).Visible
                AfficheLigneSplit(i, SheetView)
            End If
        ElseIf Reception.Lignes(indexLigne).QteRecue > 0 Then
            ' The group row is set up at i and the line itself moves to i+1. The group info goes
            ' to the row above it, and the line gets a selection span one row high and nine
            ' columns wide.
            AfficheLigneGroupe(i, SheetView, 2)
            i += 1
            AfficheInfosLigneGroupe(indexLigne, i - 1, SheetView)
            SheetView.AddSpanCell(i, SAVE_FPS_COL_RECEIPT_SELECTION, 1, 9)
            AfficheLigneSplit(i, SheetView)
        End If
    End Sub ' Fin de la fonction AfficheLignePrincipale


End Class ' Fin de la classe FRM_RECEIPT
