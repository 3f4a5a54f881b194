' Handles the requisition form's follow-up actions: the closing of pick-list dialogs
' (forwarding-agent site, part numbers with their interchanges), the cost dialog, report printing,
' forwarding-agent combo changes and lazy loading of the linked-document tabs. Each pick-list
' handler reads the chosen rows through GetSelectedID, calls a web service, appends the resulting
' lines to Requisition.Lignes and redraws the grid through AfficheLignes from the first appended
' index. ChargementEnCours is raised around any redraw so that the combo handlers ignore events
' fired by the display itself. SetChangement and the Changement* flags record unsaved edits, and
' AnnuleChangements clears them.
Imports System.Data.SqlClient
Imports SPM.Util
Imports System.Math
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports SPM.DT
Imports SPM.Messages

Partial Public Class FRM_REQUISITION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument
    Implements I_Document_InfosAble

    ''' <summary>
    ''' When the dialog returns a selection, loads the coordinates of its first selected item and
    ''' copies them field by field into a new CCoordonnees object held by the requisition's
    ''' forwarding agent. If the lookup fails, an error dialog is shown and the current coordinates
    ''' are left as they were. FinAttente runs in both cases.
    ''' </summary>
    Private Sub FRM_LISTE_FORWARDINGAGENT_SITE_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim monFrmliste As FRM_Liste = sender

        ' A Nothing result leaves the forwarding agent untouched and shows no wait cursor.
        Dim retour As ArrayList = monFrmliste.GetSelectedID
        If retour IsNot Nothing Then
            DebutAttente()
            Try
                ' Only the first selected item is used, and it is passed as it is. The PN handlers
                ' below instead read column 0 of each selected item.
                Dim NewCoord As TalvoVia.Third.CCoordonnees = webCoord.getInfo(retour(0))
                Requisition.Transitaire.Coord = New TalvoVia.Third.CCoordonnees
                Requisition.Transitaire.Coord.Adresse1 = NewCoord.Adresse1
                Requisition.Transitaire.Coord.Adresse2 = NewCoord.Adresse2
                Requisition.Transitaire.Coord.Adresse3 = NewCoord.Adresse3
                Requisition.Transitaire.Coord.Defaut = NewCoord.Defaut
                Requisition.Transitaire.Coord.Etat = NewCoord.Etat
                Requisition.Transitaire.Coord.Fax = NewCoord.Fax
                Requisition.Transitaire.Coord.IDCoord = NewCoord.IDCoord
                Requisition.Transitaire.Coord.IDDevise = NewCoord.IDDevise
                Requisition.Transitaire.Coord.IDPays = NewCoord.IDPays
                Requisition.Transitaire.Coord.IDTiers = NewCoord.IDTiers
                Requisition.Transitaire.Coord.IDTVA = NewCoord.IDTVA
                Requisition.Transitaire.Coord.Mail = NewCoord.Mail
                Requisition.Transitaire.Coord.NomSite = NewCoord.NomSite
                Requisition.Transitaire.Coord.Tel = NewCoord.Tel
                Requisition.Transitaire.Coord.Type = NewCoord.Type
                Requisition.Transitaire.Coord.Ville = NewCoord.Ville
                Requisition.Transitaire.Coord.ZC = NewCoord.ZC
                ' An empty site name is replaced with the localized main-site label, so the site
                ' text box is never left blank.
                If NewCoord.NomSite = "" Then
                    Requisition.Transitaire.Coord.NomSite = ressource.GetString("Various_MainSite")
                End If
                AfficheInfosCoordTransitaire()
                ' Changement dans l'adresse du transitaire
                ChangementTransitaire = True
                ' Both flags are set only after a successful copy, so a failed lookup does not
                ' mark the requisition as changed.
                SetChangement(True)
            Catch ex As Exception
                Dim frm As New FRM_Erreur(ressource.GetString("Error_GettingAddressInfo"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.Error)
                frm.ShowDialog()
                frm.Dispose()
            End Try
            FinAttente(False)
        End If
    End Sub
    ''' <summary>
    ''' Déclenché lors de la frappe de touche des textbox pour interdire le double cote dans la saisie
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TBX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RTB_COMMENT.KeyPress, TBX_CUSTOMER_REF.KeyPress
        ' Marking the key as handled stops the character from reaching the text box.
        If (e.KeyChar = """") Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Adds the selected part numbers and their interchanges, with stock quantities and
    ''' certifications for the selected site, to the requisition. Each row of the returned table
    ''' becomes one line: rows whose IDREF1 is 0 are parent lines and start selected, and the others
    ''' are interchange children and start unselected. The new lines are appended after the existing
    ''' ones and only they are displayed. No item renumbering is done here.
    ''' </summary>
    Private Sub Fermeture_LISTE_PN_Select(ByVal sender As Object)

        Dim monFrmliste As FRM_Liste = sender

        Dim retour As ArrayList = monFrmliste.GetSelectedID
        If retour IsNot Nothing Then
            DebutAttente()

            'pour chaque PN du inter
            'ajout de la ligne de requisition
            'je duplique la ligne, je met a jour l'article et si repetition je cumule les quantites
            'recupération de l'ID du PN sélectionné
            Dim cert As TalvoVia.CPN.CDatasetWithCertif
            ' Each selected item is a row whose column 0 holds the PN id.
            Dim idsPN(retour.Count - 1) As Integer
            For i As Integer = 0 To retour.Count - 1
                idsPN(i) = retour(i)(0)
            Next
            Dim ds As DataSet
            Dim tbl As DataTable
            Dim OldIndex As Integer
            Try
                ' The site combo's current value limits the stock lookup to that site. The
                ' returned object carries both the data set and the certification lookup used
                ' further down.
                cert = webPN.getInfosQteStockWithCertif(idsPN, CBX_SITE.SelectedValue)
                ds = cert.dts
                tbl = ds.Tables(0)
            Catch ex As Exception
                Dim frm As New FRM_Erreur(ressource.GetString("Error_GettingPNInfo"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.Error)
                frm.ShowDialog()
                frm.Dispose()
                FinAttente(False)
                Exit Sub
            End Try
            'redimensionnement du tableau de ligne
            Dim Lignes(ds.Tables(0).Rows.Count - 1) As TalvoVia.CLigneRequisition
            For i As Integer = 0 To tbl.Rows.Count - 1
                Dim Ligne As New TalvoVia.CLigneRequisition
                'initialisation de la ligne en cours
                Ligne.IDPN = tbl.Rows(i)("IDREF2")
                Ligne.PN = tbl.Rows(i)("PN2")
                Ligne.Description = tbl.Rows(i)("DESC2")
                Ligne.TypeInterchange = tbl.Rows(i)("TYPEINTERCHANGE")
                ' IDREF1 holds the parent reference. Zero marks a top-level line, and this drives
                ' the selection default below.
                Ligne.RangParent = CInt(tbl.Rows(i)("IDREF1"))
                Ligne.Kit = CBool(tbl.Rows(i)("KIT2"))
                Ligne.IDTiersOrigine = tbl.Rows(i)("IDDEPOT")

                Ligne.IDCond = tbl.Rows(i)("IDCOND")

                Ligne.IDUOMAchat = tbl.Rows(i)("IDUOM")
                Ligne.IDUOMVente = tbl.Rows(i)("IDUOMBASE")
                Ligne.IDDeviseAchat = tbl.Rows(i)("IDDEVISE")
                ' The sale currency starts equal to the purchase currency.
                Ligne.IDDeviseVente = Ligne.IDDeviseAchat
                Ligne.Origine = tbl.Rows(i)("DEPOT")
                Ligne.Condition = tbl.Rows(i)("COND")
                Ligne.PrixUnitaireAchat = tbl.Rows(i)("PRIX")
                ' The quantity is the available stock expressed in the base unit of measure.
                Ligne.Qte = tbl.Rows(i)("QTEDISPOUOMBASE")

                If Ligne.RangParent = 0 Then
                    Ligne.Selection = True
                Else
                    Ligne.Selection = False
                End If
                ' The line is stored before the certification check, so rows without a
                ' certification are still added.
                Lignes(i) = Ligne

                ' **** Certification ****
                Dim IdLigne As Integer = tbl.Rows(i)("idlgnecertif")
                ' Comparing an Integer with Nothing tests against 0, so an id of 0 means the row
                ' has no certification.
                If IdLigne = Nothing Then
                    ' --- Pas de certification ---
                    Continue For
                Else
                    ' --- Ajout de la certification ---
                    Dim CertificationGroup As New TalvoVia.CCertGroupe
                    ' The certification is looked up in the service's certifs collection using the
                    ' same line id as its key.
                    CertificationGroup.addCertif(IdLigne, cert.certifs(IdLigne))
                    Ligne.Certif = CertificationGroup
                End If

            Next

            'sauvegarde des pn à retirer
            If Requisition.Lignes IsNot Nothing Then OldIndex = Requisition.Lignes.GetUpperBound(0) + 1
            ReDim Preserve Requisition.Lignes(OldIndex + Lignes.Length - 1)
            Lignes.CopyTo(Requisition.Lignes, OldIndex)
            'remetttre a jour les items
            Lignes = Nothing

            ' The flag stays raised while the grid is filled so that change handlers do not treat
            ' the redraw as a user edit.
            ChargementEnCours = True
            'Affichage des lignes
            AfficheLignes(True, OldIndex, Nothing)
            ChargementEnCours = False
            FinAttente(False)
        End If
    End Sub

#Region "Data Id functions"
    ''' <summary>
    ''' Returns the grid row of the group line that owns the first selection, or -1 when there is no
    ''' active row or no selection. An interchange or split row walks up to the nearest principal
    ''' row that is not a split. If no such row is found, the walk stops at row 0 and returns 0.
    ''' </summary>
    Private Function GetFirstSelectedGroupeLine_SpreadIndex() As Integer
        ' Return the first selected family line 
        '    or return -1
        If FPS_REQUISITION.Sheets(0).ActiveRow Is Nothing Then
            Return -1
        End If
        If FPS_REQUISITION.Sheets(0).GetSelections.GetLength(0) <= 0 Then
            Return -1
        End If
        ' Only the first selection block is considered, starting from its top row.
        Dim LineStartIndex As Integer = FPS_REQUISITION.Sheets(0).GetSelections(0).Row
        Dim DataStartIndex As Integer = GetDataIndex(LineStartIndex)

        If LigneInterchange(LineStartIndex, FPS_REQUISITION.Sheets(0)) _
                OrElse LigneSplit(LineStartIndex, FPS_REQUISITION.Sheets(0)) Then
            Do While LineStartIndex > 0
                LineStartIndex -= 1
                If LignePrincipale(LineStartIndex, FPS_REQUISITION.Sheets(0)) _
                        AndAlso Not LigneSplit(LineStartIndex, FPS_REQUISITION.Sheets(0)) Then
                    Exit Do
                End If
            Loop
        End If

        Return LineStartIndex
    End Function
    ''' <summary>
    ''' Works out where newly added lines begin in the grid and which item number they start from.
    ''' With no selection they go after the last row and take the last row's item number plus one.
    ''' Example: 5 rows, last item 5, gives index 5 and number 6. With a selection they start at the
    ''' selected group's parent row and reuse its item number.
    ''' </summary>
    Private Function CalculValeurpourNrItem() As ValeurpourNrItem
        Dim retour As New ValeurpourNrItem
        Dim IndexLigneParente As Integer
        IndexLigneParente = GetFirstSelectedGroupeLine_SpreadIndex()
        If IndexLigneParente < 0 Then
            retour.m_IndexPremierNouvelleLigne = FPS_REQUISITION.Sheets(0).RowCount
            retour.m_NrItemDernireLigne = GetNrItem(retour.m_IndexPremierNouvelleLigne - 1) + 1
        Else
            retour.m_IndexPremierNouvelleLigne = IndexLigneParente
            retour.m_NrItemDernireLigne = GetNrItem(IndexLigneParente)
        End If
        Return retour
    End Function

    ''' <summary>
    ''' Reads the hidden PN-index cell that maps a grid row to its position in Requisition.Lignes.
    ''' The value comes back untyped, as an Object.
    ''' </summary>
    Private Function GetDataIndex(ByVal SpreadIndex As Integer) As Object
        Return FPS_REQUISITION.Sheets(0).Cells(SpreadIndex, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value
    End Function
#End Region

    ''' <summary>
    ''' Adds the selected part numbers, with the interchange lines the service returns for the site
    ''' and client, to the requisition. A part number whose parent line is already present is
    ''' skipped together with its children. The kept lines are ranked and stamped, appended,
    ''' refreshed with stock data, displayed and then renumbered from the computed start.
    ''' </summary>
    Private Sub FRM_LISTE_PN_Select(ByVal sender As Object)

        Dim monFrmliste As FRM_Liste = sender
        Dim retour As ArrayList = monFrmliste.GetSelectedID
        If retour IsNot Nothing Then
            DebutAttente()

            'liste des PN déjà présents dans la requisition
            Dim PNExistants As New ArrayList
            If Requisition.Lignes IsNot Nothing Then
                For p As Integer = 0 To Requisition.Lignes.GetUpperBound(0)
                    ' Only parent lines with a positive PN id are collected, each id once. These
                    ' are the ids used to skip duplicates below.
                    If Requisition.Lignes(p).RangParent = 0 And Not PNExistants.Contains(Requisition.Lignes(p).IDPN) And Requisition.Lignes(p).IDPN > 0 Then
                        PNExistants.Add(Requisition.Lignes(p).IDPN)
                    End If
                Next
            End If

            'pour chaque PN du inter
            'ajout de la ligne de requisition
            'je duplique la ligne, je met a jour l'article et si repetition je cumule les quantites

            'recupération de l'ID du PN sélectionné
            Dim idsPN(retour.Count - 1) As Integer
            For i As Integer = 0 To retour.Count - 1
                idsPN(i) = retour(i)(0)
            Next

            Dim lignes() As TalvoVia.CLigneRequisition
            Try
                lignes = webRequisition.getInterchangePN(idsPN, CBX_SITE.SelectedValue, Requisition.IDClient)
            Catch ex As Exception
                Dim frm As New FRM_Erreur(ressource.GetString("Error_GettingPNInfo"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.Error)
                frm.ShowDialog()
                frm.Dispose()
                FinAttente(False)
                Exit Sub
            End Try


            'définition de attributes dont je ne veux pas copier la duplication 
            Dim rangparent As Integer

            'on duplique les ligne qui disparaissent
            For i As Integer = 0 To lignes.GetUpperBound(0)
                ' Gives each returned line the next free rank and points each child at the rank of
                ' the last parent seen. This relies on children following their parent in the
                ' returned array. Example: with RangNouvelleLigne at 10, the sequence [P, C, C,
                ' P2] gets ranks 10, 11, 12 and 13, the children get RangParent 10, and P2 becomes
                ' the parent 13. A child that comes before any parent gets RangParent 0.
                lignes(i).Rang = RangNouvelleLigne
                If lignes(i).RangParent <> 0 Then
                    lignes(i).RangParent = rangparent
                Else
                    rangparent = RangNouvelleLigne
                End If
                RangNouvelleLigne += 1
            Next

            ' Built from every returned line, before the duplicate filtering below. This array is
            ' what is passed to the stock query.
            ReDim idsPN(lignes.GetUpperBound(0))
            For i As Integer = 0 To lignes.GetUpperBound(0)
                idsPN(i) = lignes(i).IDPN
            Next

            Dim lignesParents As New ArrayList

            For i As Integer = 0 To lignes.Length - 1
                ' A group is kept only if its parent PN is new. Its children are taken while they
                ' follow the parent with a matching RangParent. Children of a skipped parent are
                ' passed over, because their RangParent is not 0.
                If (Not (PNExistants.Contains(lignes(i).IDPN))) And (lignes(i).RangParent = 0) Then
                    Dim RangparentCours As Integer = lignes(i).Rang
                    lignesParents.Add(lignes(i))
                    Dim j As Integer = i + 1
                    While (j < lignes.Length) AndAlso (lignes(j).RangParent = RangparentCours)
                        lignesParents.Add(lignes(j))
                        j += 1
                    End While
                End If
            Next
            ' When every group was filtered out, this gives a zero-length array rather than
            ' Nothing, so the append below still runs but adds no lines.
            ReDim lignes(lignesParents.Count - 1)
            lignesParents.CopyTo(lignes, 0)
            Dim NrPremiereLigneAdd As Integer
            If Me.Requisition.Lignes Is Nothing Then
                NrPremiereLigneAdd = 0
            Else
                ' The new lines start right after the current last line, or at 0 for an empty
                ' requisition.
                NrPremiereLigneAdd = Requisition.Lignes.GetUpperBound(0) + 1
            End If
            For i As Integer = 0 To lignes.GetUpperBound(0)
                ' Each new line takes the current time as its exchange-rate date.
                lignes(i).m_ExchangeRateDate = Date.Now
            Next
            For i As Integer = 0 To lignes.GetUpperBound(0)
                ' Drop shipment defaults to the requisition's automatic drop-shipment flag.
                lignes(i).DropShipment = Requisition.m_flgAUTODS
            Next
            If lignes IsNot Nothing Then
                ReDim Preserve Requisition.Lignes(NrPremiereLigneAdd + lignes.GetUpperBound(0))
                lignes.CopyTo(Requisition.Lignes, NrPremiereLigneAdd)
                lignes = Nothing
            End If

            Try
                ' The service returns the whole line array, which replaces Requisition.Lignes. If
                ' the call fails, the appended lines are kept without stock data and display
                ' continues.
                Requisition.Lignes = webRequisition.getInfosQteStock(Requisition, idsPN, NrPremiereLigneAdd, CBX_SITE.SelectedValue)
            Catch ex As Exception
                Dim frm As New FRM_Erreur(ressource.GetString("Error_GettingPNInfo"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.Error)
                frm.ShowDialog()
                frm.Dispose()
            End Try

            ' Computed from the grid before the new lines are drawn, so it reflects the current
            ' selection and row count.
            Dim NrItemInitial As ValeurpourNrItem = CalculValeurpourNrItem()

            ChargementEnCours = True
            AfficheLignes(True, NrPremiereLigneAdd, Nothing)
            ' Renumbers item numbers from the computed start so that the inserted lines fit the
            ' existing numbering.
            RenumeroItemSince(NrItemInitial, True)


            ChargementEnCours = False
            FinAttente(False)

        End If

    End Sub

    ''' <summary>
    ''' Applies the cost dialog's result only when it closes with Yes. The total goes into the costs
    ''' cell of the row the dialog was opened for, on the sheet it was opened for. The cost detail
    ''' is stored on the requisition line whose index is read from that row's PN-index cell.
    ''' </summary>
    Private Sub FRM_Cost_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        'mise à jour des frais
        Dim monFrmCost As FRM_Cost = sender
        If monFrmCost.DialogResult = Windows.Forms.DialogResult.Yes Then
            'mise à jour de la requisition
            FPS_REQUISITION.Sheets(monFrmCost.GetSetIndexSheetView).Cells(monFrmCost.GetSetIndexLigne, SAVE_FPS_COL_REQUISITION_PN_COSTS).Value = monFrmCost.GetTotalFrais
            Requisition.Lignes(FPS_REQUISITION.Sheets(monFrmCost.GetSetIndexSheetView).Cells(monFrmCost.GetSetIndexLigne, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value).Frais = monFrmCost.GetSetFrais

            ' Marking the line's state as changed lets saving treat this line as modified.
            EtatsLignes(FPS_REQUISITION.Sheets(monFrmCost.GetSetIndexSheetView).Cells(monFrmCost.GetSetIndexLigne, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value) = Etat.Change

            ' Changement dans les coûts
            SetChangement(True)
        End If
    End Sub
    Private Sub FRM_Certif_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
    End Sub
    ''' <summary>
    ''' Prints the saved requisition through a chosen Crystal report. A line must be selected first.
    ''' Unsaved changes must be saved before printing: answering No or a failed save cancels the
    ''' print.
    ''' </summary>
    Private Sub PCT_PRINT_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        If LigneSelect() Then
            If Changement Then
                If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_Requisition"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                Else
                    If Not EnregistreRequisition(True) Then
                        Exit Sub
                    End If
                End If
            End If
        Else
            Dim msg As New FRM_InfoErreur(ressource.GetString("Title_Requisition"), ressource.GetString("Error_SelectItem"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, Nothing, False)
            msg.ShowDialog()
            msg.Dispose()
            Exit Sub
        End If

        ' A client-order id of 0 (Nothing for a numeric type) means the requisition is not in the
        ' database yet, so nothing is printed.
        If Not Requisition.IDCmdClient = Nothing Then

            'verif si changement avant impression style send
            RecupParametresImpression()

            Try
                Dim fenetreImpression As New Frm_SelectOnlyReport("REQI")
                ' Continues only when the dialog returns OK with a non-empty report path.
                If fenetreImpression.ShowDialog() = Windows.Forms.DialogResult.OK AndAlso fenetreImpression.FileName <> "" Then

                    DebutAttente()

                    Dim LR As New CrystalDecisions.CrystalReports.Engine.ReportDocument
                    LR.Load(fenetreImpression.FileName)
                    ' Print data is requested for this single requisition and the current PN
                    ' lines.
                    Dim Print As DataSet = webRequisition.getPrintInfos(New Integer() {Requisition.IDCmdClient}, -1, LignesPN)
                    LR.SetDataSource(Print)

                    'Correction printer destination
                    Dim selectedPrinter As String = fenetreImpression.GetPrinter

                    ' With no printer chosen, the report opens in a preview window that keeps the
                    ' report document as its source, so it is not closed here.
                    If selectedPrinter Is Nothing Then
                        Dim frm As New FRM_Report(ressource.GetString("Title_Requisition"))
                        frm.MdiParent = Me.MdiParent
                        frm.FenetreParent = Me
                        frm.CRV_Viewer.ReportSource = LR
                        frm.ExportFileName = Requisition.Numero 'mise à jour du nom de fichier e FRM_report
                        frm.Show()
                    Else 'Printed already done
                        LR.PrintOptions.PrinterName = selectedPrinter
                        ' Prints one uncollated copy, where 0 for both the start and end page
                        ' means all pages. The document is then closed and disposed because
                        ' nothing else holds it.
                        LR.PrintToPrinter(1, False, 0, 0)
                        LR.Close()
                        LR.Dispose()
                    End If

                End If
                fenetreImpression.Dispose()
            Catch ex As Exception
                Dim frm As New FRM_Erreur(ressource.GetString("Error_GettingReport"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.Error)
                frm.ShowDialog()
                frm.Dispose()
            End Try

            FinAttente(False)
        End If

    End Sub
    ''' <summary>
    ''' Ignored while the form is loading, and does nothing without a client. Entry 0 clears the
    ''' forwarding agent (id -1, account 0, no accounts, no coordinates) and empties its fields. Any
    ''' other entry loads that agent for the client and displays it with the loading flag raised, so
    ''' the account combo's own handler stays quiet. After any of these paths, including an error or
    ''' a missing client, the requisition is marked as changed.
    ''' </summary>
    Private Sub CBX_FORWARDING_AGENT_NAME_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBX_FORWARDING_AGENT_NAME.SelectedIndexChanged
        If Not ChargementEnCours Then
            Try
                If Not Requisition.IDClient = Nothing Then

                    If CBX_FORWARDING_AGENT_NAME.SelectedIndex <> 0 Then
                        Dim tempTransitaire As TalvoVia.Third.CForwardAgent.SForwardingAgent = webForwardAgent.getInfosCmd(Requisition.IDClient, CInt(CBX_FORWARDING_AGENT_NAME.SelectedValue))
                        ChargementEnCours = True
                        AfficheInfosTransitaire(tempTransitaire)
                        ChargementEnCours = False
                    Else
                        Requisition.Transitaire.IDTransitaire = -1
                        Requisition.Transitaire.IDCompte = 0
                        Requisition.Transitaire.Comptes = Nothing
                        Requisition.Transitaire.Coord = Nothing
                        TBX_FORWARDING_AGENT_SITE.Text = ""
                        TBX_FORWARDING_AGENT_ADDRESS_1.Text = ""
                        TBX_FORWARDING_AGENT_ADDRESS_2.Text = ""
                        TBX_FORWARDING_AGENT_ADDRESS_3.Text = ""
                        TBX_FORWARDING_AGENT_ZC.Text = ""
                        TBX_FORWARDING_AGENT_CITY.Text = ""
                        TBX_FORWARDING_AGENT_STATE.Text = ""
                        TBX_FORWARDING_AGENT_PHONE.Text = ""
                        TBX_FORWARDING_AGENT_FAX.Text = ""
                        TBX_FORWARDING_AGENT_MAIL.Text = ""
                        CBX_FORWARDING_AGENT_COUNTRY.SelectedIndex = 0
                        CBX_FORWARDING_AGENT_ACCOUNT.Items.Clear()
                    End If
                End If
            Catch ex As Exception
                Dim frm As New FRM_Erreur(ressource.GetString("Error_GettingForwardAgentInfo"), ex.Message + ControlChars.Cr + ex.StackTrace, ressource.GetString("Title_ForwardAgent"), FRM_Erreur.MessageErreurIcone.Error)
                frm.ShowDialog()
                frm.Dispose()
            End Try

            SetChangement(True)
            ChangementTransitaire = True
        End If
    End Sub
    ''' <summary>
    ''' An account choice made by the user, rather than by loading, marks the forwarding agent as
    ''' changed so that it is saved.
    ''' </summary>
    Private Sub CBX_FORWARDING_AGENT_ACCOUNT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBX_FORWARDING_AGENT_ACCOUNT.SelectedIndexChanged
        If Not ChargementEnCours Then
            ' Changement dans le compte transitaire
            ChangementTransitaire = True
            SetChangement(True)
        End If
    End Sub

    ''' <summary>
    ''' Affiche l'onglet du contrôle à onglets contenant les documents liés
    ''' (sélectionné par l'utilisateur).
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AfficheOngletActifDocumentsLies()
        ' Each tab's content is loaded the first time that tab is shown. Once its flag is set,
        ' coming back to the tab does not reload it.
        Select Case TAB_REQUISITION_FOLLOWUP.SelectedTab.Name
            Case "TAB_DELIVERY"
                If Not TABDELIVDejaActive Then
                    AfficheExpeditions()
                    TABDELIVDejaActive = True
                End If
            Case "TAB_PO_GEN"
                If Not TABPOGENDejaActive Then
                    AffichePO()
                    TABPOGENDejaActive = True
                End If
            Case "TAB_INVOICE"
                If Not TABInvoiceDejaActive Then
                    AfficheInvoice()
                    TABInvoiceDejaActive = True
                End If
        End Select
    End Sub

    Private Sub TAB_REQUISITION_FOLLOWUP_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TAB_REQUISITION_FOLLOWUP.SelectedIndexChanged
        AfficheOngletActifDocumentsLies()
    End Sub

    ''' <summary>
    ''' Efface les changements en attente de sauvegarde apportés.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AnnuleChangements()
        ' Clears the general change flag and every section flag. The per-line states in
        ' EtatsLignes are not touched.
        SetChangement(False)
        ChangementCoordLiv = False
        ChangementCoordFact = False
        ChangementContact = False
        ChangementTransitaire = False
        ChangementRequisition = False
        ChangementCommentaires = False
    End Sub

    ''' <summary>
    ''' Renvoie si l'élément est dans la base ou pas.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function IsExisteBase() As Boolean
        ' A numeric id compared with Nothing tests against 0, so an id of 0 means the requisition
        ' has not been saved.
        If Requisition.IDCmdClient = Nothing Then
            Return False
        Else
            Return True
        End If
    End Function

End Class
