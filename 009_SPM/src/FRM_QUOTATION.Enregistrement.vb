Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports TalvoVia

Partial Public Class FRM_QUOTATION
    Inherits System.Windows.Forms.Form

#Region "Validation et enregistrement"
    ''' <summary>
    ''' Vérifie les lignes du devis. Une ligne sans quantité ou sans unité de vente empêche
    ''' l'enregistrement ; une ligne sans prix de vente donne un avertissement. Chaque ligne en cause
    ''' porte une icône et son texte dans l'entête de ligne ; les avertissements restent dans
    ''' avertissements pour AcceptErrors. Appelée aussi à chaque changement (afficheAvertissements),
    ''' elle n'ouvre de message que sur demande (Message, à l'enregistrement) pour les lignes refusées.
    ''' </summary>
    Private Function ValidateQuotation(Optional ByVal Message As Boolean = False) As Boolean
        Dim Valide As Boolean = True
        Dim Refus As New System.Text.StringBuilder
        avertissements = New ArrayList
        If Quotation Is Nothing OrElse Quotation.Lignes Is Nothing Then Return True
        FPS_PN_Sheet1.RowHeader.ColumnCount = Math.Max(FPS_PN_Sheet1.RowHeader.ColumnCount, 2)
        For Ligne As Integer = 0 To FPS_PN_Sheet1.RowCount - 1
            FPS_PN_Sheet1.RowHeader.Cells(Ligne, 1).CellType = Nothing
            FPS_PN_Sheet1.RowHeader.Cells(Ligne, 1).Note = Nothing
            Dim Index As Integer = CInt(FPS_PN_Sheet1.Cells(Ligne, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)
            If Index < 0 OrElse Index > Quotation.Lignes.GetUpperBound(0) Then Continue For
            Dim LigneDevis As CLigneDevisClient = CType(Quotation.Lignes(Index), CLigneDevisClient)
            Dim Obligatoires As New List(Of String)
            If LigneDevis.Qte <= 0 Then Obligatoires.Add(ressource.GetString("Header_Qty"))
            If LigneDevis.IDUOMVente = 0 Then Obligatoires.Add(ressource.GetString("Header_UOM"))
            Dim Texte As String = Nothing
            If Obligatoires.Count > 0 Then
                Valide = False
                Texte = ressource.GetString("Various_FieldCompulsory") & " : " & String.Join(", ", Obligatoires.ToArray)
                Refus.Append(FPS_PN_Sheet1.Cells(Ligne, SAVE_FPS_COL_QUOTATION_PN_PN).Text).Append(" : ").AppendLine(Texte)
            ElseIf LigneDevis.PrixUnitaireVente = 0 Then
                Texte = ressource.GetString("Various_FieldCompulsory") & " : " & ressource.GetString("Header_SalePrice")
                avertissements.Add(New CAvertissement(Ligne, Texte))
            End If
            If Texte IsNot Nothing Then
                Dim Icone As New GeneralCellType
                Dim Image As Object = Module1.images.GetObject("Warning")
                If Image IsNot Nothing Then Icone.BackgroundImage = New FarPoint.Win.Picture(Image)
                FPS_PN_Sheet1.RowHeader.Cells(Ligne, 1).CellType = Icone
                FPS_PN_Sheet1.RowHeader.Cells(Ligne, 1).Note = Texte
                FPS_PN_Sheet1.RowHeader.Columns(1).Visible = True
            End If
        Next
        If Not Valide AndAlso Message Then MessageBox.Show(Refus.ToString, ressource.GetString("Title_Quotation"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Return Valide
    End Function

    ''' <summary>
    ''' Avec des avertissements, l'utilisateur choisit d'enregistrer quand même.
    ''' </summary>
    Private Function AcceptErrors() As Boolean
        If avertissements Is Nothing OrElse avertissements.Count = 0 Then Return True
        Dim Texte As New System.Text.StringBuilder
        For Each Avertissement As CAvertissement In avertissements
            Texte.Append(FPS_PN_Sheet1.Cells(Avertissement.idLigneSpread, SAVE_FPS_COL_QUOTATION_PN_PN).Text).Append(" : ").AppendLine(Avertissement.avertissement)
        Next
        Texte.AppendLine().Append(ressource.GetString("Question_Save"))
        Return MessageBox.Show(Texte.ToString, ressource.GetString("Title_Quotation"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = DialogResult.Yes
    End Function

    ''' <summary>
    ''' Envoie le devis au serveur : création (IDDevis 0) ou modification. Un numéro de document
    ''' déjà pris est signalé et l'enregistrement échoue.
    ''' </summary>
    Private Function EnregistreDevis() As Boolean
        Dim Retour As CQuotation_Return = Nothing
        Dim Creation As Boolean = (Quotation.IDDevis = 0)
        Try
            If Creation Then
                Retour = webQuotation.save(Quotation, Quotation.IDNumDoc, User.IDUser, False)
            Else
                Retour = webQuotation.modify(Quotation, Quotation.IDNumDoc, User.IDUser, False)
            End If
        Catch ex As Exception
            Dim FRM As New FRM_Erreur(ressource.GetString(If(Creation, "Error_SavingQuotation", "Error_ModifyingQuotation")), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Quotation"), FRM_Erreur.MessageErreurIcone.Error)
            FRM.ShowDialog()
            FRM.Dispose()
            Return False
        End Try
        If (Creation AndAlso Retour.idRetour <= 0) OrElse Retour.idRetour = -1 Then
            If Creation Then CType(Quotation, CDevisClient).IDDevis = 0
            Dim FRM_Warning As New FRM_InfoErreur(ressource.GetString("Title_Quotation"), ressource.GetString("Error_NumDocUsed"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, 0, False)
            FRM_Warning.ShowDialog()
            FRM_Warning.Dispose()
            DialogResult = Windows.Forms.DialogResult.No
            Return False
        End If
        If Creation Then CType(Quotation, CDevisClient).IDDevis = Retour.idRetour
        DialogResult = Windows.Forms.DialogResult.Yes
        Return True
    End Function
#End Region

#Region "Etat des boutons et menus"
    Private Sub UpdateTBXStatut()
        Dim IDStatut As Integer = CType(Quotation, CDevisClient).InfosStatut.IDStatut
        If IDStatut = 0 OrElse ComboSpreadStatus Is Nothing Then
            TBX_STATUS.Text = ""
        Else
            TBX_STATUS.Text = ressource.GetString(ComboSpreadStatus.SearchValue(IDStatut))
        End If
    End Sub

    ''' <summary>
    ''' Un devis enregistré, sans changement en cours et au moins validé, peut devenir une
    ''' réquisition (si le bouton est permis).
    ''' </summary>
    Private Sub UpdateBtnChangeToReq()
        BTN_CHANGETOREQ.Enabled = BTN_CHANGETOREQ.Visible AndAlso Not Changement AndAlso CType(Quotation, CDevisClient).IDDevis <> 0 _
            AndAlso CType(Quotation, CDevisClient).InfosStatut.IDStatut >= Global.TalvoVia.Statut.Quotation.Validée
    End Sub

    ''' <summary>
    ''' Le devis ne s'envoie qu'enregistré, sans changement en cours.
    ''' </summary>
    Private Sub UpdateBtnSendQTN()
        BTN_Send.Enabled = Not Changement AndAlso CType(Quotation, CDevisClient).IDDevis <> 0
    End Sub

    ''' <summary>
    ''' Menu contextuel selon la sélection ; AucuneLigne quand le clic ne touche aucune ligne.
    ''' </summary>
    Private Sub UpdateMenuAfterSelectionChange(ByVal AucuneLigne As Boolean)
        UpdateContextMenuFromSelection(FPS_PN.ActiveSheetIndex, If(AucuneLigne, 0, -1))
    End Sub
#End Region

    ''' <summary>
    ''' Réaffiche dans la ligne du spread les informations de sa ligne de devis.
    ''' </summary>
    Private Sub InitLigneQuot(ByVal Ligne As Integer, ByVal SheetView As SheetView)
        Dim Index As Integer = CInt(SheetView.Cells(Ligne, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)
        If Index < 0 Then Exit Sub
        Dim Chargement As Boolean = ChargementEnCours
        ChargementEnCours = True
        AfficheInfosCommunesLigne(Index, Ligne, SheetView)
        ChargementEnCours = Chargement
    End Sub

End Class
