' Keeps the requisition window's contact and comment grids in step with the in-memory Requisition
' object and with parallel state arrays (EtatsLignes, EtatsContacts, EtatsCommentaires) that mark
' each element Inchange or Change. Contact and comment edits update the grid cells, the
' Requisition arrays and these states together, then raise the Changement flags through
' SetChangement. A deletion either drops a newly added element outright or keeps a saved one with
' a marker value. RetireElementsInchanges strips the elements still Inchange from Requisition.
' SaveIndex/SaveEtats and RestaurationIndex/RestaurationEtats snapshot and put back the grids'
' index columns and the state arrays, and context-menu handlers open a line's origin and copy part
' numbers.
Imports System
Imports System.Math
Imports Microsoft.VisualBasic
Imports System.Collections
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Windows.Forms

Imports Microsoft.Reporting.WinForms

Imports VB = Microsoft.VisualBasic

Imports FarPoint.Win.Spread

Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Microsoft.Reporting

Imports SPMStatus_Library

Imports SPM_Core
Imports TalvoVia

Imports VelveVik.Core
Imports VelveVik.ExcelClass

Imports SPM.MDI
Imports SPM_DBUpdater.Tools

Partial Public Class FRM_REQUISITION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument
  Implements I_Document_InfosAble

#Region "attributs"

#Region "attributs Etats"




#End Region

#Region "Attributs index"

#End Region

#End Region

#Region "propriétés"

#Region "attributs Etats"

#End Region

  Public Property Mode() As Integer
    Get
      ' The getter and setter share ModeOuverture, so Mode reads back whatever was last assigned.
      Return ModeOuverture
    End Get

        Set(ByVal value As Integer)

            ModeOuverture = value


            ' The event is raised after the field is stored, so handlers that read Mode already
            ' see the new value.
            RaiseEvent ModeOuvertureChanged()

        End Set
    End Property

  Public WriteOnly Property IDRequisition() As Integer
    Set(ByVal value As Integer)
      ' Writes straight into the Requisition created in the constructor; there is no getter, so
      ' the id is read back through Requisition.IDCmdClient.
      Requisition.IDCmdClient = value
    End Set
  End Property

    Public WriteOnly Property SetInterSite() As Boolean
        Set(ByVal value As Boolean)
            ' Only stored here; m_InterSite is read elsewhere in the class.
            m_InterSite = value
        End Set
    End Property


    '*********************************************************************************
    'BUT: Affectation de la fenêtre parent 
    '*********************************************************************************
  Public WriteOnly Property FenetreParent() As System.Windows.Forms.Form
    Set(ByVal Value As System.Windows.Forms.Form)
      ' Only the reference is kept; nothing is done to the parent window when it is set.
      FenParent = Value
    End Set
  End Property

#End Region

#Region "Propriétés issues du type de business object commande client"


#End Region

#Region "Evénements"

#Region "Evènements déclarés"

#End Region

#End Region

 
#Region "Méthodes"

#Region "Procédures"

#Region "Affichage"

#Region "Contact"
  ''' <summary>
  ''' Refreshes one contact row of the contact grid from Requisition.Contact(IndexContact) and marks
  ''' that contact as changed; every value written comes from the Requisition array, not from the
  ''' Contact argument.
  ''' </summary>
  Private Sub ModifierContact(ByVal IndexContact As Integer, ByVal Contact As TalvoVia.Third.CContact)

    Dim Ligne As Integer
    Dim LigneActive As Integer

    ' The state is set before the grid is touched, so RetireElementsInchanges keeps this contact
    ' at save time.
    EtatsContacts(IndexContact) = Module1.Etat.Change

    '---Recherche de la ligne active dans l'onglet contact
    For Ligne = 0 To FPS_CONTACT_Sheet1.RowCount - 1
      ' The grid order can differ from the array order, so the row is found through its hidden
      ' index column; the loop does not stop early, so if two rows carry the index the last one is
      ' used, and LigneActive starts at 0 when no row matches.
      If FPS_CONTACT_Sheet1.Cells(Ligne, Constantes.FPS_COL_REQUISITION_CONTACT_INDEX).Value = IndexContact Then
        LigneActive = Ligne
      End If
    Next Ligne
    '-----

    FPS_CONTACT_Sheet1.Cells(LigneActive, Constantes.FPS_COL_REQUISITION_CONTACT_LASTNAME).Value = Requisition.Contact(IndexContact).Nom
    FPS_CONTACT_Sheet1.Cells(LigneActive, Constantes.FPS_COL_REQUISITION_CONTACT_FIRSTNAME).Value = Requisition.Contact(IndexContact).Prenom
    FPS_CONTACT_Sheet1.Cells(LigneActive, Constantes.FPS_COL_REQUISITION_CONTACT_PHONE).Value = Requisition.Contact(IndexContact).Tel
    FPS_CONTACT_Sheet1.Cells(LigneActive, Constantes.FPS_COL_REQUISITION_CONTACT_MOBILE).Value = Requisition.Contact(IndexContact).Portable
    FPS_CONTACT_Sheet1.Cells(LigneActive, Constantes.FPS_COL_REQUISITION_CONTACT_FAX).Value = Requisition.Contact(IndexContact).Fax
    FPS_CONTACT_Sheet1.Cells(LigneActive, Constantes.FPS_COL_REQUISITION_CONTACT_MAIL).Value = Requisition.Contact(IndexContact).Mail
    FPS_CONTACT_Sheet1.Cells(LigneActive, Constantes.FPS_COL_REQUISITION_CONTACT_SITE).Value = Requisition.Contact(IndexContact).NomSite
    FPS_CONTACT_Sheet1.Cells(LigneActive, Constantes.FPS_COL_REQUISITION_CONTACT_FUNCTION).Value = Requisition.Contact(IndexContact).Fonction
    FPS_CONTACT_Sheet1.Cells(LigneActive, Constantes.FPS_COL_REQUISITION_CONTACT_DEPARTMENT).Value = Requisition.Contact(IndexContact).Departement

    ' Only runs after every cell of the row has been written from the array.
    EnregistreRequisition(True)

  End Sub


  ''' <summary>
  ''' Removes a contact by array index: a contact with IDContact 0 leaves the array and grid through
  ''' RetireContactTableau, any other stays in place with a marker.
  ''' </summary>
  Private Sub SupprimerContact(ByVal index As Integer)

        '---La ligne vient d'être ajoutée, il faut la retirer du tableau
        '---La ligne est d'origine, il faut la marquer "à supprimer"
        If Requisition.Contact(index).IDContact = 0 Then
            RetireContactTableau(index)
        Else
            ' For a saved contact the emptied Nom together with state Change is the only deletion
            ' marker set here; the element keeps its position so later indexes do not move.
            Requisition.Contact(index).Nom = Nothing
            EtatsContacts(index) = Module1.Etat.Change

            ChangementContact = True
            ' Only this branch sets the change flags; the IDContact 0 branch leaves them to
            ' RetireContactTableau.
            SetChangement(True)
        End If
    End Sub

#End Region

#Region "Commentaires"
  ''' <summary>
  ''' Deletes comment index of requisition line indexLigneRequisition from the Commentaires array
  ''' and from the parallel EtatsCommentaires array, and renumbers the INDEXCOM cells of that line's
  ''' later comments in Sheet2 so they still point to the right array slot.
  ''' </summary>
  Private Sub RetireCommentaireTableau(ByVal indexLigneRequisition As Integer, ByVal index As Integer, Optional ByVal ModeEnregistrement As Boolean = False)

    Dim Ligne As Integer
    Dim Cell As Cell
    Dim CompteurCommentairesLigneSuppr As Integer

    ' With RefreshComment set, print settings are saved, the comments are redrawn and the settings
    ' shown again before the sheet is searched, so the search below walks the redrawn rows.
    If RefreshComment Then
      EnregistrementParametresImpression()
      AfficheCommentaires(True)
      AfficheParametresImpression()
    End If

    ' RetireElementsInchanges passes ModeEnregistrement True, so a line is not marked changed just
    ' because its unchanged comments are being dropped before saving.
    If Not ModeEnregistrement Then
      EtatsLignes(indexLigneRequisition) = Module1.Etat.Change
    End If

    '---Recherche de la première ligne du commentaire
    Ligne = 0
    ' Sheet2 holds one header row per requisition line, with INDEXLIGNE filled, followed by its
    ' comment rows, whose INDEXLIGNE is empty; this loop stops on the header of the line, and the
    ' loop has no row limit, so the header must exist.
    While FPS_REQUISITION_Sheet2.Cells(Ligne, Constantes.FPS_COL_REQUISITION_COMMENT_PN_INDEXLIGNE).Value <> indexLigneRequisition
      Ligne += 1
    End While
    Ligne += 1
    '---------

    '---Le rang des commentaires suivants doit être décrementé de 1
    While FPS_REQUISITION_Sheet2.Cells(Ligne, Constantes.FPS_COL_REQUISITION_COMMENT_PN_INDEXLIGNE).Text = ""
      ' Example: comments with INDEXCOM 0, 1, 2 and index 1 removed: the cell holding 2 becomes 1,
      ' matching the array shift below; the cell of the removed comment keeps 1.
      If FPS_REQUISITION_Sheet2.Cells(Ligne, Constantes.FPS_COL_REQUISITION_COMMENT_PN_INDEXCOM).Value > index Then
        Cell = FPS_REQUISITION_Sheet2.Cells(Ligne, Constantes.FPS_COL_REQUISITION_COMMENT_PN_INDEXCOM)
        Cell.Value -= 1
      End If
      ' Stops at the last row of the sheet as well as at the next header row.
      If Ligne <> FPS_REQUISITION_Sheet2.RowCount - 1 Then
        Ligne += 1
      Else
        Exit While
      End If
    End While
    '--------------------------------------------------------------------

    '---Suppression du tableau de commentaires
    For CompteurCommentairesLigneSuppr = index + 1 To Requisition.Lignes(indexLigneRequisition).Commentaires.GetUpperBound(0)
      ' Shifts each later comment and its state down by one slot, keeping the two arrays aligned
      ' element by element.
      Requisition.Lignes(indexLigneRequisition).Commentaires(CompteurCommentairesLigneSuppr - 1) = Requisition.Lignes(indexLigneRequisition).Commentaires(CompteurCommentairesLigneSuppr)
      EtatsCommentaires(indexLigneRequisition)(CompteurCommentairesLigneSuppr - 1) = EtatsCommentaires(indexLigneRequisition)(CompteurCommentairesLigneSuppr)
    Next CompteurCommentairesLigneSuppr
    ' With only one element left (upper bound 0) the array is set to Nothing instead of being
    ' resized, so a line with no comments has Commentaires Nothing.
    If Requisition.Lignes(indexLigneRequisition).Commentaires.GetUpperBound(0) > 0 Then
      ReDim Preserve Requisition.Lignes(indexLigneRequisition).Commentaires(Requisition.Lignes(indexLigneRequisition).Commentaires.GetUpperBound(0) - 1)
    Else
      Requisition.Lignes(indexLigneRequisition).Commentaires = Nothing
    End If
    If EtatsCommentaires(indexLigneRequisition).GetUpperBound(0) > 0 Then
      ReDim Preserve EtatsCommentaires(indexLigneRequisition)(EtatsCommentaires(indexLigneRequisition).GetUpperBound(0) - 1)
    Else
      EtatsCommentaires(indexLigneRequisition) = Nothing
    End If
    '---------------------------

  End Sub

  ''' <summary>
  ''' Adds an empty comment under Sheet2 row ligne, which may be a header row or a comment row,
  ''' giving it the next display rank and pushing the ranks of the comments below it.
  ''' </summary>
  Private Sub AjouterCommentaire(ByVal ligne As Integer)

    Dim LignePN As Integer = ligne
    Dim i As Integer
    Dim y As Integer
    Dim CellTypeTextBox As CellType.TextCellType

    '---Recherche de la première ligne du commentaire
    While FPS_REQUISITION_Sheet2.Cells(LignePN, Constantes.FPS_COL_REQUISITION_COMMENT_PN_INDEXLIGNE).Text = ""
      ' Walks up from the clicked row to the header of its group, so i is the requisition line
      ' that owns the clicked row.
      LignePN -= 1
    End While
    i = FPS_REQUISITION_Sheet2.Cells(LignePN, Constantes.FPS_COL_REQUISITION_COMMENT_PN_INDEXLIGNE).Value
    '----

    '---ajout d'un commentaire au tableau de commentaire correspondant
    If Requisition.Lignes(i).Commentaires Is Nothing Then
      ReDim Requisition.Lignes(i).Commentaires(0)
    Else
      ' The new comment is always appended at the end of the array; its position in the grid comes
      ' from Rang, not from the array order.
      ReDim Preserve Requisition.Lignes(i).Commentaires(Requisition.Lignes(i).Commentaires.GetUpperBound(0) + 1)
    End If
    ' The rank is taken from the clicked row, so the new comment sits directly after it: clicking
    ' a comment of rank 2 gives rank 3.
    Dim NouveauRangcommentaire As Integer = FPS_REQUISITION_Sheet2.Cells(ligne, Constantes.FPS_COL_REQUISITION_COMMENT_PN_RANG).Value + 1
    ' Resets the new slot to its default value before Rang is set, so nothing is carried over from
    ' the resized array.
    Requisition.Lignes(i).Commentaires(Requisition.Lignes(i).Commentaires.GetUpperBound(0)) = Nothing
    Requisition.Lignes(i).Commentaires(Requisition.Lignes(i).Commentaires.GetUpperBound(0)).Rang = NouveauRangcommentaire
    ' EtatsCommentaires(i) is resized to the same upper bound as the comment array, keeping one
    ' state per comment.
    ReDim Preserve EtatsCommentaires(i)(Requisition.Lignes(i).Commentaires.GetUpperBound(0))
    EtatsCommentaires(i)(Requisition.Lignes(i).Commentaires.GetUpperBound(0)) = Module1.Etat.Change
    '-----

    '----Ajout d'une ligne dans la sheet2
    FPS_REQUISITION_Sheet2.AddRows(ligne + 1, 1)

    FPS_REQUISITION_Sheet2.Rows(ligne + 1).Height = 36
    ' The text cell spans every column but one, so the comment reads as a single wide multi-line
    ' cell.
    FPS_REQUISITION_Sheet2.Cells(ligne + 1, Constantes.FPS_COL_REQUISITION_COMMENT_PN_PN).ColumnSpan = FPS_REQUISITION_Sheet2.ColumnCount - 1
    FPS_REQUISITION_Sheet2.Cells(ligne + 1, Constantes.FPS_COL_REQUISITION_COMMENT_PN_PN).BackColor = Constantes.K_COLOR_SPREAD_EVENROWBACKCOLOR
    FPS_REQUISITION_Sheet2.Cells(ligne + 1, Constantes.FPS_COL_REQUISITION_COMMENT_PN_PN).Locked = False
    CellTypeTextBox = New FarPoint.Win.Spread.CellType.TextCellType
    CellTypeTextBox.MaxLength = 500
    CellTypeTextBox.Multiline = True
    CellTypeTextBox.WordWrap = True
    CellTypeTextBox.StringTrim = StringTrimming.EllipsisWord
    CellTypeTextBox.ScrollBars = ScrollBars.Vertical
    FPS_REQUISITION_Sheet2.Cells(ligne + 1, Constantes.FPS_COL_REQUISITION_COMMENT_PN_PN).CellType = CellTypeTextBox
    ' INDEXCOM stores the array slot just appended, which is how later edits and deletions find
    ' this comment in Requisition.
    FPS_REQUISITION_Sheet2.Cells(ligne + 1, Constantes.FPS_COL_REQUISITION_COMMENT_PN_INDEXCOM).Value = Requisition.Lignes(i).Commentaires.GetUpperBound(0)
    FPS_REQUISITION_Sheet2.Cells(ligne + 1, Constantes.FPS_COL_REQUISITION_COMMENT_PN_RANG).Value = NouveauRangcommentaire
    '----

    EtatsLignes(i) = Module1.Etat.Change

    ' If the new row is the last row, there are no following comments to renumber.
    If ligne + 1 <> FPS_REQUISITION_Sheet2.RowCount - 1 Then
      '----Modification de la sheet2
      y = ligne + 2
      ' Continues while rows carry an INDEXCOM value; the loop stops at a header row or at the
      ' last row. Example: ranks 1, 2, 3 and a new comment after rank 1: the new one gets 2 and
      ' the old 2 and 3 become 3 and 4.
      While FPS_REQUISITION_Sheet2.Cells(y, Constantes.FPS_COL_REQUISITION_COMMENT_PN_INDEXCOM).Text <> ""
        FPS_REQUISITION_Sheet2.Cells(y, Constantes.FPS_COL_REQUISITION_COMMENT_PN_RANG).Value += 1
        ' The rank in the array is raised together with the grid cell and the comment marked
        ' changed, so the new order is saved.
        Requisition.Lignes(i).Commentaires(FPS_REQUISITION_Sheet2.Cells(y, Constantes.FPS_COL_REQUISITION_COMMENT_PN_INDEXCOM).Value).Rang = Requisition.Lignes(i).Commentaires(FPS_REQUISITION_Sheet2.Cells(y, Constantes.FPS_COL_REQUISITION_COMMENT_PN_INDEXCOM).Value).Rang + 1
        EtatsCommentaires(i)(FPS_REQUISITION_Sheet2.Cells(y, Constantes.FPS_COL_REQUISITION_COMMENT_PN_INDEXCOM).Value) = Module1.Etat.Change
        If y <> FPS_REQUISITION_Sheet2.RowCount - 1 Then
          y += 1
        Else
          Exit While
        End If
      End While
      '---------------------
    End If

    ' Both flags are set after the grid and arrays are consistent.
    ChangementCommentaires = True
    SetChangement(True)
  End Sub

  ''' <summary>
  ''' Removes comment index of requisition line ligne: a new comment leaves the arrays, a saved one
  ''' is kept with Rang 0 as its deletion marker.
  ''' </summary>
  Private Sub SupprimerCommentaire(ByVal ligne As Integer, ByVal index As Integer)

    '---Le commentaire vient d'être ajouté, il faut le retirer du tableau
    '---Le commentaire est d'origine, il faut le marquer "à supprimer"
    If Requisition.Lignes(ligne).Commentaires(index).IDCommentaire = 0 Then
      '---Le commentaire est vierge, il faut le retirer du tableau
      RetireCommentaireTableau(ligne, index)
    Else
      '---Le commentaire est créé, il faut le marquer à supprimer
      Requisition.Lignes(ligne).Commentaires(index).Rang = 0
      ' The comment and its line are both marked changed, so RetireElementsInchanges keeps them
      ' and the Rang 0 marker reaches the save.
      EtatsCommentaires(ligne)(index) = Module1.Etat.Change
      EtatsLignes(ligne) = Module1.Etat.Change

      ChangementCommentaires = True
      SetChangement(True)
    End If

  End Sub

#End Region

#End Region

#Region "Gestion des Etats"
  ''' <summary>
  ''' Prunes Requisition so that only changed data is left: the address and forwarder blocks whose
  ''' Changement flag is False are set to Nothing, and comments, lines and contacts still marked
  ''' Inchange are removed.
  ''' </summary>
  Private Sub RetireElementsInchanges()

    Dim CompteurDecallage As Integer = 0


    If Not ChangementCoordLiv Then
      Requisition.CoordLiv = Nothing
    End If
    If Not ChangementCoordFact Then
      Requisition.CoordFact = Nothing
    End If
    If Not ChangementTransitaire Then
      Requisition.Transitaire = Nothing
    End If

    '------------Etats commentaires---------------
    If Not Requisition.Lignes Is Nothing Then

      ' Every line is visited, including lines whose own state is Inchange, because their comments
      ' are pruned before the lines themselves.
      For y As Integer = 0 To Requisition.Lignes.GetUpperBound(0)

        '---On parcourt d'abord les commentaires de chaque ligne
        CompteurDecallage = 0
        If Not EtatsCommentaires(y) Is Nothing Then
          For id As Integer = 0 To EtatsCommentaires(y).GetUpperBound(0)
            ' Each removal shifts the later elements down one slot, so id - CompteurDecallage
            ' addresses the element that was at position id. Example: states Inchange, Change,
            ' Inchange: id 0 removes slot 0, id 1 checks slot 0 and keeps it, id 2 checks slot 1
            ' and removes it.
            If EtatsCommentaires(y)(id - CompteurDecallage) = Module1.Etat.Inchange Then
              ' The For bound was read once at loop start, which is why the offset is needed while
              ' the array shrinks.
              RetireCommentaireTableau(y, id - CompteurDecallage, ModeEnregistrement:=True)
              CompteurDecallage += 1
            End If
          Next id
        End If

      Next y
    End If

    '------------Etats lignes---------------
    CompteurDecallage = 0
    If Not Requisition.Lignes Is Nothing Then
      For id As Integer = 0 To EtatsLignes.GetUpperBound(0)
        If EtatsLignes(id - CompteurDecallage) = Module1.Etat.Inchange Then
          ' Line removal goes through the main sheet as well, so grid and arrays shrink together.
          RetireLignesTableau(FPS_REQUISITION_Sheet1, id - CompteurDecallage)
          CompteurDecallage += 1
        End If
      Next id
    End If
    '------------Etats contacts------

    CompteurDecallage = 0
    If Not Requisition.Contact Is Nothing Then
      For id As Integer = 0 To EtatsContacts.GetUpperBound(0)
        If EtatsContacts(id - CompteurDecallage) = Module1.Etat.Inchange Then
          RetireContactTableau(id - CompteurDecallage)
          CompteurDecallage += 1
        End If
      Next id
    End If
  End Sub

  ''' <summary>
  ''' Clears the global change flag and every section flag together, so no section is left marked
  ''' dirty.
  ''' </summary>
  Private Sub ReinitBooleensChangement()

    SetChangement(False)
    ChangementCoordLiv = False
    ChangementCoordFact = False
    ChangementContact = False
    ChangementTransitaire = False
    ChangementRequisition = False
    ChangementCommentaires = False

  End Sub

  Private Sub ReinitEtatsOnglets()

    ' All seven tab flags are reset together.
    TABCONTACTDejaActive = False
    TABDELIVERYDejaActive = False
    TABINVOICINGDejaActive = False
    TABFORWARDINGAGENTDejaActive = False
    TABDELIVDejaActive = False
    TABPOGENDejaActive = False
    TABInvoiceDejaActive = False

  End Sub

  ''' <summary>
  ''' Rebuilds the state arrays with every element marked Inchange; EtatsLignes is simply dropped.
  ''' </summary>
  Private Sub ReinitEtats()

    Dim y As Integer
    Dim z As Integer

    '------------Etats lignes----
    EtatsLignes = Nothing

    '-------- Etats contacts----------
    If Requisition.Contact Is Nothing Then
    Else
      ' Contact states are rebuilt only when an EtatsContacts array already exists, with one
      ' Inchange entry per contact.
      If Not EtatsContacts Is Nothing Then
        ReDim EtatsContacts(Requisition.Contact.GetUpperBound(0))
        For i As Integer = 0 To Requisition.Contact.GetUpperBound(0)
          EtatsContacts(i) = Module1.Etat.Inchange
        Next i
      End If

      '-------- Etats Commentaires ----------
      If Not EtatsCommentaires Is Nothing Then

        ' ReDim without Preserve sizes the outer array to the number of requisition lines and
        ' discards the previous inner arrays.
        ReDim EtatsCommentaires(Requisition.Lignes.GetUpperBound(0))

        For y = 0 To Requisition.Lignes.GetUpperBound(0)
          If Not EtatsCommentaires(y) Is Nothing Then
            ReDim EtatsCommentaires(y)(Requisition.Lignes(y).Commentaires.GetUpperBound(0))
            For z = 0 To Requisition.Lignes(y).Commentaires.GetUpperBound(0)
              EtatsCommentaires(y)(z) = Module1.Etat.Inchange
            Next z
          End If
        Next y
      End If
    End If
  End Sub

  ''' <summary>
  ''' Snapshots the hidden index columns of the lines grid, the contacts grid and the comment rows
  ''' of Sheet2, so RestaurationIndex can write them back into the same rows.
  ''' </summary>
  Private Sub SaveIndex()

    Dim i As Integer
    Dim DeltaComment As Integer
    Dim y As Integer

    ReDim IndexLigne(FPS_REQUISITION_Sheet1.RowCount - 1)
    For i = 0 To FPS_REQUISITION_Sheet1.RowCount - 1
      IndexLigne(i) = FPS_REQUISITION_Sheet1.Cells(i, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value
    Next

    ReDim IndexContact(FPS_CONTACT_Sheet1.RowCount - 1)
    For i = 0 To FPS_CONTACT_Sheet1.RowCount - 1
      IndexContact(i) = FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_REQUISITION_CONTACT_INDEX).Value
    Next
    ' DeltaComment counts header rows and y counts comment rows across the whole sheet; y is not
    ' reset at each header, so a comment is stored at its global comment number inside the array
    ' of its header.
    DeltaComment = -1 : y = -1
    For i = 0 To FPS_REQUISITION_Sheet2.RowCount - 1
      If FPS_REQUISITION_Sheet2.Cells(i, Constantes.FPS_COL_REQUISITION_COMMENT_PN_INDEXLIGNE).Text <> "" Then
        DeltaComment += 1
        ReDim Preserve IndexCommentaires(DeltaComment)
      Else
        y += 1
        ReDim Preserve IndexCommentaires(DeltaComment)(y)
        IndexCommentaires(DeltaComment)(y) = FPS_REQUISITION_Sheet2.Cells(i, Constantes.FPS_COL_REQUISITION_COMMENT_PN_INDEXCOM).Value
      End If
    Next i

  End Sub

  ''' <summary>
  ''' Takes copies of the three state arrays; a Nothing array leaves its previous save untouched.
  ''' </summary>
  Private Sub SaveEtats()

    If Not EtatsLignes Is Nothing Then
      EtatsLignesSave = EtatsLignes.Clone
    End If
    If Not EtatsContacts Is Nothing Then
      EtatsContactsSave = EtatsContacts.Clone
    End If
    If Not EtatsCommentaires Is Nothing Then
      ' The inner arrays of EtatsCommentaires are copied too, not shared with the saved copy.
      EtatsCommentairesSave = CopieEtatsCommentaires(EtatsCommentaires)
    End If

  End Sub

  ''' <summary>
  ''' Puts back the arrays taken by SaveEtats; a save that is still Nothing leaves the current array
  ''' as it is.
  ''' </summary>
  Private Sub RestaurationEtats()

    If Not EtatsLignesSave Is Nothing Then
      EtatsLignes = EtatsLignesSave.Clone
    End If
    If Not EtatsContactsSave Is Nothing Then
      EtatsContacts = EtatsContactsSave.Clone
    End If
    If Not EtatsCommentairesSave Is Nothing Then
      EtatsCommentaires = EtatsCommentairesSave.Clone
    End If

  End Sub
  ''' <summary>
  ''' Writes the indexes taken by SaveIndex back into the grids; the grids must have the same rows
  ''' as at SaveIndex time, since the arrays are read by row number.
  ''' </summary>
  Private Sub RestaurationIndex()

    Dim i As Integer
    Dim DeltaComment As Integer
    Dim y As Integer

    For i = 0 To FPS_REQUISITION_Sheet1.RowCount - 1
      FPS_REQUISITION_Sheet1.Cells(i, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value = IndexLigne(i)
    Next
    For i = 0 To FPS_CONTACT_Sheet1.RowCount - 1
      FPS_CONTACT_Sheet1.Cells(i, Constantes.FPS_COL_REQUISITION_CONTACT_INDEX).Value = IndexContact(i)
    Next
    ' Walks the rows with the same counters as SaveIndex so that each comment row reads the value
    ' it had at save time.
    DeltaComment = -1 : y = -1
    For i = 0 To FPS_REQUISITION_Sheet2.RowCount - 1
      If FPS_REQUISITION_Sheet2.Cells(i, Constantes.FPS_COL_REQUISITION_COMMENT_PN_INDEXLIGNE).Text <> "" Then
        DeltaComment += 1
      Else
        y += 1
        FPS_REQUISITION_Sheet2.Cells(i, Constantes.FPS_COL_REQUISITION_COMMENT_PN_INDEXCOM).Value = IndexCommentaires(DeltaComment)(y)
      End If
    Next i

  End Sub
#End Region

#Region "Ecran"
  ''' <summary>
  ''' CreateForm can return Nothing; only a form that was returned is added to FenetresEnfants.
  ''' </summary>
  Private Sub OuvreFenetreVendor(ByVal modeouverture As SPM_Core.Module1.ModeOuverture, ByVal id As Integer, ByVal WndParent As Form)
    Dim CRChild As FRM_VENDOR

    CRChild = SPM.FRM_VENDOR.CreateForm(modeouverture, id, WndParent)
    If Not CRChild Is Nothing Then
      FenetresEnfants.Add(CRChild)
    End If
  End Sub
  ''' <summary>
  ''' Same pattern as OuvreFenetreVendor, for the store window.
  ''' </summary>
  Private Sub OuvreFenetreStore(ByVal modeouverture As SPM_Core.Module1.ModeOuverture, ByVal id As Integer, ByVal WndParent As Form)

    Dim CRChild As FRM_Store

    '---Ouverture du magasin associé.
    CRChild = SPM.FRM_Store.CreateForm(modeouverture, id, WndParent)
    If Not CRChild Is Nothing Then
      FenetresEnfants.Add(CRChild)
    End If

  End Sub

  ''' <summary>
  ''' Opens the origin of the active line; the requisition line is found through the hidden index
  ''' column of the active row, not through the row number.
  ''' </summary>
  Private Sub CTXMNU_REQUISITION_VIEW_ORIGIN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_REQUISITION_VIEW_ORIGIN.Click
    Dim idTIERS As Integer
    Dim id_cde As Integer = Requisition.Lignes(CInt(FPS_REQUISITION.ActiveSheet.Cells(FPS_REQUISITION.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value)).IDKIT_WorkOrder
    ' A work-order origin takes priority; the tiers origin is looked at only when IDKIT_WorkOrder
    ' is 0 or less.
    If id_cde > 0 Then
      CDocMDI.open(Of Frm_WorkOrder)(id_cde)
      Exit Sub
    End If
    idTIERS = CInt(FPS_REQUISITION.ActiveSheet.Cells(FPS_REQUISITION.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_REQUISITION_PN_IDTIERSORIGIN).Value)
    If idTIERS > 0 Then
      ' PNDuStock decides the target: a stock part opens the store window, any other the vendor
      ' window, both read-only in Consultation mode.
      If Requisition.Lignes(CInt(FPS_REQUISITION.ActiveSheet.Cells(FPS_REQUISITION.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value)).PNDuStock Then

        OuvreFenetreStore(SPM_Core.Module1.ModeOuverture.Consultation, idTIERS, Me)
      Else
        OuvreFenetreVendor(SPM_Core.Module1.ModeOuverture.Consultation, idTIERS, Me)
      End If
    End If
  End Sub

  ''' <summary>
  ''' Copies the part numbers of every selected row to the clipboard, one per line.
  ''' </summary>
  Private Sub CTXMNU_REQUISITION_PNCOPY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_REQUISITION_PNCOPY.Click
    Dim liste As String = ""
    For selection As Integer = 0 To FPS_REQUISITION.ActiveSheet.GetSelections.Length - 1
      For i As Integer = FPS_REQUISITION.ActiveSheet.GetSelection(selection).Row To FPS_REQUISITION.ActiveSheet.GetSelection(selection).Row + FPS_REQUISITION.ActiveSheet.GetSelection(selection).RowCount - 1
        Dim Groupe As Boolean = LigneGroupe(i, FPS_REQUISITION.ActiveSheet)
        ' Keeps group rows and rows that are not split rows; split rows that are not groups are
        ' skipped.
        If Groupe OrElse (Not Groupe And Not LigneSplit(i, FPS_REQUISITION.ActiveSheet)) Then

          Dim PN As String = CStr(FPS_REQUISITION.ActiveSheet.Cells(i, SAVE_FPS_COL_REQUISITION_PN_PN).Value)
          ' Leading spaces in the PN cell are dropped before copying.
          PN = PN.TrimStart(" "c)
          If liste <> "" Then
            liste += ControlChars.CrLf
          End If
          liste += PN
        End If
      Next

    Next
    If liste <> "" Then
      ' The second argument keeps the text on the clipboard after the application exits; an empty
      ' selection leaves the clipboard untouched.
      System.Windows.Forms.Clipboard.SetDataObject(liste, True)
    End If
  End Sub
#End Region

#End Region

#End Region


    ''' <summary>
    ''' Builds the controls and the empty record the window works on.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Requisition must exist before any property such as IDRequisition writes into it, so it
        ' is created right after the controls.
        Requisition = New CRequisition
        m_OutilsGestionMenuContextOrigin = New OutilsGraphique.ClassContextMenuOrigin
    End Sub


    ''' <summary>
    ''' Opening modes given to Mode by other windows. CreateReqFromWorkOrder opens an empty
    ''' document in creation, which the caller then fills from a work order.
    ''' </summary>
    Public Enum eMode
        Consultation = SPM_Core.Module1.ModeOuverture.Consultation
        Modification = SPM_Core.Module1.ModeOuverture.Modification
        Creation = SPM_Core.Module1.ModeOuverture.Creation
        ''' <summary>
        ''' Shares its value with Creation, so Mode cannot tell the two apart once it is set.
        ''' </summary>
        CreateReqFromWorkOrder = SPM_Core.Module1.ModeOuverture.Creation
    End Enum
End Class
