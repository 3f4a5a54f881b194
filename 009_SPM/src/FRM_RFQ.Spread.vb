Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports TalvoVia

Partial Public Class FRM_RFQ
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "Initialisations"
    ''' <summary>
    ''' Sites de l'utilisateur et listes des combos du spread (devises, conditions, unités de délai).
    ''' </summary>
    Private Sub InitCombos()
        ' Each list below is loaded in its own Try block, so a failure shows an error dialog and
        ' the method carries on with the next list; a combo field whose load failed keeps whatever
        ' value it had before.
        Dim DS As DataSet
        Try
            ' The sites come from the web service for the current user and the current general
            ' RFQ; the site combo shows NOM and uses IDTIERS as its value.
            DS = webRFQ.getListeSites(User.IDUser, GeneralRFQ.IDGeneralRFQ)
            CBX_SITE.DisplayMember = "NOM"
            CBX_SITE.ValueMember = "IDTIERS"
            CBX_SITE.DataSource = DS.Tables(0)
        Catch ex As Exception
            Dim FRM_Err As New FRM_Erreur(ressource.GetString("Error_GettingSitesList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_SitesList"), FRM_Erreur.MessageErreurIcone.Error)
            FRM_Err.ShowDialog()
            FRM_Err.Dispose()
        End Try

        Try
            DS = webGeneralData.getListe(TalvoVia.RSGeneralData.TypeParametre.CodeDevise)
            ' The currency combo is built from a copy of the returned DataSet, while the condition
            ' combo below uses the DataSet as returned.
            ComboSpreadRFQCurrency = New CSpreadCombo(DS.Copy, -1)
        Catch ex As Exception
            Dim FRM_Err As New FRM_Erreur(ressource.GetString("Error_GettingCurrenciesList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_CurrenciesList"), FRM_Erreur.MessageErreurIcone.Error)
            FRM_Err.ShowDialog()
            FRM_Err.Dispose()
        End Try

        Try
            DS = webGeneralData.getListe(TalvoVia.RSGeneralData.TypeParametre.TypePaiement)
            ComboSpreadRFQCond = New CSpreadCombo(DS, -1)
        Catch ex As Exception
            Dim FRM_Err As New FRM_Erreur(ressource.GetString("Error_GettingCondList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_CondList"), FRM_Erreur.MessageErreurIcone.Error)
            FRM_Err.ShowDialog()
            FRM_Err.Dispose()
        End Try

        'Unités de délai, en jours
        Dim AL As New ArrayList
        ' Each item's value is the number of days in its unit: 1 for days, 7 for weeks, 30 for
        ' months and 365 for years.
        AL.AddRange(New ListItem() {New ListItem(ressource.GetString("Various_Days"), 1), _
                                    New ListItem(ressource.GetString("Various_Weeks"), 7), _
                                    New ListItem(ressource.GetString("Various_Months"), 30), _
                                    New ListItem(ressource.GetString("Various_Years"), 365)})
        ComboSpreadRFQLeadTimeUnit = New CSpreadCombo(AL, 1)
    End Sub
#End Region

#Region "Mise en forme"
    ''' <summary>
    ''' Only builds and returns a SpreadColumn from its arguments; nothing is applied to a sheet
    ''' here, InitSpreadDevisEtCommande does that with the whole array.
    ''' </summary>
    Private Shared Function ColonneRFQ(ByVal Titre As String, ByVal Largeur As Integer, ByVal Visible As Boolean, ByVal Type As ICellType, _
                                       ByVal Alignement As CellHorizontalAlignment, ByVal Verrouillee As Boolean) As SpreadColumn
        Dim Colonne As New SpreadColumn
        Colonne.HeaderText = Titre
        Colonne.Width = Largeur
        Colonne.Visible = Visible
        Colonne.CellType = Type
        Colonne.HAlign = Alignement
        Colonne.Locked = Verrouillee
        Return Colonne
    End Function

    ''' <summary>
    ''' Colonnes d'une feuille de lignes RFQ (celle de la fenêtre et celles des onglets fournisseurs) :
    ''' identifiants cachés, PN, caractéristiques, puis ce que le fournisseur renseigne, avec les combos
    ''' de devise, condition et unité de délai de la fenêtre (InitCombos).
    ''' </summary>
    Friend Sub MiseEnFormeSpreadRFQ(ByVal SheetView As SheetView)
        ' The array's upper bound is the fixed certification-button index plus the number of
        ' characteristics, leaving room for one column per characteristic.
        Dim Col(Constantes.FPS_COL_RFQ_CERTIFICATION_BUTTON + FPS_COL_RFQ_NBCHARACTERISTIC) As SpreadColumn
        Dim Gauche As CellHorizontalAlignment = CellHorizontalAlignment.Left
        Dim Droite As CellHorizontalAlignment = CellHorizontalAlignment.Right

        ' Technical identifier columns are hidden, numeric and locked, so the user never sees or
        ' edits them.
        For Each Cache As Integer In New Integer() {SAVE_FPS_COL_RFQ_INDEX, SAVE_FPS_COL_RFQ_IDLIGNE, SAVE_FPS_COL_RFQ_IDLIGNEPARENT, _
                                                    SAVE_FPS_COL_RFQ_IDPN, SAVE_FPS_COL_RFQ_IDVENDOR, SAVE_FPS_COL_RFQ_KIT, SAVE_FPS_COL_RFQ_IDKITPARENT}
            Col(Cache) = ColonneRFQ("", Constantes.FPS_COLWIDTH_ID, False, New NumberCellType, Gauche, True)
        Next
        Col(SAVE_FPS_COL_RFQ_SELECTION) = ColonneRFQ("", Constantes.FPS_COLWIDTH_SELECTION, True, New CheckBoxCellType, CellHorizontalAlignment.Center, False)
        Col(SAVE_FPS_COL_RFQ_PN) = ColonneRFQ(ressource.GetString("Header_PartNumber"), Constantes.FPS_COLWIDTH_PN, True, New TextCellType, Gauche, True)
        Col(SAVE_FPS_COL_RFQ_DESCRIPTION) = ColonneRFQ(ressource.GetString("Header_Description"), Constantes.FPS_COLWIDTH_DESCRIPTION, Constantes.FPS_COL_RFQ_DESCRIPTION_VISIBLE, New TextCellType, Gauche, True)
        Col(SAVE_FPS_COL_RFQ_TYPEALTERNATE) = ColonneRFQ(ressource.GetString("Header_TypeAlternate"), Constantes.FPS_COLWIDTH_TYPEALTERNATE, Constantes.FPS_COL_RFQ_TYPEALTERNATE_VISIBLE, New TextCellType, Gauche, True)
        ' One column per entry of TabCaracteristiques, titled with that characteristic's name; a
        ' list characteristic gets a combo of its allowed values, any other keeps a numeric cell.
        For i As Integer = 0 To FPS_COL_RFQ_NBCHARACTERISTIC - 1
            Dim Caracteristique As CCharacteristic = CType(TabCaracteristiques(i), CCharacteristic)
            Dim Type As ICellType = New NumberCellType
            If Caracteristique.Liste Then
                ' The combo items array has the same upper bound as the characteristic's values,
                ' so item j holds the ID and label of value j.
                Dim Valeurs(Caracteristique.Valeurs.GetUpperBound(0)) As ComboItem
                For j As Integer = 0 To Caracteristique.Valeurs.GetUpperBound(0)
                    Valeurs(j).m_ID = Caracteristique.Valeurs(j).IDValeur
                    Valeurs(j).m_Libelle = Caracteristique.Valeurs(j).Libelle
                Next
                Type = New CSpreadCombo(Valeurs, -1)
            End If
            ' Seules les caractéristiques de la ligne sont déverrouillées (AfficheInfosCommunesLigne).
            Col(SAVE_FPS_COL_RFQ_CHARACTERISTIC + i) = ColonneRFQ(Caracteristique.Caracteristique, Constantes.FPS_COLWIDTH_CHARACTERISTIC, Constantes.FPS_COL_RFQ_CHARACTERISTIC_VISIBLE, Type, Droite, True)
        Next
        ' From here the supplier's columns are mostly unlocked, and the combo fields filled by
        ' InitCombos are used as they stand, so every sheet formatted by this method shares the
        ' same combo objects.
        Col(SAVE_FPS_COL_RFQ_COND) = ColonneRFQ(ressource.GetString("Header_Cond"), Constantes.FPS_COLWIDTH_CD, True, ComboSpreadRFQCond, Gauche, False)
        Col(SAVE_FPS_COL_RFQ_QTY) = ColonneRFQ(ressource.GetString("Header_Qty"), Constantes.FPS_COLWIDTH_QTY, True, New NumberCellType With {.DecimalPlaces = 2}, Droite, False)
        Col(SAVE_FPS_COL_RFQ_VENDOR) = ColonneRFQ(ressource.GetString("Header_Vendor"), Constantes.FPS_COLWIDTH_THIRD, True, New TextCellType, Gauche, True)
        Col(SAVE_FPS_COL_RFQ_UOM) = ColonneRFQ(ressource.GetString("Header_UOM"), Constantes.FPS_COLWIDTH_UOM, Constantes.FPS_COL_RFQ_UOM_VISIBLE, Nothing, Gauche, False)
        Col(SAVE_FPS_COL_RFQ_UNITPRICE) = ColonneRFQ(ressource.GetString("Header_UnitPrice"), Constantes.FPS_COLWIDTH_PRICE, Constantes.FPS_COL_RFQ_UNITPRICE_VISIBLE, PriceCell, Droite, False)
        Col(SAVE_FPS_COL_RFQ_CURRENCY) = ColonneRFQ("", Constantes.FPS_COLWIDTH_CURRENCY, Constantes.FPS_COL_RFQ_UNITPRICE_VISIBLE, ComboSpreadRFQCurrency, Gauche, False)
        Col(SAVE_FPS_COL_RFQ_MOQ) = ColonneRFQ(ressource.GetString("Header_MOQ"), Constantes.FPS_COLWIDTH_QTY, Constantes.FPS_COL_RFQ_MOQ_VISIBLE, New NumberCellType, Droite, False)
        Col(SAVE_FPS_COL_RFQ_MIN) = ColonneRFQ(ressource.GetString("Header_MinQty"), Constantes.FPS_COLWIDTH_QTY, Constantes.FPS_COL_RFQ_MIN_VISIBLE, New NumberCellType, Droite, False)
        Col(SAVE_FPS_COL_RFQ_MAX) = ColonneRFQ(ressource.GetString("Header_MaxQty"), Constantes.FPS_COLWIDTH_QTY, Constantes.FPS_COL_RFQ_MAX_VISIBLE, New NumberCellType, Droite, False)
        Col(SAVE_FPS_COL_RFQ_LEADTIME) = ColonneRFQ(ressource.GetString("Header_LeadTime"), Constantes.FPS_COLWIDTH_LEADTIME, Constantes.FPS_COL_RFQ_LEADTIME_VISIBLE, New NumberCellType With {.DecimalPlaces = 0}, CellHorizontalAlignment.Center, False)
        Col(SAVE_FPS_COL_RFQ_LEADTIMEUNIT) = ColonneRFQ("", Constantes.FPS_COLWIDTH_LEADTIMEUNIT, Constantes.FPS_COL_RFQ_LEADTIME_VISIBLE, ComboSpreadRFQLeadTimeUnit, Gauche, False)
        ' A single button cell type showing "..." serves both the costs button and the
        ' certification button columns.
        Dim Bouton As New ButtonCellType
        Bouton.Text = "..."
        ' Costs and their currency are locked; only the button column next to them accepts clicks.
        Col(SAVE_FPS_COL_RFQ_COSTS) = ColonneRFQ(ressource.GetString("Header_Costs"), Constantes.FPS_COLWIDTH_PRICE, Constantes.FPS_COL_RFQ_COSTS_VISIBLE, PriceCell, Droite, True)
        Col(SAVE_FPS_COL_RFQ_COSTS_CURRENCY) = ColonneRFQ("", Constantes.FPS_COLWIDTH_CURRENCY, Constantes.FPS_COL_RFQ_COSTS_VISIBLE, New TextCellType, Gauche, True)
        Col(SAVE_FPS_COL_RFQ_COSTS_BUTTON) = ColonneRFQ("", Constantes.FPS_COLWIDTH_BUTTON, Constantes.FPS_COL_RFQ_COSTS_VISIBLE, Bouton, CellHorizontalAlignment.Center, False)
        Col(SAVE_FPS_COL_RFQ_CERTIFICATION) = ColonneRFQ(ressource.GetString("Header_Certification"), Constantes.FPS_COLWIDTH_CERTIFICATION, Constantes.FPS_COL_RFQ_CERTIFICATION_VISIBLE, New GeneralCellType, CellHorizontalAlignment.Center, True)
        Col(SAVE_FPS_COL_RFQ_CERTIFICATION_BUTTON) = ColonneRFQ("", Constantes.FPS_COLWIDTH_BUTTON, Constantes.FPS_COL_RFQ_CERTIFICATION_VISIBLE, Bouton, CellHorizontalAlignment.Center, False)

        'Groupes de colonnes repliables : description du PN, puis les conditions du fournisseur
        Dim Groupes As New ArrayList
        ' Each group is a start column and a width; 3 + NBCHARACTERISTIC counts three columns plus
        ' one per characteristic, so with 4 characteristics the group is 7 columns wide.
        Groupes.Add(New Integer() {SAVE_FPS_COL_RFQ_PN, 3 + FPS_COL_RFQ_NBCHARACTERISTIC})
        ' Width is end minus start plus one, so the group runs from MOQ through the certification
        ' button inclusive.
        Groupes.Add(New Integer() {SAVE_FPS_COL_RFQ_MOQ, SAVE_FPS_COL_RFQ_CERTIFICATION_BUTTON - SAVE_FPS_COL_RFQ_MOQ + 1})
        ' The column array and the groups are handed over together; the spans below are set after
        ' this call, on the header row 0 of the sheet it configures.
        InitSpreadDevisEtCommande(SheetView, Col, Groupes, 0, OperationMode.ExtendedSelect)

        ' Merged headers: unit price covers price and currency, lead time covers value and unit,
        ' costs covers amount, currency and button (3), certification covers text and button.
        SheetView.ColumnHeader.Cells(0, SAVE_FPS_COL_RFQ_UNITPRICE).ColumnSpan = 2
        SheetView.ColumnHeader.Cells(0, SAVE_FPS_COL_RFQ_LEADTIME).ColumnSpan = 2
        SheetView.ColumnHeader.Cells(0, SAVE_FPS_COL_RFQ_COSTS).ColumnSpan = 3
        SheetView.ColumnHeader.Cells(0, SAVE_FPS_COL_RFQ_CERTIFICATION).ColumnSpan = 2
    End Sub
#End Region

    ''' <summary>
    ''' Un onglet fournisseur garde des changements non enregistrés.
    ''' </summary>
    Private Function isDocModified() As Boolean
        ' The loop starts at 1, so the first tab is never checked; each later tab's first control
        ' is cast to CTabRFQ, and CType throws if it is anything else.
        For i As Integer = 1 To TAB_RFQ.TabPages.Count - 1
            ' Returns on the first tab reporting a change, so later tabs are not examined.
            If CType(TAB_RFQ.TabPages(i).Controls(0), CTabRFQ).GetSetChangementRFQ Then Return True
        Next
        ' Reached when there is no tab beyond the first or none of them reports a change.
        Return False
    End Function

End Class
