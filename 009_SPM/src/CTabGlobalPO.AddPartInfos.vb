' Adds the supplier offer chosen in an FRM_POInfos dialog to the purchase-order spread sheet. It
' either fills a blank row's own line in place or appends new CLignePO entries to GeneralPO.Lignes
' and displays them. AjouteInfosPN first reads the part number, description and interchange type
' from the clicked row. It then looks for an existing row of the same part with the same
' condition, unit and certification type, preferring one with the same vendor, to serve as copy
' source and insertion point. When none exists for a main line, the part's interchange lines are
' fetched from the web service, ranked consecutively and appended as a block; UpdateOnglet and
' SetRefreshNeeded always run last.
Imports System.Math
Imports FarPoint.Win.Spread
Imports System.Drawing
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Imports SPM_Core
Imports System.Windows
Imports SPM.COFFILES

Partial Public Class CTabGlobalPO
    Inherits System.Windows.Forms.UserControl

#Region "Variables"


#End Region

#Region "Fonctions"

#Region "CTabGlobalPO_AjoutLigne "

    ''' <summary>
    ''' Only the first entry of the dialog's GetInfosPN list is used; by the assignments below its
    ''' indices hold vendor ID (0), origin (1), condition ID (2), condition (3), unit ID (4), unit
    ''' (5), unit price (6), currency ID (7), currency (8), lead time (9), MOQ (10), MOV (11), MLV
    ''' (12) and certification (13). sender must be an FRM_POInfos or the CType calls throw.
    ''' </summary>
    Public Sub AjouteInfosPN(ByVal sender As Object)

        ' Raised before any change to the grid or the line array and lowered again on both exits,
        ' the normal end and the web-service failure.
        ChargementEnCours = True

        Dim InfosPN() As TalvoVia.CLignePO
        Dim PremiereLigneDispo As Integer

        'informations de la NC
        Dim NC As ArrayList = CType(sender, FRM_POInfos).GetInfosPN
        'index de la ligne dans le spread ou il faut inserer les informations de la NC
        Dim IndexLigneSplitQuestionnement As Integer = CType(sender, FRM_POInfos).IndexLigneSpread


        Dim IDNC As Integer
        Dim Description As String
        Dim TypeInterchange As String
        Dim Ligne As Integer
        Dim FPS As FarPoint.Win.Spread.SheetView
        Dim DernierIDLigne As Integer
        Dim RangPremiereLigne As Integer
        Dim LigneOriginale As Integer
        Dim LigneACopierApres As Integer
        Dim DerniereLigneAfficheeAvantTriage As Integer
        Dim LignePrincipaleTrouvee As Boolean
        Dim ii As Integer
        Dim PNLigneSplit As String
        Dim NumeroRangParent As Integer
        Dim LigneAjoutee As Integer
        Dim i As Integer
        Dim DebutProdLine As Integer
        Dim NoInfo As Integer

        ' Sheet and row both come from the dialog, so the dialog must still carry the indices of
        ' the row it was opened from when this runs.
        FPS = Me.FPS_PO.Sheets(CType(sender, FRM_POInfos).IndexSheetView)
        IDNC = CInt(FPS.Cells(IndexLigneSplitQuestionnement, SAVE_FPS_COL_PO_PN_IDPN).Value)

        If LigneSplit(IndexLigneSplitQuestionnement, FPS) Then
            'pn du ligne split
            i = IndexLigneSplitQuestionnement
            ' Climbs past the contiguous split rows; i stops on the first non-split row above, so
            ' i + 1 is the topmost split row of the run, whose PN, description and interchange
            ' type the new line inherits.
            While LigneSplit(i, FPS)
                i -= 1
            End While
            PNLigneSplit = LTrim(CStr(FPS.Cells(i + 1, SAVE_FPS_COL_PO_PN_PN).Value))
            Description = CStr(FPS.Cells(i + 1, SAVE_FPS_COL_PO_PN_DESCRIPTION).Value)
            TypeInterchange = CStr(FPS.Cells(i + 1, SAVE_FPS_COL_PO_PN_TYPEALTERNATE).Value)
        Else
            PNLigneSplit = LTrim(CStr(FPS.Cells(IndexLigneSplitQuestionnement, SAVE_FPS_COL_PO_PN_PN).Value))   'pour l'instant pn de la ligne principale
            Description = CStr(FPS.Cells(IndexLigneSplitQuestionnement, SAVE_FPS_COL_PO_PN_DESCRIPTION).Value)
            TypeInterchange = CStr(FPS.Cells(IndexLigneSplitQuestionnement, SAVE_FPS_COL_PO_PN_TYPEALTERNATE).Value)
        End If

        ' Stays -1 unless the interchange search below finds a parent row; -1 means no RangParent
        ' is set on the new line.
        NumeroRangParent = -1


        ' Group rows are skipped before their index cell is read elsewhere in this method, so the
        ' line lookup moves to the row right below; IDNC was already read from the clicked row.
        If LigneGroupe(IndexLigneSplitQuestionnement, FPS) Then
            IndexLigneSplitQuestionnement = IndexLigneSplitQuestionnement + 1
        End If
        ' Whether the clicked row holds a main line decides which of the two searches below runs
        ' and which display routine is used later.
        LignePrincipaleTrouvee = LignePrincipale(GeneralPO.Lignes(CInt(FPS.Cells(IndexLigneSplitQuestionnement, SAVE_FPS_COL_PO_PN_INDEX).Value)))

        'recherche de la ligne ou est copiee les infos 
        'l'on cherche tout d'abord une ligne identique avec meme fournisseur puis meme condtionnement, meme uom
        LigneACopierApres = -1
        LigneOriginale = -1
        DernierIDLigne = -1
        If LignePrincipaleTrouvee Then
            ' Scans the whole sheet; since later matches overwrite earlier ones, LigneACopierApres
            ' ends on the last matching row and LigneOriginale on the last one that also has the
            ' dialog's vendor. Example: matches on rows 3 and 9 with that vendor only on row 3
            ' give a copy source of row 3.
            For Ligne = 0 To FPS.RowCount - 1
                If Not LigneGroupe(Ligne, FPS) AndAlso LignePrincipale(GeneralPO.Lignes(CInt(FPS.Cells(Ligne, SAVE_FPS_COL_PO_PN_INDEX).Value))) AndAlso FPS.Cells(Ligne, SAVE_FPS_COL_PO_PN_IDPN).Value = IDNC AndAlso FPS.Cells(Ligne, SAVE_FPS_COL_PO_PN_IDCOND).Value = NC(0)(2) AndAlso FPS.Cells(Ligne, SAVE_FPS_COL_PO_PN_IDUOM).Value = NC(0)(4) AndAlso TalvoVia.CCert.TypeEquals(GeneralPO.Lignes(CInt(FPS.Cells(Ligne, SAVE_FPS_COL_PO_PN_INDEX).Value)).Certif, NC(0)(13)) Then
                    LigneACopierApres = Ligne
                    If FPS.Cells(Ligne, SAVE_FPS_COL_PO_PN_IDVENDOR).Value = NC(0)(0) Then
                        LigneOriginale = Ligne
                    End If
                End If
                ' Records the last main row of the part whatever its condition or unit, used as
                ' the insertion anchor if no matching row exists.
                If Not LigneGroupe(Ligne, FPS) AndAlso LignePrincipale(GeneralPO.Lignes(CInt(FPS.Cells(Ligne, SAVE_FPS_COL_PO_PN_INDEX).Value))) AndAlso FPS.Cells(Ligne, SAVE_FPS_COL_PO_PN_IDPN).Value = IDNC Then
                    DernierIDLigne = Ligne
                End If
            Next
            ' A row with the same vendor wins over any other matching row.
            If Not LigneOriginale = -1 Then
                LigneACopierApres = LigneOriginale
            End If

        Else
            ' For an interchange line, climbs to the first row of its interchange block; the row
            ' just above it is the main row whose Rang becomes the new line's RangParent.
            DebutProdLine = IndexLigneSplitQuestionnement
            While LigneInterchange(DebutProdLine, FPS)
                DebutProdLine -= 1
            End While
            DebutProdLine = DebutProdLine + 1
            NumeroRangParent = DebutProdLine - 1
            Ligne = DebutProdLine
            ' Walks down the block while rows are group or interchange rows with the same match
            ' rules, except that the certification is read from the sheet cell instead of the PO
            ' line.
            While LigneGroupe(Ligne, FPS) OrElse LigneInterchange(GeneralPO.Lignes(CInt(FPS.Cells(Ligne, SAVE_FPS_COL_PO_PN_INDEX).Value)))

                If FPS.Cells(Ligne, SAVE_FPS_COL_PO_PN_IDPN).Value = IDNC AndAlso FPS.Cells(Ligne, SAVE_FPS_COL_PO_PN_IDCOND).Value = NC(0)(2) AndAlso FPS.Cells(Ligne, SAVE_FPS_COL_PO_PN_IDUOM).Value = NC(0)(4) AndAlso TalvoVia.CCert.TypeEquals(CType(FPS.Cells(Ligne, SAVE_FPS_COL_PO_PN_CERTIFICATION).Value, TalvoVia.CCert), NC(0)(13)) Then
                    LigneACopierApres = Ligne
                    If FPS.Cells(Ligne, SAVE_FPS_COL_PO_PN_IDVENDOR).Value = NC(0)(0) Then
                        LigneOriginale = Ligne
                    End If
                End If

                ' Stops at the sheet's last row so the walk never reads past RowCount - 1.
                If Ligne < FPS.RowCount - 1 Then
                    Ligne += 1
                Else
                    Exit While
                End If

            End While
            If Not LigneOriginale = -1 Then
                LigneACopierApres = LigneOriginale
            End If
        End If


        ' A row with no vendor is treated as blank: its own PO line receives the dialog values and
        ' no new line, rank or priority is created.
        If FPS.Cells(IndexLigneSplitQuestionnement, SAVE_FPS_COL_PO_PN_IDVENDOR).Value = Nothing Then
            'completement vierge, on remplace par les informations de la 1ere nc selectionnee
            LigneAjoutee = CInt(FPS.Cells(IndexLigneSplitQuestionnement, SAVE_FPS_COL_PO_PN_INDEX).Value)
            GeneralPO.Lignes(LigneAjoutee).Selection = True
            GeneralPO.Lignes(LigneAjoutee).IDPN = IDNC
            GeneralPO.Lignes(LigneAjoutee).PN = PNLigneSplit
            GeneralPO.Lignes(LigneAjoutee).Description = Description
            GeneralPO.Lignes(LigneAjoutee).IDFournisseur = NC(0)(0)
            GeneralPO.Lignes(LigneAjoutee).Origine = NC(0)(1)
            GeneralPO.Lignes(LigneAjoutee).IDCond = NC(0)(2)
            GeneralPO.Lignes(LigneAjoutee).Condition = NC(0)(3)
            GeneralPO.Lignes(LigneAjoutee).IDUOM = NC(0)(4)
            GeneralPO.Lignes(LigneAjoutee).IDStockUOM = NC(0)(4)
            GeneralPO.Lignes(LigneAjoutee).UOM = NC(0)(5)
            GeneralPO.Lignes(LigneAjoutee).PrixUnitaire = NC(0)(6)
            GeneralPO.Lignes(LigneAjoutee).IDDevise = NC(0)(7)
            GeneralPO.Lignes(LigneAjoutee).Devise = NC(0)(8)
            GeneralPO.Lignes(LigneAjoutee).Delais = NC(0)(9)
            GeneralPO.Lignes(LigneAjoutee).MOQ = NC(0)(10)
            GeneralPO.Lignes(LigneAjoutee).MOV = NC(0)(11)
            GeneralPO.Lignes(LigneAjoutee).MLV = NC(0)(12)
            GeneralPO.Lignes(LigneAjoutee).Certif = NC(0)(13)

            'copie des infos communes
            AfficheInfosCommunesLigne(LigneAjoutee, IndexLigneSplitQuestionnement, FPS)

            ' The blank row is updated in place, so it is itself the row reported to UpdateOnglet.
            DerniereLigneAfficheeAvantTriage = IndexLigneSplitQuestionnement
        Else

            ' A matching row exists, so exactly one line is appended at the end of
            ' GeneralPO.Lignes and modelled on that row.
            If Not LigneACopierApres = -1 Then
                LigneAjoutee = GeneralPO.Lignes.GetUpperBound(0) + 1
                ReDim Preserve GeneralPO.Lignes(LigneAjoutee)
                GeneralPO.Lignes(LigneAjoutee) = New TalvoVia.CLignePO
                GeneralPO.Lignes(LigneAjoutee).IDLigne = 0
                If Not NumeroRangParent = -1 Then
                    GeneralPO.Lignes(LigneAjoutee).RangParent = GeneralPO.Lignes(CInt(FPS.Cells(NumeroRangParent, SAVE_FPS_COL_PO_PN_INDEX).Value)).Rang
                End If
                GeneralPO.Lignes(LigneAjoutee).Selection = True
                GeneralPO.Lignes(LigneAjoutee).IDPN = IDNC
                GeneralPO.Lignes(LigneAjoutee).PN = PNLigneSplit
                GeneralPO.Lignes(LigneAjoutee).Description = Description
                GeneralPO.Lignes(LigneAjoutee).TypeInterchange = TypeInterchange
                GeneralPO.Lignes(LigneAjoutee).IDFournisseur = NC(0)(0)
                GeneralPO.Lignes(LigneAjoutee).Origine = NC(0)(1)
                GeneralPO.Lignes(LigneAjoutee).IDCond = NC(0)(2)
                GeneralPO.Lignes(LigneAjoutee).Condition = NC(0)(3)
                GeneralPO.Lignes(LigneAjoutee).IDUOM = NC(0)(4)
                GeneralPO.Lignes(LigneAjoutee).IDStockUOM = NC(0)(4)
                GeneralPO.Lignes(LigneAjoutee).UOM = NC(0)(5)
                GeneralPO.Lignes(LigneAjoutee).PrixUnitaire = NC(0)(6)
                GeneralPO.Lignes(LigneAjoutee).IDDevise = NC(0)(7)
                GeneralPO.Lignes(LigneAjoutee).Devise = NC(0)(8)
                GeneralPO.Lignes(LigneAjoutee).Delais = NC(0)(9)
                GeneralPO.Lignes(LigneAjoutee).MOQ = NC(0)(10)
                GeneralPO.Lignes(LigneAjoutee).MOV = NC(0)(11)
                GeneralPO.Lignes(LigneAjoutee).MLV = NC(0)(12)
                GeneralPO.Lignes(LigneAjoutee).Certif = NC(0)(13)
                ' Characteristics, Rang + 1 and stock unit come from the matching row so the new
                ' line sorts directly after it.
                GeneralPO.Lignes(LigneAjoutee).Caracteristiques = CopyObject(GeneralPO.Lignes(CInt(FPS.Cells(LigneACopierApres, SAVE_FPS_COL_PO_PN_INDEX).Value)).Caracteristiques)
                GeneralPO.Lignes(LigneAjoutee).Rang = GeneralPO.Lignes(CInt(FPS.Cells(LigneACopierApres, SAVE_FPS_COL_PO_PN_INDEX).Value)).Rang + 1
                ' Priority counts up within one vendor: a matching row of priority 2 with the same
                ' vendor gives 3, while a different vendor restarts at 1.
                If FPS.Cells(LigneACopierApres, SAVE_FPS_COL_PO_PN_IDVENDOR).Value = GeneralPO.Lignes(LigneAjoutee).IDFournisseur Then
                    GeneralPO.Lignes(LigneAjoutee).Priorite = GeneralPO.Lignes(CInt(FPS.Cells(LigneACopierApres, SAVE_FPS_COL_PO_PN_INDEX).Value)).Priorite + 1
                Else
                    GeneralPO.Lignes(LigneAjoutee).Priorite = 1
                End If
                'ajout stockuom
                GeneralPO.Lignes(LigneAjoutee).StockUOM = GeneralPO.Lignes(CInt(FPS.Cells(LigneACopierApres, SAVE_FPS_COL_PO_PN_INDEX).Value)).StockUOM
                'ajout stockuom
                RangNouvelleLigne += 1
                ' Each display routine returns the sheet row it used, which is later passed to
                ' UpdateOnglet.
                If LignePrincipaleTrouvee Then
                    'affichage
                    DerniereLigneAfficheeAvantTriage = AfficheLignePrincipale(LigneAjoutee, FPS)
                Else
                    'affichage
                    DerniereLigneAfficheeAvantTriage = AfficheLigneInterchange(LigneAjoutee, FPS)
                End If

                ' Item numbers are recomputed because a row was inserted into the sheet.
                AfficheNumeroItem(FPS)

            ElseIf LignePrincipaleTrouvee Then
                ' No matching row for a main line: the part's interchange lines are fetched for
                ' the selected site; on failure the error dialog is shown and the method leaves
                ' before GeneralPO.Lignes is touched.
                Try
                    InfosPN = webPO.getInterchangePN(New Integer() {IDNC}, CBX_SITE.SelectedValue)
                Catch ex As Exception
                    Dim err As New FRM_Erreur(ressource.GetString("Error_GettingPNInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PO"), FRM_Erreur.MessageErreurIcone.Error)
                    err.ShowDialog()
                    err.Dispose()
                    ChargementEnCours = False
                    Exit Sub
                End Try
                InitDefautLignePO(InfosPN)

                'verification qu'il y a bien une ligne
                If Not DernierIDLigne = FPS.RowCount - 1 Then

                    ' Starts after the part's last main row and skips its split and interchange
                    ' rows. Example: anchor 4, rows 5 and 6 split, row 7 plain: the walk stops on
                    ' 7 and the anchor becomes 6; if row 7 were the last row and split, the anchor
                    ' would be 7.
                    IndexLigneSplitQuestionnement = DernierIDLigne + 1
                    While LigneSplit(IndexLigneSplitQuestionnement, FPS) OrElse LigneInterchange(IndexLigneSplitQuestionnement, FPS)
                        If IndexLigneSplitQuestionnement < FPS.RowCount - 1 Then
                            IndexLigneSplitQuestionnement += 1
                        Else
                            Exit While
                        End If
                    End While

                    'ajout avant la derniere ligne, sauf si ligne et derniere
                    If IndexLigneSplitQuestionnement = FPS.RowCount - 1 AndAlso (LigneSplit(IndexLigneSplitQuestionnement, FPS) Or LigneInterchange(IndexLigneSplitQuestionnement, FPS)) Then
                        DernierIDLigne = IndexLigneSplitQuestionnement
                    Else
                        DernierIDLigne = IndexLigneSplitQuestionnement - 1
                    End If

                End If
                ' Fetched lines get consecutive ranks after the anchor; a line with a RangParent
                ' is tied to the last line seen without one. Example: anchor rank 7 and three
                ' lines where only the first has RangParent 0 give ranks 8, 9, 10 with parents 8
                ' and 8.
                RangPremiereLigne = GeneralPO.Lignes(CInt(FPS.Cells(DernierIDLigne, SAVE_FPS_COL_PO_PN_INDEX).Value)).Rang + 1
                For NoInfo = 0 To InfosPN.GetUpperBound(0)
                    InfosPN(NoInfo).Rang = RangPremiereLigne
                    If Not InfosPN(NoInfo).RangParent = 0 Then
                        InfosPN(NoInfo).RangParent = PremiereLigneDispo
                    Else
                        PremiereLigneDispo = RangPremiereLigne
                    End If
                    RangPremiereLigne += 1
                Next
                ' Adds the upper bound of the fetched array, which is one less than the number of
                ' fetched lines.
                RangNouvelleLigne += InfosPN.GetUpperBound(0)

                If GeneralPO.Lignes Is Nothing Then
                    LigneAjoutee = 0
                Else
                    LigneAjoutee = GeneralPO.Lignes.GetUpperBound(0) + 1
                End If


                ' Grows the array by the number of fetched lines so CopyTo can place them at
                ' indices LigneAjoutee onward.
                ReDim Preserve GeneralPO.Lignes(LigneAjoutee + InfosPN.GetUpperBound(0))

                InfosPN.CopyTo(GeneralPO.Lignes, LigneAjoutee)
                InfosPN = Nothing

                ' Only the first appended line receives the dialog's vendor, price and terms; the
                ' others keep what InitDefautLignePO and the web service gave them.
                GeneralPO.Lignes(LigneAjoutee).IDLigne = 0
                GeneralPO.Lignes(LigneAjoutee).Selection = True
                GeneralPO.Lignes(LigneAjoutee).IDFournisseur = NC(0)(0)
                GeneralPO.Lignes(LigneAjoutee).Origine = NC(0)(1)
                GeneralPO.Lignes(LigneAjoutee).IDCond = NC(0)(2)
                GeneralPO.Lignes(LigneAjoutee).Condition = NC(0)(3)
                GeneralPO.Lignes(LigneAjoutee).IDUOM = NC(0)(4)
                GeneralPO.Lignes(LigneAjoutee).IDStockUOM = NC(0)(4)
                GeneralPO.Lignes(LigneAjoutee).UOM = NC(0)(5)
                GeneralPO.Lignes(LigneAjoutee).PrixUnitaire = NC(0)(6)
                GeneralPO.Lignes(LigneAjoutee).IDDevise = NC(0)(7)
                GeneralPO.Lignes(LigneAjoutee).Devise = NC(0)(8)
                GeneralPO.Lignes(LigneAjoutee).Delais = NC(0)(9)
                GeneralPO.Lignes(LigneAjoutee).MOQ = NC(0)(10)
                GeneralPO.Lignes(LigneAjoutee).MOV = NC(0)(11)
                GeneralPO.Lignes(LigneAjoutee).MLV = NC(0)(12)
                GeneralPO.Lignes(LigneAjoutee).Certif = NC(0)(13)

                ' The whole appended block is displayed starting from its first line, and the
                ' returned row is kept for UpdateOnglet.
                DerniereLigneAfficheeAvantTriage = AfficheLignes(True, LigneAjoutee, FPS)
            Else
                'ajout des infos du pn
                LigneAjoutee = GeneralPO.Lignes.GetUpperBound(0) + 1
                ' Interchange line with no matching row: one new line is appended with priority 1
                ' and, when a parent row was found, the parent's Rang.
                ReDim Preserve GeneralPO.Lignes(LigneAjoutee)
                GeneralPO.Lignes(LigneAjoutee) = New TalvoVia.CLignePO
                GeneralPO.Lignes(LigneAjoutee).IDLigne = 0
                If Not NumeroRangParent = -1 Then
                    GeneralPO.Lignes(LigneAjoutee).RangParent = GeneralPO.Lignes(CInt(FPS.Cells(NumeroRangParent, SAVE_FPS_COL_PO_PN_INDEX).Value)).Rang
                End If
                GeneralPO.Lignes(LigneAjoutee).Selection = True
                GeneralPO.Lignes(LigneAjoutee).IDPN = IDNC
                GeneralPO.Lignes(LigneAjoutee).PN = PNLigneSplit
                GeneralPO.Lignes(LigneAjoutee).Description = Description
                GeneralPO.Lignes(LigneAjoutee).TypeInterchange = TypeInterchange
                GeneralPO.Lignes(LigneAjoutee).IDFournisseur = NC(0)(0)
                GeneralPO.Lignes(LigneAjoutee).Origine = NC(0)(1)
                GeneralPO.Lignes(LigneAjoutee).IDCond = NC(0)(2)
                GeneralPO.Lignes(LigneAjoutee).Condition = NC(0)(3)
                GeneralPO.Lignes(LigneAjoutee).IDUOM = NC(0)(4)
                GeneralPO.Lignes(LigneAjoutee).IDStockUOM = NC(0)(4)
                GeneralPO.Lignes(LigneAjoutee).UOM = NC(0)(5)
                GeneralPO.Lignes(LigneAjoutee).PrixUnitaire = NC(0)(6)
                GeneralPO.Lignes(LigneAjoutee).IDDevise = NC(0)(7)
                GeneralPO.Lignes(LigneAjoutee).Devise = NC(0)(8)
                GeneralPO.Lignes(LigneAjoutee).Delais = NC(0)(9)
                GeneralPO.Lignes(LigneAjoutee).MOQ = NC(0)(10)
                GeneralPO.Lignes(LigneAjoutee).MOV = NC(0)(11)
                GeneralPO.Lignes(LigneAjoutee).MLV = NC(0)(12)

                GeneralPO.Lignes(LigneAjoutee).Priorite = 1

                GeneralPO.Lignes(LigneAjoutee).Certif = NC(0)(13)
                ' recherche de la derniere ligne du pn split

                ii = -1
                ' Copy source search: from the clicked row down through the split run, the last
                ' split row with the same condition, unit and certification; otherwise the row
                ' where the walk stopped. On the sheet's last row the clicked row is used
                ' directly.
                LigneACopierApres = IndexLigneSplitQuestionnement
                If Not LigneACopierApres = FPS.RowCount - 1 Then
                    While LigneSplit(LigneACopierApres, FPS)
                        If FPS.Cells(LigneACopierApres, SAVE_FPS_COL_PO_PN_IDCOND).Value = NC(0)(2) AndAlso FPS.Cells(LigneACopierApres, SAVE_FPS_COL_PO_PN_IDUOM).Value = NC(0)(4) AndAlso TalvoVia.CCert.TypeEquals(GeneralPO.Lignes(CInt(FPS.Cells(LigneACopierApres, SAVE_FPS_COL_PO_PN_INDEX).Value)).Certif, NC(0)(13)) Then
                            ii = LigneACopierApres
                        End If
                        If Not LigneACopierApres = FPS.RowCount - 1 Then
                            LigneACopierApres += 1
                        Else
                            Exit While
                        End If
                    End While
                    If Not ii = -1 Then
                        LigneACopierApres = ii
                    End If
                    ' If the walk ended one row past the split run, it steps back onto the run's
                    ' last row. Example: split rows 5 to 7, row 8 plain, no match: the walk stops
                    ' on 8 and the source becomes 7.
                    If LigneSplit(LigneACopierApres - 1, FPS) And Not LigneSplit(LigneACopierApres, FPS) Then
                        LigneACopierApres -= 1
                    End If
                End If

                'ajout des caracteristiques

                GeneralPO.Lignes(LigneAjoutee).Caracteristiques = CopyObject(GeneralPO.Lignes(CInt(FPS.Cells(LigneACopierApres, SAVE_FPS_COL_PO_PN_INDEX).Value)).Caracteristiques)

                'ajout du rang des caracteristiques

                GeneralPO.Lignes(LigneAjoutee).Rang = GeneralPO.Lignes(CInt(FPS.Cells(LigneACopierApres, SAVE_FPS_COL_PO_PN_INDEX).Value)).Rang + 1
                'ajout stockuom
                GeneralPO.Lignes(LigneAjoutee).StockUOM = GeneralPO.Lignes(CInt(FPS.Cells(LigneACopierApres, SAVE_FPS_COL_PO_PN_INDEX).Value)).StockUOM
                'ajout stockuom

                ' ajout dans la gestion du rang
                RangNouvelleLigne += 1
                ' Shown as an interchange row, and the item numbers are then recomputed for the
                ' inserted row.
                DerniereLigneAfficheeAvantTriage = AfficheLigneInterchange(LigneAjoutee, FPS)
                AfficheNumeroItem(FPS)
            End If
        End If


        ' LigneAjoutee is the PO line index (the first appended one after a fetch) and the second
        ' argument is the sheet row displayed before any sorting.
        UpdateOnglet(LigneAjoutee, DerniereLigneAfficheeAvantTriage)

        'gestion du rafraichissement
        SetRefreshNeeded(NC(0)(0))

        ' Lowered only after the refresh request, so the whole update counts as one loading
        ' operation.
        ChargementEnCours = False
    End Sub

#End Region


#End Region


End Class
