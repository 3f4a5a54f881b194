' Drives a receipt document window: static entry points create the form, attach it to the main MDI
' window and call the instance open, and the I_MdiDocument members let the MDI frame print, save
' or close it. The receipt being edited lives in Reception, and the grid FPS_RECEIPT_Sheet1 shows
' its lines, with each grid row pointing back to a line through its INDEX column. When a line
' brings characteristics the grid has not seen, new columns are inserted and every saved
' SAVE_FPS_COL_* index at or after the insertion point is shifted, so later code reads the right
' cells. Changement gates printing and saving, and context menus copy part numbers, assign a
' manufacturer or open a traceability window for the active line.
Imports TalvoVia
Imports SPM_Core
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class FRM_RECEIPT
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, IDoc

#Region "Propriétes fenètres enfants"
    ''' <summary>
    ''' Returns the FenetresEnfants list object itself, so callers that add or remove entries act on
    ''' the form's own list.
    ''' </summary>
    Public ReadOnly Property ChildFrm() As ArrayList
        Get
            Return FenetresEnfants
        End Get
    End Property
#End Region

#Region "Mode d'ouverture"
    ''' <summary>
    ''' Backed by ModeOuverture; callers pass values such as those of eMode at the end of this
    ''' class.
    ''' </summary>
    Public Property Mode() As Integer
        Get
            Return ModeOuverture
        End Get
        Set(ByVal value As Integer)
            ModeOuverture = value
        End Set
    End Property

    ''' <summary>
    ''' Write-only; stores the calling form in FenParent so the receipt keeps a reference to the
    ''' window that opened it.
    ''' </summary>
    Public WriteOnly Property FenetreParent() As Form
        Set(ByVal value As Form)
            FenParent = value
        End Set
    End Property

#End Region

#Region "Interfaces MDI"

    ''' <summary>
    ''' IDReception and MdiParent are set before anything else so the instance open() below loads
    ''' the requested receipt inside the main MDI window; Show comes first, so the window is already
    ''' displayed when loading runs.
    ''' </summary>
    Public Shared Sub open(ByVal idDoc As Integer)
        Dim SelectedDocument As New FRM_RECEIPT

        SelectedDocument.IDReception = idDoc
        SelectedDocument.MdiParent = Module1.m_MDI

        SelectedDocument.Show()
        SelectedDocument.open()
    End Sub

#End Region

#Region "Tools"

    ''' <summary>
    ''' Permet d'ajouter les colonnes de caractéristiques présentes sur cette réception
    ''' </summary>
    Private Sub AjouteColonnesCaracteristiques(ByVal indexLigne As Integer)
        ' Pointeur sur le spreadCombo
        Dim SpConbo As CSpreadCombo
        Dim LstColonnes As ArrayList
        Dim NbColonnes As Integer
        Dim i As Integer
        Dim j As Integer
        Dim AjouteColonne As Boolean
        Dim IndexColonne As Integer
        Dim k As Integer
        Dim ValeursCharacteristique() As ComboItem
        Dim l As Integer
        Dim Col As Integer
        Dim c As Integer

        ' A line with no characteristics (Nothing) adds no columns and leaves all column indices
        ' untouched.
        If Not Reception.Lignes(indexLigne).Caracteristiques Is Nothing Then
            ' Récupération des colonnes de spread à créer 
            LstColonnes = New ArrayList
            ' For each characteristic of the line, searches TabCaracteristiques by
            ' IDCaracteristique; AjouteColonne becomes True on a match, so only indexes without a
            ' column yet go into LstColonnes. Example: table IDs {5, 8}, line IDs {8, 3, 5, 9}
            ' gives LstColonnes = {1, 3}.
            i = 0
            j = Reception.Lignes(indexLigne).Caracteristiques.GetUpperBound(0)
            While i <= j
                AjouteColonne = False
                k = 0
                c = (TabCaracteristiques.Count - 1)
                While k <= c
                    If CType(TabCaracteristiques.Item(k), CCharacteristic).IDCaracteristique = _
                    Reception.Lignes(indexLigne).Caracteristiques(i).Caracteristique.IDCaracteristique Then

                        ' Si déjà créé (qu'il existe déjà une colonne avec cette caractéristique
                        AjouteColonne = True
                        Exit While
                    End If
                    k += 1
                End While
                If AjouteColonne = False Then LstColonnes.Add(i)
                i += 1
            End While

            NbColonnes = LstColonnes.Count
            ' New columns are inserted at the characteristic block, so every saved column index at
            ' or after SAVE_FPS_COL_RECEIPT_CHARACTERISTIC moves right by NbColonnes. Example:
            ' anchor 14, UNITPRICE 16, PN 2 and two new columns give UNITPRICE 18 while PN stays
            ' 2. The anchor itself is not shifted, and a new SAVE_FPS_COL_RECEIPT_* column needs
            ' its own block here or it will point at the wrong cells.
            If NbColonnes > 0 Then
                ' Moving columns
                If SAVE_FPS_COL_RECEIPT_CHARACTERISTIC <= SAVE_FPS_COL_RECEIPT_SELECTION Then
                    SAVE_FPS_COL_RECEIPT_SELECTION += NbColonnes
                End If
                If SAVE_FPS_COL_RECEIPT_CHARACTERISTIC <= SAVE_FPS_COL_RECEIPT_PN Then
                    SAVE_FPS_COL_RECEIPT_PN += NbColonnes
                End If
                If SAVE_FPS_COL_RECEIPT_CHARACTERISTIC <= SAVE_FPS_COL_RECEIPT_DESCRIPTION Then
                    SAVE_FPS_COL_RECEIPT_DESCRIPTION += NbColonnes
                End If
                If SAVE_FPS_COL_RECEIPT_CHARACTERISTIC <= SAVE_FPS_COL_RECEIPT_TYPEALTERNATE Then
                    SAVE_FPS_COL_RECEIPT_TYPEALTERNATE += NbColonnes
                End If
                If SAVE_FPS_COL_RECEIPT_CHARACTERISTIC <= SAVE_FPS_COL_RECEIPT_ORDEREDCOND Then
                    SAVE_FPS_COL_RECEIPT_ORDEREDCOND += NbColonnes
                End If
                If SAVE_FPS_COL_RECEIPT_CHARACTERISTIC <= SAVE_FPS_COL_RECEIPT_ORDEREDQTY Then
                    SAVE_FPS_COL_RECEIPT_ORDEREDQTY += NbColonnes
                End If
                If SAVE_FPS_COL_RECEIPT_CHARACTERISTIC <= SAVE_FPS_COL_RECEIPT_ORDEREDUOM Then
                    SAVE_FPS_COL_RECEIPT_ORDEREDUOM += NbColonnes
                End If
                If SAVE_FPS_COL_RECEIPT_CHARACTERISTIC <= SAVE_FPS_COL_RECEIPT_REMAININGQTY Then
                    SAVE_FPS_COL_RECEIPT_REMAININGQTY += NbColonnes
                End If
                If SAVE_FPS_COL_RECEIPT_CHARACTERISTIC <= SAVE_FPS_COL_RECEIPT_PRIORITY Then
                    SAVE_FPS_COL_RECEIPT_PRIORITY += NbColonnes
                End If
                If SAVE_FPS_COL_RECEIPT_CHARACTERISTIC <= SAVE_FPS_COL_RECEIPT_RECEIVEDQTY Then
                    SAVE_FPS_COL_RECEIPT_RECEIVEDQTY += NbColonnes
                End If
                If SAVE_FPS_COL_RECEIPT_CHARACTERISTIC <= SAVE_FPS_COL_RECEIPT_RECEIVEDUOM Then
                    SAVE_FPS_COL_RECEIPT_RECEIVEDUOM += NbColonnes
                End If
                If SAVE_FPS_COL_RECEIPT_CHARACTERISTIC <= SAVE_FPS_COL_RECEIPT_RECEIVEDCOND Then
                    SAVE_FPS_COL_RECEIPT_RECEIVEDCOND += NbColonnes
                End If
                If SAVE_FPS_COL_RECEIPT_CHARACTERISTIC <= SAVE_FPS_COL_RECEIPT_SN Then
                    SAVE_FPS_COL_RECEIPT_SN += NbColonnes
                End If
                If SAVE_FPS_COL_RECEIPT_CHARACTERISTIC <= SAVE_FPS_COL_RECEIPT_BN Then
                    SAVE_FPS_COL_RECEIPT_BN += NbColonnes
                End If
                If SAVE_FPS_COL_RECEIPT_CHARACTERISTIC <= SAVE_FPS_COL_RECEIPT_MANUFDATE Then
                    SAVE_FPS_COL_RECEIPT_MANUFDATE += NbColonnes
                End If
                If SAVE_FPS_COL_RECEIPT_CHARACTERISTIC <= SAVE_FPS_COL_RECEIPT_CUREDATE Then
                    SAVE_FPS_COL_RECEIPT_CUREDATE += NbColonnes
                End If
                If SAVE_FPS_COL_RECEIPT_CHARACTERISTIC <= SAVE_FPS_COL_RECEIPT_EXPDATE Then
                    SAVE_FPS_COL_RECEIPT_EXPDATE += NbColonnes
                End If
                If SAVE_FPS_COL_RECEIPT_CHARACTERISTIC <= SAVE_FPS_COL_RECEIPT_UNITPRICE Then
                    SAVE_FPS_COL_RECEIPT_UNITPRICE += NbColonnes
                End If
                If SAVE_FPS_COL_RECEIPT_CHARACTERISTIC <= SAVE_FPS_COL_RECEIPT_CURRENCY Then
                    SAVE_FPS_COL_RECEIPT_CURRENCY += NbColonnes
                End If
                If SAVE_FPS_COL_RECEIPT_CHARACTERISTIC <= SAVE_FPS_COL_RECEIPT_COSTS Then
                    SAVE_FPS_COL_RECEIPT_COSTS += NbColonnes
                End If
                If SAVE_FPS_COL_RECEIPT_CHARACTERISTIC <= SAVE_FPS_COL_RECEIPT_COSTS_CURRENCY Then
                    SAVE_FPS_COL_RECEIPT_COSTS_CURRENCY += NbColonnes
                End If
                If SAVE_FPS_COL_RECEIPT_CHARACTERISTIC <= SAVE_FPS_COL_RECEIPT_COSTS_BUTTON Then
                    SAVE_FPS_COL_RECEIPT_COSTS_BUTTON += NbColonnes
                End If
                If SAVE_FPS_COL_RECEIPT_CHARACTERISTIC <= SAVE_FPS_COL_RECEIPT_CERTIFICATION Then
                    SAVE_FPS_COL_RECEIPT_CERTIFICATION += NbColonnes
                End If
                If SAVE_FPS_COL_RECEIPT_CHARACTERISTIC <= SAVE_FPS_COL_RECEIPT_CERTIFICATION_BUTTON Then
                    SAVE_FPS_COL_RECEIPT_CERTIFICATION_BUTTON += NbColonnes
                End If
                If SAVE_FPS_COL_RECEIPT_CHARACTERISTIC <= SAVE_FPS_COL_RECEIPT_STORE Then
                    SAVE_FPS_COL_RECEIPT_STORE += NbColonnes
                End If
                If SAVE_FPS_COL_RECEIPT_CHARACTERISTIC <= SAVE_FPS_COL_RECEIPT_STORE_BUTTON Then
                    SAVE_FPS_COL_RECEIPT_STORE_BUTTON += NbColonnes
                End If
                If SAVE_FPS_COL_RECEIPT_CHARACTERISTIC <= SAVE_FPS_COL_RECEIPT_LOCATION Then
                    SAVE_FPS_COL_RECEIPT_LOCATION += NbColonnes
                End If
                If SAVE_FPS_COL_RECEIPT_CHARACTERISTIC <= SAVE_FPS_COL_RECEIPT_DISCREPANCY Then
                    SAVE_FPS_COL_RECEIPT_DISCREPANCY += NbColonnes
                End If
                If SAVE_FPS_COL_RECEIPT_CHARACTERISTIC <= SAVE_FPS_COL_RECEIPT_DISCREPANCY_BUTTON Then
                    SAVE_FPS_COL_RECEIPT_DISCREPANCY_BUTTON += NbColonnes
                End If
                If SAVE_FPS_COL_RECEIPT_CHARACTERISTIC <= SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_NUMBER Then
                    SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_NUMBER += NbColonnes
                End If
                If SAVE_FPS_COL_RECEIPT_CHARACTERISTIC <= SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_CUSTOMER Then
                    SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_CUSTOMER += NbColonnes
                End If
                If SAVE_FPS_COL_RECEIPT_CHARACTERISTIC <= SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_PRIORITY Then
                    SAVE_FPS_COL_RECEIPT_CUSTOMERORDER_PRIORITY += NbColonnes
                End If
                ' ''''  FIN Moving columns

                ' On rajoute les colonnes
                FPS_RECEIPT_Sheet1.Columns.Add(SAVE_FPS_COL_RECEIPT_CHARACTERISTIC + FPS_COL_RECEIPT_NBCHARACTERISTIC, NbColonnes)

                ' Creation des colonnes
                i = 0
                ' The Columns.Add above inserted the block at SAVE_FPS_COL_RECEIPT_CHARACTERISTIC
                ' + FPS_COL_RECEIPT_NBCHARACTERISTIC, just after the dynamic columns already
                ' present; e.g. anchor 14 with 3 existing columns places two new ones at 17 and
                ' 18.
                j = LstColonnes.Count - 1
                While i <= j
                    ' Pointeur du spreadCombo à nouilles
                    SpConbo = Nothing

                    ' On commence par définir le pointeur de la colonne des valeurs de la caracteristique sur la caracteristique de la réception associée au frais à créer
                    IndexColonne = LstColonnes(i)
                    ' Toutes les colonnes dynamiques seront ajoutées après SAVE_FPS_COL_ReceiptDetail_SN, mais avant SAVE_FPS_COL_ReceiptDetail_UNITPRICE
                    If Reception.Lignes(indexLigne).Caracteristiques(IndexColonne).Caracteristique.Liste Then
                        ' List-type characteristics get a combo cell: each allowed value becomes a
                        ' ComboItem carrying its IDValeur and Libelle, in the order of Valeurs.
                        ReDim ValeursCharacteristique(Reception.Lignes(indexLigne).Caracteristiques(IndexColonne).Caracteristique.Valeurs.GetUpperBound(0))
                        l = 0
                        While l <= Reception.Lignes(indexLigne).Caracteristiques(IndexColonne).Caracteristique.Valeurs.GetUpperBound(0)
                            ' Construction du tableau de menu textuels à afficher
                            ValeursCharacteristique(l) = New ComboItem
                            ValeursCharacteristique(l).m_ID = Reception.Lignes(indexLigne).Caracteristiques(IndexColonne).Caracteristique.Valeurs(l).IDValeur
                            ValeursCharacteristique(l).m_Libelle = Reception.Lignes(indexLigne).Caracteristiques(IndexColonne).Caracteristique.Valeurs(l).Libelle
                            l += 1
                        End While
                        SpConbo = New CSpreadCombo(ValeursCharacteristique, -1)
                    End If

                    ' Col is taken from TabCaracteristiques.Count before this iteration's Add, so
                    ' successive iterations fill successive new columns; it matches the insertion
                    ' point only while that count equals FPS_COL_RECEIPT_NBCHARACTERISTIC, and
                    ' both grow by NbColonnes per call.
                    Col = SAVE_FPS_COL_RECEIPT_CHARACTERISTIC + TabCaracteristiques.Count
                    FPS_RECEIPT_Sheet1.Columns(Col).Width = FPS_COLWIDTH_CHARACTERISTIC
                    FPS_RECEIPT_Sheet1.Columns(Col).Label = Reception.Lignes(indexLigne).Caracteristiques(IndexColonne).Caracteristique.Caracteristique
                    FPS_RECEIPT_Sheet1.Columns(Col).Visible = FPS_COL_RECEIPT_CHARACTERISTIC_VISIBLE
                    FPS_RECEIPT_Sheet1.Columns(Col).HorizontalAlignment = CellHorizontalAlignment.Right
                    ' Locked marks the column's cells as non-editable in the grid, so
                    ' characteristic values are only shown here.
                    FPS_RECEIPT_Sheet1.Columns(Col).Locked = True

                    ' Characteristics without a value list fall back to a plain text cell.
                    If Not SpConbo Is Nothing Then
                        FPS_RECEIPT_Sheet1.Columns(Col).CellType = SpConbo
                    Else
                        FPS_RECEIPT_Sheet1.Columns(Col).CellType = New TextCellType
                    End If

                    ' Widens the row-0 header cell over the SN column when Col falls past its
                    ' current span. Example: SN at 10 with span 3 covers 10 to 12; Col 13 is
                    ' beyond 12, so the span becomes 5.
                    If Col > SAVE_FPS_COL_RECEIPT_SN + FPS_RECEIPT_Sheet1.ColumnHeader.Cells(0, SAVE_FPS_COL_RECEIPT_SN).ColumnSpan - 1 Then
                        FPS_RECEIPT_Sheet1.ColumnHeader.Cells(0, SAVE_FPS_COL_RECEIPT_SN).ColumnSpan += 2
                    End If


                    ' Ajout d'une nouvelle caractéristique au tableau
                    TabCaracteristiques.Add(Reception.Lignes(indexLigne).Caracteristiques(LstColonnes(i)).Caracteristique)

                    i += 1
                End While

                ' Ajout au nombre de colonnes dynamiques de frais du total créés
                FPS_COL_RECEIPT_NBCHARACTERISTIC += NbColonnes
            End If
        End If
    End Sub

    ''' <summary>
    ''' Permet de calculer le montant d'un frais
    ''' </summary>
    Private Sub CalculMontantFrais(ByVal indexLigneReception As Integer, ByVal indexLigneSpread As Integer, ByVal indexSheetView As Integer)
        Dim Montant As Decimal
        Dim i As Integer
        Dim j As Integer

        ' A line with no fees (Nothing) leaves the COSTS cell unchanged.
        If Not Reception.Lignes(indexLigneReception).Frais Is Nothing Then
            Montant = 0
            i = 0
            j = Reception.Lignes(indexLigneReception).Frais.GetUpperBound(0)
            While i <= j
                ' Each fee value is passed with its own IDDevise and with the IDDevise of the
                ' receipt line named by the grid row's INDEX cell, not necessarily
                ' indexLigneReception, together with TauxChange, and the converted amounts are
                ' summed.
                Montant += ConversionDevise(Reception.Lignes(indexLigneReception).Frais(i).Valeur, Reception.Lignes(indexLigneReception).Frais(i).IDDevise, Reception.Lignes(CInt(FPS_RECEIPT.Sheets(indexSheetView).Cells(indexLigneSpread, SAVE_FPS_COL_RECEIPT_INDEX).Value)).IDDevise, TauxChange, True)
                i += 1
            End While
            ' Only a non-zero total is written, so when fees cancel out or convert to 0 the COSTS
            ' cell keeps its previous value.
            If Montant <> 0 Then
                FPS_RECEIPT.Sheets(indexSheetView).Cells(indexLigneSpread, SAVE_FPS_COL_RECEIPT_COSTS).Value = Montant
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks m_numTools for a document number from the selected site and the text already typed,
    ''' passing dontAnnule through, then writes the result to both the text box and Reception so the
    ''' screen and the saved object carry the same number and format.
    ''' </summary>
    Private Sub getNumdoc(Optional ByVal dontAnnule As Boolean = False)
        Dim numres As CNumdocTool.NumResult = Me.m_numTools.getNumdoc(CBX_SITE.SelectedValue, TBX_NUMBER.Text, dontAnnule)
        TBX_NUMBER.Text = numres.Numdoc
        Reception.IDFormat = numres.IDFormat
        Reception.Numero = numres.Numdoc
    End Sub

#End Region

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs)
        FPS_RECEIPT_Sheet1.ExpandRow(2, True)
    End Sub

    ' 11-10-2011 : ticket #767
    Private Sub CTXMNU_RECEIPT_PNCOPY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_RECEIPT_PNCOPY.Click
        ' Gathers PNs from every selected range into one text with one PN per line; a row is taken
        ' when it is a group row or when it is neither a group nor a split row, so split rows are
        ' skipped.
        Dim lastPN As String = ""

        Dim pt As Integer
        For pt = 0 To FPS_RECEIPT_Sheet1.GetSelections.Length - 1
            Dim r As Integer
            For r = FPS_RECEIPT_Sheet1.GetSelection(pt).Row To FPS_RECEIPT_Sheet1.GetSelection(pt).Row + FPS_RECEIPT_Sheet1.GetSelection(pt).RowCount - 1
                Dim b As Boolean = LigneGroupe(r, FPS_RECEIPT_Sheet1)
                If (b = True OrElse (b = False And LigneSplit(r, FPS_RECEIPT_Sheet1) = False)) Then
                    Dim pn As String = CStr(FPS_RECEIPT_Sheet1.Cells(r, SAVE_FPS_COL_RECEIPT_PN).Value)
                    ' Leading spaces are removed before copying; an empty PN is dropped while
                    ' nothing has been collected yet, but adds a blank line once text exists.
                    pn = pn.TrimStart(" "c)
                    If (lastPN <> "") Then lastPN += vbCrLf
                    lastPN += pn
                End If
            Next
        Next

        ' The clipboard is untouched when nothing was collected; the True argument keeps the
        ' copied text available after the application exits.
        If (lastPN <> "") Then Clipboard.SetDataObject(lastPN, True)

    End Sub

    ' 12-10-2011 : Ticket #769
    Private Sub RTB_COMMENT_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RTB_COMMENT.KeyPress

        ' Swallows the double-quote key so it cannot be typed into the comment box; this handler
        ' sees typed characters only.
        If e.KeyChar = """" Then e.Handled = True

    End Sub

    ''' <summary>
    ''' Creates a new, unsaved receipt (IDReception 0) from a shipment: it becomes a sibling of the
    ''' calling form under the same MDI parent, remembers the caller as its parent window and the
    ''' optional manual infos, and sets its opening mode from IDExpedition before open() runs.
    ''' Unlike the shared open, Show is not called here.
    ''' </summary>
    Public Shared Sub CreateNewFormFromDN(ByRef frmParent As Form, _
                                          ByVal IDExpedition As Integer, _
                                          Optional ByVal infos As CReceipt.CRFFromDNManualInfos = Nothing)
        Dim SelectedDocument As New FRM_RECEIPT
        SelectedDocument.m_infosFromDNManual = infos
        SelectedDocument.IDReception = 0
        SelectedDocument.MdiParent = frmParent.MdiParent
        SelectedDocument.FenetreParent = frmParent
        SelectedDocument.SetModeOuvertureForCreateFromDN(IDExpedition)
        SelectedDocument.open()
    End Sub

    'I_MdiDocument
    Public ReadOnly Property CanBeCancel() As Object
        Get
            ' Constant answers read by the MDI frame: no cancel, printing allowed, no refresh,
            ' menu enabled.
            Return False
        End Get
    End Property

    Public ReadOnly Property CanBePrint() As Object Implements I_MdiDocument.CanBePrint
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property CanBeRefresh() As Object Implements I_MdiDocument.CanBeRefresh
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Does nothing.
    ''' </summary>
    Public Sub CancelDocument() Implements I_MdiDocument.CancelDocument

    End Sub

    Public ReadOnly Property MenuEnable() As Object Implements I_MdiDocument.MenuEnable
        Get
            Return True
        End Get
    End Property

    Public Sub PrintDocument() Implements I_MdiDocument.PrintDocument
        ' Controle selection Reception
        Dim ResteAfaire As Boolean
        Dim i As Integer
        Dim FEN_SelectOnlyReport As Frm_SelectOnlyReport
        Dim ReportSource As DataSet
        Dim selectedPrinter As String
        Dim rptDoc As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim FEN_RPT As FRM_Report
        Dim FEN_Erreur As FRM_Erreur

        ' Unsaved changes must be dealt with first: answering No abandons printing, and Yes saves
        ' with EnregistreReceipt(True), abandoning printing when the save fails.
        If Changement = True Then
            If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_Receipt"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                Exit Sub
            Else
                If EnregistreReceipt(True) = False Then Exit Sub
            End If
        End If

        ' Printing needs at least one grid row whose SELECTION cell is checked; otherwise only a
        ' warning is shown.
        ResteAfaire = False
        For i = 0 To FPS_RECEIPT_Sheet1.RowCount - 1
            If CBool(FPS_RECEIPT_Sheet1.Cells(i, SAVE_FPS_COL_RECEIPT_SELECTION).Value) = True Then
                ResteAfaire = True
                Exit For
            End If
        Next

        If ResteAfaire = True Then
            Try
                ' Selection du rapport à imprimer sous crystal
                FEN_SelectOnlyReport = New Frm_SelectOnlyReport("CheckListRecep")

                ' Continues only when the report dialog for "CheckListRecep" returns OK with a
                ' file name; cancelling skips printing without any message.
                If FEN_SelectOnlyReport.ShowDialog() = DialogResult.OK AndAlso FEN_SelectOnlyReport.FileName <> "" Then
                    DebutAttente()

                    ' Récupération du report
                    rptDoc = New CrystalDecisions.CrystalReports.Engine.ReportDocument
                    rptDoc.Load(FEN_SelectOnlyReport.FileName)

                    ' On recupere les infos sur la DN à exporter
                    ReportSource = webReceipt.getPrintInfosCheckList(Reception.IDReception)

                    ' On set la source de donnée du document
                    rptDoc.SetDataSource(ReportSource)

                    ' On recupère l'imprimante sur laquelle on veut imprimer
                    selectedPrinter = FEN_SelectOnlyReport.GetPrinter

                    ' No printer chosen means an on-screen preview in an MDI child viewer that
                    ' keeps the report document open; otherwise one copy of all pages (start and
                    ' end page 0) goes to the printer and the document is then closed and
                    ' disposed.
                    If selectedPrinter Is Nothing Then
                        ' Imprime sur l'écran
                        FEN_RPT = New FRM_Report(ressource.GetString("Title_ReceivingCheckList"))
                        FEN_RPT.MdiParent = Me.MdiParent
                        FEN_RPT.FenetreParent = Me
                        FEN_RPT.CRV_Viewer.ReportSource = rptDoc
                        ' Renseigne le nom de fichier lors d'un export
                        FEN_RPT.ExportFileName = Reception.Numero
                        FEN_RPT.Show()
                    Else
                        ' Imprime directement sur l'imprimante
                        rptDoc.PrintOptions.PrinterName = selectedPrinter
                        rptDoc.PrintToPrinter(1, False, 0, 0)
                        rptDoc.Close()
                        rptDoc.Dispose()
                    End If
                End If
                FEN_SelectOnlyReport.Dispose()
            Catch ex As Exception
                ' Any failure while loading, filling or printing the report is shown in FRM_Erreur
                ' with the message and stack trace.
                FEN_Erreur = New FRM_Erreur(ressource.GetString("Error_GettingReport"), ex.Message & Chr(13) & ex.StackTrace, ressource.GetString("Title_ReceivingCheckList"), FRM_Erreur.MessageErreurIcone.Error)
                FEN_Erreur.ShowDialog()
                FEN_Erreur.Dispose()
            End Try
        Else
            MessageBox.Show(ressource.GetString("Message_SelectOnePN"), ressource.GetString("Title_Receipt"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        ' Runs on every path that gets past the save question, including the warning and the
        ' cancelled dialog, although DebutAttente is only called after a report is chosen.
        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Does nothing; CanBeRefresh returns False.
    ''' </summary>
    Public Sub RefreshDocument() Implements I_MdiDocument.RefreshDocument

    End Sub

    ''' <summary>
    ''' Asks before saving only when there are changes; the result of EnregistreReceipt is not
    ''' checked here.
    ''' </summary>
    Public Sub SaveDocument() Implements I_MdiDocument.SaveDocument
        If Changement Then
            If MessageBox.Show(ressource.GetString("Question_Save"), _
                               ressource.GetString("Title_Receipt"), _
                               MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Question, _
                               MessageBoxDefaultButton.Button1) = DialogResult.Yes Then EnregistreReceipt(True)
        End If
    End Sub

    Public Sub CloseDocument() Implements I_MdiDocument.CloseDocument
        Me.Close()
    End Sub

#Region "menu contextuel onglet Other"

    ''' <summary>
    ''' Opens the manufacturer selector preset with the PN and the line's current idManufacturer; on
    ''' OK it stores the choice through webPN for the part reference and in the in-memory line, and
    ''' returns True. Cancelling changes nothing and returns False.
    ''' </summary>
    Private Function setManufacturer(ByVal idref, ByVal pn, ByVal indexLigne) As Boolean
        Dim dlg As New SPM.CacheTools.Tiers.DLG_TiersSelector(SPM.CacheTools.Tiers.DLG_TiersSelector.TypeTiers.Manufacturer, CStr(pn), Reception.Lignes(indexLigne).idManufacturer)
        If (dlg.ShowDialog() = DialogResult.OK) Then
            webPN.setManufacturer(idref, dlg.IDTiers)
            Reception.Lignes(indexLigne).idManufacturer = dlg.IDTiers
            Return True
        End If

        Return False
    End Function

    Private Sub CTXMNU_RECEIPT_SetManufacturer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_RECEIPT_SetManufacturer.Click
        ' Reads cells through FPS_COL_RECEIPT_IDPN, PN and INDEX, which
        ' AjouteColonnesCaracteristiques does not shift.
        Dim idref As Integer = FPS_RECEIPT_Sheet1.Cells(FPS_RECEIPT_Sheet1.ActiveRowIndex, FPS_COL_RECEIPT_IDPN).Value
        Dim pn As String = FPS_RECEIPT_Sheet1.Cells(FPS_RECEIPT_Sheet1.ActiveRowIndex, FPS_COL_RECEIPT_PN).Value
        Dim i As Integer
        Dim indexLigne As Object = FPS_RECEIPT_Sheet1.Cells(FPS_RECEIPT_Sheet1.ActiveRowIndex, FPS_COL_RECEIPT_INDEX).Value
        i = FPS_RECEIPT_Sheet1.ActiveRowIndex

        If (indexLigne = Nothing) Then indexLigne = -1
        While indexLigne < 0
            If (FPS_RECEIPT_Sheet1.Cells(i, FPS_COL_RECEIPT_INDEX).Value Is Nothing) Then
                indexLigne = i
            Else
                indexLigne = FPS_RECEIPT_Sheet1.Cells(i, FPS_COL_RECEIPT_INDEX).Value
            End If
            i += 1
        End While


        If (setManufacturer(idref, pn, indexLigne)) Then
            ' After a manufacturer is set, the note on the PN cell is removed.
            FPS_RECEIPT_Sheet1.Cells(FPS_RECEIPT_Sheet1.ActiveRowIndex, FPS_COL_RECEIPT_PN).Note = Nothing
        End If
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Dim indexLigne As Object
        Dim i As Integer

        indexLigne = FPS_RECEIPT_Sheet1.Cells(FPS_RECEIPT_Sheet1.ActiveRowIndex, FPS_COL_RECEIPT_INDEX).Value
        i = FPS_RECEIPT_Sheet1.ActiveRowIndex

        ' Same line resolution as in CTXMNU_RECEIPT_SetManufacturer_Click.
        If (indexLigne = Nothing) Then indexLigne = -1
        While indexLigne < 0
            If (FPS_RECEIPT_Sheet1.Cells(i, FPS_COL_RECEIPT_INDEX).Value Is Nothing) Then
                indexLigne = i
            Else
                indexLigne = FPS_RECEIPT_Sheet1.Cells(i, FPS_COL_RECEIPT_INDEX).Value
            End If
            i += 1
        End While

        Dim idReceiptLine As Integer = Reception.Lignes(indexLigne).IDLigne
        Dim pn As String = Reception.Lignes(indexLigne).PN
        ' Looks up the label of the line's receiving UOM in DonneesStandard.Uoms by id and takes
        ' the first matching row; with no match, indexing (0) throws.
        Dim uomRecep As String = CStr(CType(CType(Module1.DonneesStandard.Uoms, System.Data.DataTable).Select("id = " & CStr(Reception.Lignes(indexLigne).IDUOMReception))(0), DataRow)("libelle"))

        ' Opens a traceability window of type RF for the receipt line, given its ID, PN, the
        ' receipt number, the date picker value, the received quantity with its UOM label, and the
        ' SN and BN; it is attached to Module1.m_MDI rather than to this form's MdiParent.
        Dim frm_tracaNew As New frm_traca_new_RF( _
            frm_traca_new_RF.typeTraceability.RF _
            , idReceiptLine _
            , pn _
            , Reception.Numero _
            , DTP_DATE.Value _
            , Reception.Lignes(indexLigne).QteRecue _
            , uomRecep _
            , Reception.Lignes(indexLigne).SN _
            , Reception.Lignes(indexLigne).BN)

        frm_tracaNew.MdiParent = Module1.m_MDI
        frm_tracaNew.Show()
    End Sub

#End Region


    ''' <summary>
    ''' Opening modes given to Mode by other windows. CreateReqFromWorkOrder opens an empty
    ''' document in creation, which the caller then fills from a work order.
    ''' </summary>
    Public Enum eMode
        Consultation = SPM_Core.Module1.ModeOuverture.Consultation
        Modification = SPM_Core.Module1.ModeOuverture.Modification
        Creation = SPM_Core.Module1.ModeOuverture.Creation
        ''' <summary>
        ''' Shares the underlying value of Creation, so a Mode set to either one compares equal to
        ''' both and code cannot tell them apart by value.
        ''' </summary>
        CreateReqFromWorkOrder = SPM_Core.Module1.ModeOuverture.Creation
    End Enum
End Class
