Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports TalvoVia

Partial Public Class CTabRFQ
    Inherits System.Windows.Forms.UserControl

#Region "Enumérations"
    ''' <summary>
    ''' Statuts de la demande fournisseur (DEVISFOUR.IDSTATUT) testés par l'onglet.
    ''' </summary>
    Private Enum eStatut
        ''' <summary>
        ''' Values come straight from Statut.RFQ, so they compare with RFQ.InfosStatut.IDStatut
        ''' without any conversion.
        ''' </summary>
        DEMANDE_DEVIS = Global.TalvoVia.Statut.RFQ.EnCours
        DEMANDE_VALIDATION = Global.TalvoVia.Statut.RFQ.EnAttenteDeValidation
    End Enum

    ''' <summary>
    ''' Rang d'un commentaire de ligne : 0 pour le commentaire général de la ligne.
    ''' </summary>
    Private Enum eTypeLigneRFQ
        GENERAL = 0
    End Enum

    ''' <summary>
    ''' Valeur des combos du spread sans élément choisi (comme InitLigneRFQ de FRM_RFQ).
    ''' </summary>
    Private Enum eConditionerRef
        OBSOLETE = -1
    End Enum
    Private Enum eUnite
        OBSOLETE = -1
    End Enum
    Private Enum eDevise
        OBSOLETE = -1
    End Enum
    Private Enum eLeadTimeUnit
        OBSOLETE = -1
    End Enum
#End Region

#Region "Mise en forme"
    ''' <summary>
    ''' Les feuilles de l'onglet ont les colonnes de la fenêtre principale, avec les combos de
    ''' l'onglet.
    ''' </summary>
    Private Sub MiseEnFormeSpreadRFQ(ByVal SheetView As SheetView)
        ' The main window applies its column layout first. InitComboSpread runs only once
        ' InitCombos has created ComboSpreadRFQCurrency, so a sheet formatted before that, or
        ' after the currency list failed to load, gets only the main window's formatting.
        If FormPrincipale IsNot Nothing Then FormPrincipale.MiseEnFormeSpreadRFQ(SheetView)
        If ComboSpreadRFQCurrency IsNot Nothing Then InitComboSpread(SheetView)
    End Sub
#End Region

#Region "Affichage des lignes"
    ''' <summary>
    ''' Insère la ligne d'interchange à sa place (par Rang), sous sa ligne principale, et la regroupe
    ''' avec l'interchange de même PN affiché juste au-dessus.
    ''' </summary>
    Private Sub AfficheLigneInterchange(ByVal indexLigne As Integer, ByRef SheetView As SheetView, ByVal LigneAAfficher As Boolean)
        ' The new row goes before the first row whose line has an equal or higher Rang, skipping
        ' group rows (INDEX -1). With rows of Rang 1, 2 and 4 and no group row, a line of Rang 3
        ' lands at row 2. If no row qualifies, it is appended at RowCount.
        Dim IndexRow As Integer = 0
        While IndexRow <> SheetView.RowCount
            If SheetView.Cells(IndexRow, SAVE_FPS_COL_RFQ_INDEX).Value = -1 Then
                IndexRow += 1
            ElseIf LignesRFQ(CInt(SheetView.Cells(IndexRow, SAVE_FPS_COL_RFQ_INDEX).Value)).Rang < LignesRFQ(indexLigne).Rang Then
                IndexRow += 1
            Else
                ' When that row is the first member just under a group row, the insertion point
                ' moves up onto the group row, so the new line does not come between the group row
                ' and its members.
                If LigneSplit(IndexRow, SheetView) AndAlso LigneGroupe(IndexRow - 1, SheetView) Then IndexRow -= 1
                Exit While
            End If
        End While

        SheetView.Rows.Add(IndexRow, 1)
        ' Visibility is set before grouping; when the line joins a group, it is overwritten below
        ' to follow the group.
        SheetView.Rows(IndexRow).Visible = LigneAAfficher
        SheetView.Rows(IndexRow).BackColor = Constantes.K_COLOR_SPREAD_ALTERNATEROWBACKCOLOR
        SheetView.Cells(IndexRow, SAVE_FPS_COL_RFQ_IDLIGNEPARENT).Value = LignesRFQ(indexLigne).RangParent
        ' The four leading spaces indent the interchange PN under its main line, as
        ' AfficheInfosLigneGroupe does for an interchange group row.
        SheetView.Cells(IndexRow, SAVE_FPS_COL_RFQ_PN).Value = Space(4) & LignesRFQ(indexLigne).PN
        SheetView.Rows(IndexRow).Border = BordureFineTop
        AfficheInfosCommunesLigne(indexLigne, IndexRow, SheetView)

        'Regroupement avec l'interchange de même PN au-dessus
        If IndexRow > 0 AndAlso Not LigneGroupe(IndexRow - 1, SheetView) AndAlso LigneInterchange(IndexRow - 1, SheetView) AndAlso _
           LignesRFQ(CInt(SheetView.Cells(IndexRow - 1, SAVE_FPS_COL_RFQ_INDEX).Value)).PN = LignesRFQ(indexLigne).PN Then
            ' The row above already belongs to a group. The code walks up past its members to the
            ' group row, widens by one both the selection span that starts on the first member and
            ' the group row's header span, and copies the member's visibility so a collapsed group
            ' stays collapsed.
            If LigneSplit(IndexRow - 1, SheetView) Then
                Dim IndexRowGroupe As Integer = IndexRow - 1
                While LigneSplit(IndexRowGroupe, SheetView)
                    IndexRowGroupe -= 1
                End While
                SheetView.Cells(IndexRowGroupe + 1, SAVE_FPS_COL_RFQ_SELECTION).RowSpan += 1
                SheetView.RowHeader.Cells(IndexRowGroupe, 0).RowSpan += 1
                SheetView.Rows(IndexRow).Visible = SheetView.Rows(IndexRow - 1).Visible
            Else
                ' No group exists yet, so a group row spanning three rows is inserted above the
                ' earlier interchange, which pushes the new line down by one. With the earlier
                ' interchange at row 5 and the new line at row 6, the group row takes row 5, the
                ' members move to rows 6 and 7, and rows 6 and 7 start hidden.
                AfficheLigneGroupe(IndexRow - 1, SheetView, 3)
                IndexRow += 1
                ' The group row takes its PN and other shown values from the new line. The first
                ' member's selection cell then spans both members, across the columns before the
                ' characteristics.
                AfficheInfosLigneGroupe(indexLigne, IndexRow - 2, SheetView)
                SheetView.AddSpanCell(IndexRow - 1, SAVE_FPS_COL_RFQ_SELECTION, 2, SAVE_FPS_COL_RFQ_CHARACTERISTIC - SAVE_FPS_COL_RFQ_SELECTION)
                AfficheLigneSplit(IndexRow - 1, SheetView)
            End If
            ' In either case the new line becomes a member, so its PN, selection and description
            ' are cleared and shown once by the group row.
            AfficheLigneSplit(IndexRow, SheetView)
        End If
    End Sub

    ''' <summary>
    ''' Ajoute la ligne de groupe au-dessus de indexLigne ; les RowSpan - 1 lignes du groupe sont
    ''' repliées sous elle.
    ''' </summary>
    Private Sub AfficheLigneGroupe(ByVal indexLigne As Integer, ByRef SheetView As SheetView, ByVal RowSpan As Integer)
        SheetView.Rows.Add(indexLigne, 1)
        ' The group row takes the interchange colour when its first member is an interchange,
        ' otherwise the main PN colour.
        If LigneInterchange(indexLigne + 1, SheetView) Then
            SheetView.Rows(indexLigne).BackColor = Constantes.K_COLOR_SPREAD_ALTERNATEROWBACKCOLOR
        Else
            SheetView.Rows(indexLigne).BackColor = Constantes.K_COLOR_SPREAD_MAINPNROWBACKCOLOR
        End If
        ' Only the selection cell stays editable on the group row.
        SheetView.Rows(indexLigne).Locked = True
        SheetView.Cells(indexLigne, SAVE_FPS_COL_RFQ_SELECTION).Locked = False
        SheetView.Rows(indexLigne).Border = SheetView.Rows(indexLigne + 1).Border
        ' Members are hidden when the group is created, so a new group starts collapsed. Math.Min
        ' keeps the range inside the sheet when fewer rows follow.
        SheetView.Rows(indexLigne + 1, Math.Min(indexLigne + RowSpan - 1, SheetView.RowCount - 1)).Visible = False
        SheetView.RowHeader.Cells(indexLigne, 0).CellType = getRowHeader(Nothing, "Collapse")
        SheetView.RowHeader.Cells(indexLigne, 0).RowSpan = RowSpan
    End Sub

    ''' <summary>
    ''' Informations de la ligne de groupe (INDEX -1 : aucune ligne derrière).
    ''' </summary>
    Private Sub AfficheInfosLigneGroupe(ByVal indexLigne As Integer, ByVal indexSpread As Integer, ByRef SheetView As SheetView)
        ' LigneInterchange is called here with a line index into LignesRFQ, not a grid row.
        If LigneInterchange(indexLigne) Then
            SheetView.Cells(indexSpread, SAVE_FPS_COL_RFQ_IDLIGNEPARENT).Value = LignesRFQ(indexLigne).RangParent
            SheetView.Cells(indexSpread, SAVE_FPS_COL_RFQ_PN).Value = Space(4) & LignesRFQ(indexLigne).PN
        Else
            SheetView.Cells(indexSpread, SAVE_FPS_COL_RFQ_PN).Value = LignesRFQ(indexLigne).PN
        End If
        ' The insertion loop of AfficheLigneInterchange skips rows holding -1, so a group row
        ' never takes part in the Rang ordering.
        SheetView.Cells(indexSpread, SAVE_FPS_COL_RFQ_INDEX).Value = -1
        SheetView.Cells(indexSpread, SAVE_FPS_COL_RFQ_IDPN).Value = LignesRFQ(indexLigne).IDPN
        SheetView.Cells(indexSpread, SAVE_FPS_COL_RFQ_IDKITPARENT).Value = LignesRFQ(indexLigne).RangKitParent
        SheetView.Cells(indexSpread, SAVE_FPS_COL_RFQ_KIT).Value = LignesRFQ(indexLigne).Kit
        SheetView.Cells(indexSpread, SAVE_FPS_COL_RFQ_DESCRIPTION).Value = LignesRFQ(indexLigne).Description
        SheetView.Cells(indexSpread, SAVE_FPS_COL_RFQ_TYPEALTERNATE).Value = LignesRFQ(indexLigne).TypeInterchange
    End Sub

    ''' <summary>
    ''' Vider le PN fait de la ligne une ligne du groupe (LigneSplit).
    ''' </summary>
    Private Sub AfficheLigneSplit(ByVal indexLigne As Integer, ByRef SheetView As SheetView)
        ' Only these three cells are cleared; INDEX and the identifier cells still tie the member
        ' row to its line in LignesRFQ.
        SheetView.Cells(indexLigne, SAVE_FPS_COL_RFQ_SELECTION).ResetValue()
        SheetView.Cells(indexLigne, SAVE_FPS_COL_RFQ_PN).ResetValue()
        SheetView.Cells(indexLigne, SAVE_FPS_COL_RFQ_DESCRIPTION).ResetValue()
        SheetView.Rows(indexLigne).Border = BordureFineTop
    End Sub

    ''' <summary>
    ''' Copie dans la ligne du spread les informations de la ligne de RFQ (identifiants, valeurs
    ''' saisies, frais, caractéristiques, certification).
    ''' </summary>
    Private Sub AfficheInfosCommunesLigne(ByVal IndexLigne As Integer, ByVal IndexSpread As Integer, ByVal SheetView As SheetView)
        Dim Ligne As TalvoVia.CLigneRFQ = LignesRFQ(IndexLigne)
        Dim ComboUOM As CSpreadCombo = Nothing
        ' Each row gets its own UOM combo built from its line's UOM list, in the same order, which
        ' lets getIndexFromValue below index Ligne.UOM directly. Without a list, the cell keeps
        ' the column's cell type.
        If Ligne.UOM IsNot Nothing Then
            Dim ArrayUOM(Ligne.UOM.GetUpperBound(0)) As ComboItem
            For indexUOM As Integer = 0 To Ligne.UOM.GetUpperBound(0)
                ArrayUOM(indexUOM).m_ID = Ligne.UOM(indexUOM).IDUOM
                ArrayUOM(indexUOM).m_Libelle = Ligne.UOM(indexUOM).UOM
            Next indexUOM
            ComboUOM = New CSpreadCombo(ArrayUOM, -1)
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_UOM).CellType = ComboUOM
        End If
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_INDEX).Value = IndexLigne
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_IDLIGNE).Value = Ligne.IDLigne
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_IDVENDOR).Value = Ligne.IDFournisseur
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_IDPN).Value = Ligne.IDPN
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_IDKITPARENT).Value = Ligne.RangKitParent
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_KIT).Value = Ligne.Kit
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_DESCRIPTION).Value = Ligne.Description
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_TYPEALTERNATE).Value = Ligne.TypeInterchange
        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_VENDOR).Value = Ligne.Origine
        ' A zero value leaves its cell empty instead of showing 0.
        If Ligne.IDCond <> 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_COND).Value = Ligne.IDCond
        If Ligne.Qte <> 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_QTY).Value = Ligne.Qte
        If Ligne.IDUOM <> 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_UOM).Value = Ligne.IDUOM
        If Ligne.PrixUnitaire <> 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_UNITPRICE).Value = Ligne.PrixUnitaire
        If Ligne.IDDevise <> 0 Then
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_CURRENCY).Value = Ligne.IDDevise
            ' This needs InitCombos to have created ComboSpreadRFQCurrency. SearchValue looks up
            ' the entry for the currency ID to fill the costs currency column.
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_COSTS_CURRENCY).Value = ComboSpreadRFQCurrency.SearchValue(Ligne.IDDevise)
        End If
        If Ligne.Delais <> 0 Then
            ' Delais is held in days and shown as an amount of the unit picked by getLeadTimeUnit,
            ' one of the lead time combo values of 1, 7, 30 or 365 days. If it picks 30 for a
            ' Delais of 60, the cells show months and 2. The division is floating-point, so a unit
            ' that does not divide Delais evenly gives a fraction.
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_LEADTIMEUNIT).Value = getLeadTimeUnit(Ligne.Delais)
            SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_LEADTIME).Value = Ligne.Delais / getLeadTimeUnit(Ligne.Delais)
        End If
        If Ligne.MOQ <> 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_MOQ).Value = Ligne.MOQ
        If Ligne.MinQte <> 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_MIN).Value = Ligne.MinQte
        If Ligne.MaxQte <> 0 Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_MAX).Value = Ligne.MaxQte
        ' Costs are worked out once quantity, price and currency are in the cells. The sheet is
        ' passed as its position in FPS_RFQ.
        CalculMontantFrais(IndexLigne, IndexSpread, FPS_RFQ.Sheets.IndexOf(SheetView))

        ' Each characteristic is written into the column with the same ID among the main window's
        ' characteristics, up to FPS_COL_RFQ_NBCHARACTERISTIC columns. A matched cell is unlocked
        ' even when its value is Nothing, and characteristics with no column are not shown.
        If Ligne.Caracteristiques IsNot Nothing AndAlso FormPrincipale IsNot Nothing Then
            For indexCaract As Integer = 0 To Ligne.Caracteristiques.GetUpperBound(0)
                For IndexCaracSpread As Integer = 0 To Math.Min(FormPrincipale.GetNbCaracteristiques, FPS_COL_RFQ_NBCHARACTERISTIC) - 1
                    If FormPrincipale(IndexCaracSpread).IDCaracteristique = Ligne.Caracteristiques(indexCaract).Caracteristique.IDCaracteristique Then
                        If Not Ligne.Caracteristiques(indexCaract).Valeur = Nothing Then SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_CHARACTERISTIC + IndexCaracSpread).Text = Ligne.Caracteristiques(indexCaract).Valeur
                        SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_CHARACTERISTIC + IndexCaracSpread).Locked = False
                    End If
                Next
            Next indexCaract
        End If

        'Unité divisible?
        If ComboUOM IsNot Nothing AndAlso SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_UOM).Value <> 0 Then
            Dim IndexUOM As Integer = ComboUOM.getIndexFromValue(CInt(SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_UOM).Value))
            If IndexUOM <> -1 Then
                Dim cellType As New NumberCellType
                ' A divisible unit allows two decimals. Otherwise the quantity is rounded with
                ' CInt, which rounds halves to even (2.5 gives 2, 3.5 gives 4), and an empty
                ' quantity becomes 0.
                If Ligne.UOM(IndexUOM).Divisible Then
                    cellType.DecimalPlaces = 2
                Else
                    cellType.DecimalPlaces = 0
                    SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_QTY).Value = CInt(SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_QTY).Value)
                End If
                SheetView.Cells(IndexSpread, SAVE_FPS_COL_RFQ_QTY).CellType = cellType
            End If
        End If
        AfficheCertifications(FPS_RFQ.Sheets.IndexOf(SheetView), IndexSpread)
    End Sub
#End Region

#Region "Enregistrement"
    ''' <summary>
    ''' Avant l'envoi : les champs d'un onglet affiché passent dans la RFQ, une copie (RFQ et états
    ''' des contacts) est gardée pour revenir en arrière, et seuls les contacts changés sont envoyés.
    ''' </summary>
    Public Sub PrepareEnregistrement(ByVal OngletAffiche As Boolean)
        ' The controls are copied into RFQ only when the tab has been displayed; otherwise RFQ
        ' keeps its current values.
        If OngletAffiche Then MiseAJourClasseRFQ()
        ' The copies must be taken before RFQ.Contact is trimmed below, because both restore
        ' methods put RFQSave back as RFQ. One of them must follow every call, or RFQ keeps only
        ' the sent contacts.
        RFQSave = CopyObject(RFQ)
        EtatsContactsSave = CopyObject(EtatsContacts)
        If RFQ.Contact IsNot Nothing AndAlso EtatsContacts IsNot Nothing Then
            Dim Envoyes As New List(Of Third.CContact)
            For i As Integer = 0 To RFQ.Contact.GetUpperBound(0)
                ' A contact is sent when it has no recorded state or its state is not Inchange.
                ' With three contacts in states Inchange, Change, Inchange, only the second is
                ' sent; with no state array at all, every contact stays.
                If i > EtatsContacts.GetUpperBound(0) OrElse EtatsContacts(i) <> Etat.Inchange Then Envoyes.Add(RFQ.Contact(i))
            Next
            ' Nothing, rather than an empty array, is sent when no contact changed.
            RFQ.Contact = If(Envoyes.Count = 0, Nothing, Envoyes.ToArray)
        End If
    End Sub

    ''' <summary>
    ''' Après un enregistrement provisoire réussi : la RFQ complète revient, tout est inchangé.
    ''' </summary>
    Public Sub RestaurationEnregistrementProvisoire()
        ' The full contact list comes back with RFQSave. ReDim without Preserve gives every
        ' contact the enum's default state.
        RFQ = RFQSave
        If RFQ.Contact IsNot Nothing Then
            ReDim EtatsContacts(RFQ.Contact.GetUpperBound(0))
        Else
            EtatsContacts = Nothing
        End If
        ' Clearing the flags marks the request as saved. ReinitEtatsOnglets makes the contacts and
        ' address tabs reload from the service the next time they are shown.
        Changement = False
        ChangementContact = False
        ChangementCoord = False
        ReinitEtatsOnglets()
    End Sub

    ''' <summary>
    ''' Après un échec : la RFQ et les états d'avant l'enregistrement reviennent.
    ''' </summary>
    Public Sub RestaurationErreurEnregistrement()
        ' The change flags are left set, so the pending changes can still be saved again.
        RFQ = RFQSave
        EtatsContacts = EtatsContactsSave
    End Sub

    ''' <summary>
    ''' Les onglets contacts et adresse seront relus à leur prochain affichage.
    ''' </summary>
    Public Sub ReinitEtatsOnglets()
        TABCONTACTDejaActive = False
        TABADDRESSDejaActive = False
    End Sub
#End Region

#Region "Propriétés"
    ''' <summary>
    ''' La fenêtre RFQ qui porte l'onglet ; les colonnes suivent ses caractéristiques.
    ''' </summary>
    Public WriteOnly Property SetFormPrincipale() As FRM_RFQ
        Set(ByVal value As FRM_RFQ)
            FormPrincipale = value
            ' InitConstantes is skipped for Nothing; with no window, MiseEnFormeSpreadRFQ and the
            ' characteristic columns leave the window out.
            If value IsNot Nothing Then InitConstantes()
        End Set
    End Property

    Public Property GetSetInfosRFQ() As TalvoVia.CRFQ
        Get
            Return RFQ
        End Get
        Set(ByVal value As TalvoVia.CRFQ)
            RFQ = value
        End Set
    End Property

    ''' <summary>
    ''' RFQ must already exist, since only its ID changes. AfficheInfosContact and AfficheInfosCoord
    ''' read from the service only when that ID is not 0.
    ''' </summary>
    Public WriteOnly Property SetIDRFQ() As Integer
        Set(ByVal value As Integer)
            RFQ.IDRFQ = value
        End Set
    End Property

    ''' <summary>
    ''' Les lignes de la demande (celles de la fenêtre principale) ; l'onglet se réaffichera.
    ''' </summary>
    Public Property GetSetLignesRFQ() As TalvoVia.CLigneRFQ()
        Get
            Return LignesRFQ
        End Get
        Set(ByVal value As TalvoVia.CLigneRFQ())
            ' Grid rows refer to positions in this array through their INDEX column, so a new
            ' array means the rows must be rebuilt, which RefreshNeeded requests.
            LignesRFQ = value
            RefreshNeeded = True
        End Set
    End Property
#End Region

End Class
