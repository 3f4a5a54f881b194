' Lays out the RFQ line grid of the vendor request tab and exposes the tab's request data to its
' owner. InitConstantes must run first, because it fixes the column positions that every other
' method reads. It moves the columns that follow the characteristic column right by the number of
' characteristics. AfficheLignes then walks LignesRFQ, decides whether each line's row is visible,
' and sends it to the first sheet or to a sheet named after its kit's PN. There
' AfficheLignePrincipale keeps rows ordered by Rang and groups repeated PNs of the request's
' vendor under split rows. The print flags of the second sheet are saved per line index and
' written back to rows with the same index, and the properties let the owner read or replace the
' request and the refresh and change flags.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Windows.Forms.Control
Imports TalvoVia.SPMServer

Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports SPM.FormPrincipale.LangueKeyValuePair


Partial Public Class CTabRFQ
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Fills the SAVE_ column fields that the rest of the tab uses to address cells, so it has to
    ''' run before any method reads a row. The index, id, kit, vendor and characteristic columns are
    ''' never moved, whatever their position.
    ''' </summary>
    Private Sub InitConstantes()
        'A ne pas sortir de cette fonction, utiliser les constantes publiques ensuite
        SAVE_FPS_COL_RFQ_INDEX = Constantes.FPS_COL_RFQ_INDEX
        SAVE_FPS_COL_RFQ_IDLIGNE = Constantes.FPS_COL_RFQ_IDLIGNE
        SAVE_FPS_COL_RFQ_IDLIGNEPARENT = Constantes.FPS_COL_RFQ_IDLIGNEPARENT
        SAVE_FPS_COL_RFQ_IDPN = Constantes.FPS_COL_RFQ_IDPN
        SAVE_FPS_COL_RFQ_IDVENDOR = Constantes.FPS_COL_RFQ_IDVENDOR
        SAVE_FPS_COL_RFQ_KIT = Constantes.FPS_COL_RFQ_KIT
        SAVE_FPS_COL_RFQ_IDKITPARENT = Constantes.FPS_COL_RFQ_IDKITPARENT
        SAVE_FPS_COL_RFQ_SELECTION = Constantes.FPS_COL_RFQ_SELECTION
        SAVE_FPS_COL_RFQ_PN = Constantes.FPS_COL_RFQ_PN
        SAVE_FPS_COL_RFQ_DESCRIPTION = Constantes.FPS_COL_RFQ_DESCRIPTION
        SAVE_FPS_COL_RFQ_TYPEALTERNATE = Constantes.FPS_COL_RFQ_TYPEALTERNATE
        SAVE_FPS_COL_RFQ_CHARACTERISTIC = Constantes.FPS_COL_RFQ_CHARACTERISTIC
        SAVE_FPS_COL_RFQ_COND = Constantes.FPS_COL_RFQ_COND
        SAVE_FPS_COL_RFQ_QTY = Constantes.FPS_COL_RFQ_QTY
        SAVE_FPS_COL_RFQ_VENDOR = Constantes.FPS_COL_RFQ_VENDOR
        SAVE_FPS_COL_RFQ_UOM = Constantes.FPS_COL_RFQ_UOM
        SAVE_FPS_COL_RFQ_UNITPRICE = Constantes.FPS_COL_RFQ_UNITPRICE
        SAVE_FPS_COL_RFQ_CURRENCY = Constantes.FPS_COL_RFQ_CURRENCY
        SAVE_FPS_COL_RFQ_MOQ = Constantes.FPS_COL_RFQ_MOQ
        SAVE_FPS_COL_RFQ_MIN = Constantes.FPS_COL_RFQ_MIN
        SAVE_FPS_COL_RFQ_MAX = Constantes.FPS_COL_RFQ_MAX
        SAVE_FPS_COL_RFQ_LEADTIME = Constantes.FPS_COL_RFQ_LEADTIME
        SAVE_FPS_COL_RFQ_LEADTIMEUNIT = Constantes.FPS_COL_RFQ_LEADTIMEUNIT
        SAVE_FPS_COL_RFQ_COSTS = Constantes.FPS_COL_RFQ_COSTS
        SAVE_FPS_COL_RFQ_COSTS_CURRENCY = Constantes.FPS_COL_RFQ_COSTS_CURRENCY
        SAVE_FPS_COL_RFQ_COSTS_BUTTON = Constantes.FPS_COL_RFQ_COSTS_BUTTON
        SAVE_FPS_COL_RFQ_CERTIFICATION = Constantes.FPS_COL_RFQ_CERTIFICATION
        SAVE_FPS_COL_RFQ_CERTIFICATION_BUTTON = Constantes.FPS_COL_RFQ_CERTIFICATION_BUTTON

        ' The characteristic column stands for one column per characteristic, so this count
        ' decides how far the later columns move.
        FPS_COL_RFQ_NBCHARACTERISTIC = FormPrincipale.GetNbCaracteristiques

        If FPS_COL_RFQ_NBCHARACTERISTIC > 0 Then
            ' Each listed column at or after the characteristic column moves right by the count.
            ' For example, with the characteristic column at 10, quantity at 11 and 3
            ' characteristics, quantity becomes 14 and columns 10 to 12 are left for the
            ' characteristics. With no characteristics nothing moves.
            If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_SELECTION Then
                SAVE_FPS_COL_RFQ_SELECTION += FPS_COL_RFQ_NBCHARACTERISTIC
            End If
            If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_PN Then
                SAVE_FPS_COL_RFQ_PN += FPS_COL_RFQ_NBCHARACTERISTIC
            End If
            If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_DESCRIPTION Then
                SAVE_FPS_COL_RFQ_DESCRIPTION += FPS_COL_RFQ_NBCHARACTERISTIC
            End If
            If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_TYPEALTERNATE Then
                SAVE_FPS_COL_RFQ_TYPEALTERNATE += FPS_COL_RFQ_NBCHARACTERISTIC
            End If
            If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_COND Then
                SAVE_FPS_COL_RFQ_COND += FPS_COL_RFQ_NBCHARACTERISTIC
            End If
            If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_QTY Then
                SAVE_FPS_COL_RFQ_QTY += FPS_COL_RFQ_NBCHARACTERISTIC
            End If
            If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_VENDOR Then
                SAVE_FPS_COL_RFQ_VENDOR += FPS_COL_RFQ_NBCHARACTERISTIC
            End If
            If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_UOM Then
                SAVE_FPS_COL_RFQ_UOM += FPS_COL_RFQ_NBCHARACTERISTIC
            End If
            If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_UNITPRICE Then
                SAVE_FPS_COL_RFQ_UNITPRICE += FPS_COL_RFQ_NBCHARACTERISTIC
            End If
            If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_CURRENCY Then
                SAVE_FPS_COL_RFQ_CURRENCY += FPS_COL_RFQ_NBCHARACTERISTIC
            End If
            If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_MOQ Then
                SAVE_FPS_COL_RFQ_MOQ += FPS_COL_RFQ_NBCHARACTERISTIC
            End If
            If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_MIN Then
                SAVE_FPS_COL_RFQ_MIN += FPS_COL_RFQ_NBCHARACTERISTIC
            End If
            If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_MAX Then
                SAVE_FPS_COL_RFQ_MAX += FPS_COL_RFQ_NBCHARACTERISTIC
            End If
            If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_LEADTIME Then
                SAVE_FPS_COL_RFQ_LEADTIME += FPS_COL_RFQ_NBCHARACTERISTIC
            End If
            If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_LEADTIMEUNIT Then
                SAVE_FPS_COL_RFQ_LEADTIMEUNIT += FPS_COL_RFQ_NBCHARACTERISTIC
            End If
            If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_COSTS Then
                SAVE_FPS_COL_RFQ_COSTS += FPS_COL_RFQ_NBCHARACTERISTIC
            End If
            If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_COSTS_CURRENCY Then
                SAVE_FPS_COL_RFQ_COSTS_CURRENCY += FPS_COL_RFQ_NBCHARACTERISTIC
            End If
            If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_COSTS_BUTTON Then
                SAVE_FPS_COL_RFQ_COSTS_BUTTON += FPS_COL_RFQ_NBCHARACTERISTIC
            End If
            If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_CERTIFICATION Then
                SAVE_FPS_COL_RFQ_CERTIFICATION += FPS_COL_RFQ_NBCHARACTERISTIC
            End If
            If SAVE_FPS_COL_RFQ_CHARACTERISTIC <= SAVE_FPS_COL_RFQ_CERTIFICATION_BUTTON Then
                SAVE_FPS_COL_RFQ_CERTIFICATION_BUTTON += FPS_COL_RFQ_NBCHARACTERISTIC
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sums the line's fees into the currency chosen in the row's currency cell and writes the
    ''' total into the costs cell. indexLigneRFQ addresses LignesRFQ, while indexLigneSpread and
    ''' indexSheetView address the row, which may sit on a kit sheet.
    ''' </summary>
    Private Sub CalculMontantFrais(ByVal indexLigneRFQ As Integer, ByVal indexLigneSpread As Integer, ByVal indexSheetView As Integer)
        Dim TotalMontant As Decimal
        Dim i As Integer

        ' A line without fees leaves the costs cell untouched.
        If Not LignesRFQ(indexLigneRFQ).Frais Is Nothing Then
            TotalMontant = 0

            For i = 0 To LignesRFQ(indexLigneRFQ).Frais.GetUpperBound(0)
                ' Each fee is converted from its own currency with the request's exchange rate
                ' table, so fees in several currencies add up in one currency.
                TotalMontant += Module1.ConversionDevise(LignesRFQ(indexLigneRFQ).Frais(i).Valeur, LignesRFQ(indexLigneRFQ).Frais(i).IDDevise, CInt(FPS_RFQ.Sheets(indexSheetView).Cells(indexLigneSpread, SAVE_FPS_COL_RFQ_CURRENCY).Value), TauxChange, True)
            Next i

            ' A zero total is not written, so the cell keeps whatever value it had; fees of 10 and
            ' -10, for instance, leave the previous amount in place.
            If TotalMontant <> 0 Then
                FPS_RFQ.Sheets(indexSheetView).Cells(indexLigneSpread, SAVE_FPS_COL_RFQ_COSTS).Value = TotalMontant
            End If
        End If
    End Sub

    ''' <summary>
    ''' Finds the RFQ line through the index stored in the row's index column and shows that line's
    ''' certification in the certification cell. The row must carry a real line index, not the -1 of
    ''' a group row.
    ''' </summary>
    Private Sub AfficheCertifications(ByVal IndexSheetView As Integer, ByVal IndexLigneSpread As Integer)
        Dim Certif As TalvoVia.CCert
        Certif = LignesRFQ(CInt(FPS_RFQ.Sheets(IndexSheetView).Cells(IndexLigneSpread, SAVE_FPS_COL_RFQ_INDEX).Value)).Certif
        Call afficheCertif(FPS_RFQ.Sheets(IndexSheetView).Cells(IndexLigneSpread, SAVE_FPS_COL_RFQ_CERTIFICATION), Certif)
    End Sub

#Region "Impression PDF"
    ''' <summary>
    ''' Snapshots the seven print flags of every row of the second sheet into LignesPN, keyed by the
    ''' row's line index, for AfficheParametresImpression to restore.
    ''' </summary>
    Private Sub EnregistrementParametresImpression()
        'Enregistrement des paramˆtres d'impression pour chaque ligne
        Dim i As Integer
        ' One entry per row. With zero rows the array is empty, and AfficheParametresImpression
        ' then restores nothing.
        ReDim LignesPN(FPS_RFQ_Sheet2.RowCount - 1)
        For i = 0 To FPS_RFQ_Sheet2.RowCount - 1
            ' Clears the entry so that no value from an earlier snapshot survives before the
            ' fields are set.
            LignesPN(i) = Nothing
            LignesPN(i).INDEXLIGNE = CType(FPS_RFQ_Sheet2.Cells(i, Constantes.FPS_COL_RFQ_COMMENT_INDEXLIGNE).Value, Integer)
            LignesPN(i).ImpressionCertification = CType(FPS_RFQ_Sheet2.Cells(i, Constantes.FPS_COL_RFQ_COMMENT_PRINTCERTIF).Value, Boolean)
            LignesPN(i).ImpressionCharacteristic = CType(FPS_RFQ_Sheet2.Cells(i, Constantes.FPS_COL_RFQ_COMMENT_PRINTCARACT).Value, Boolean)
            LignesPN(i).ImpressionEffectivity = CType(FPS_RFQ_Sheet2.Cells(i, Constantes.FPS_COL_RFQ_COMMENT_PRINTEFFECTIVITY).Value, Boolean)
            LignesPN(i).ImpressionHazMaterial = CType(FPS_RFQ_Sheet2.Cells(i, Constantes.FPS_COL_RFQ_COMMENT_PRINTHAZMATERIAL).Value, Boolean)
            LignesPN(i).ImpressionKit = CType(FPS_RFQ_Sheet2.Cells(i, Constantes.FPS_COL_RFQ_COMMENT_PRINTKIT).Value, Boolean)
            LignesPN(i).ImpressionOtherData = CType(FPS_RFQ_Sheet2.Cells(i, Constantes.FPS_COL_RFQ_COMMENT_PRINTOTHERDATA).Value, Boolean)
            LignesPN(i).ImpressionTypeAlternate = CType(FPS_RFQ_Sheet2.Cells(i, Constantes.FPS_COL_RFQ_COMMENT_PRINTTYPEALTERNATE).Value, Boolean)
        Next i
    End Sub

    ''' <summary>
    ''' Writes the saved flags back to each row of the second sheet whose line index matches a
    ''' LignesPN entry, so the flags follow the line even if its row moved. LignesPN must already
    ''' have been sized, as EnregistrementParametresImpression does.
    ''' </summary>
    Private Sub AfficheParametresImpression()
        'Affichage des paramˆtres d'impression pour chaque ligne
        Dim i As Integer
        Dim j As Integer

        If LignesPN.GetLength(0) > 0 Then
            For i = 0 To FPS_RFQ_Sheet2.RowCount - 1
                ' Linear search: the first entry with the same line index wins, and rows with no
                ' match keep their current flags.
                For j = 0 To LignesPN.GetLength(0) - 1
                    If FPS_RFQ_Sheet2.Cells(i, Constantes.FPS_COL_RFQ_COMMENT_INDEXLIGNE).Value = LignesPN(j).INDEXLIGNE Then
                        FPS_RFQ_Sheet2.Cells(i, Constantes.FPS_COL_RFQ_COMMENT_PRINTCERTIF).Value = LignesPN(j).ImpressionCertification
                        FPS_RFQ_Sheet2.Cells(i, Constantes.FPS_COL_RFQ_COMMENT_PRINTCARACT).Value = LignesPN(j).ImpressionCharacteristic
                        FPS_RFQ_Sheet2.Cells(i, Constantes.FPS_COL_RFQ_COMMENT_PRINTEFFECTIVITY).Value = LignesPN(j).ImpressionEffectivity
                        FPS_RFQ_Sheet2.Cells(i, Constantes.FPS_COL_RFQ_COMMENT_PRINTHAZMATERIAL).Value = LignesPN(j).ImpressionHazMaterial
                        FPS_RFQ_Sheet2.Cells(i, Constantes.FPS_COL_RFQ_COMMENT_PRINTKIT).Value = LignesPN(j).ImpressionKit
                        FPS_RFQ_Sheet2.Cells(i, Constantes.FPS_COL_RFQ_COMMENT_PRINTOTHERDATA).Value = LignesPN(j).ImpressionOtherData
                        FPS_RFQ_Sheet2.Cells(i, Constantes.FPS_COL_RFQ_COMMENT_PRINTTYPEALTERNATE).Value = LignesPN(j).ImpressionTypeAlternate
                        Exit For
                    End If
                Next j
            Next i
        End If
    End Sub
#End Region

    Private Sub InitChampsObligatoires()
        TBX_NUMBER.BackColor = Constantes.K_COLOR_FORM_COMPULSORYFIELD
        TBX_VENDOR.BackColor = Constantes.K_COLOR_FORM_COMPULSORYFIELD
    End Sub
    ''' <summary>
    ''' Returns True as soon as one row of the first sheet is ticked in the selection column; kit
    ''' sheets are not looked at. When no row is ticked, the loop ends and the function returns the
    ''' default False.
    ''' </summary>
    Public Function LigneSelect() As Boolean
        Dim i As Integer

        For i = 0 To FPS_RFQ_Sheet1.RowCount - 1
            If FPS_RFQ_Sheet1.Cells(i, Me.SAVE_FPS_COL_RFQ_SELECTION).Value = True Then
                LigneSelect = True
                Exit Function
            End If
        Next i
    End Function
    ''' <summary>
    ''' Builds rows for LignesRFQ(indexDepart) through LignesRFQ(indexFin). Without ModeAjout the
    ''' first sheet is emptied first, but kit sheets are not emptied here. SheetView is ByRef, so
    ''' when it is omitted the caller's variable is also set to the first sheet.
    ''' </summary>
    Private Sub AfficheLignes(ByVal ModeAjout As Boolean, ByVal indexDepart As Integer, ByVal indexFin As Integer, Optional ByRef SheetView As SheetView = Nothing, Optional ByVal ModeComplet As Boolean = True)
        Dim index As Integer
        Dim i As Integer
        Dim j As Integer
        Dim IndexSheet As Integer
        Dim IndexParent As Integer
        Dim LigneAAfficher As Boolean
        Dim DejaLaIndexLignePrincipale As Boolean

        ' Holds the IDPNs for which a line of another vendor has already been chosen to be shown,
        ' with one entry per IDPN whatever the kind of line.
        Dim maliste As ArrayList

        'Affichage des lignes principales
        If Not LignesRFQ Is Nothing Then
            If ModeAjout = False Then
                FPS_RFQ_Sheet1.RowCount = 0
            End If

            If SheetView Is Nothing Then
                SheetView = FPS_RFQ_Sheet1
            End If

            maliste = New ArrayList()

            For index = indexDepart To indexFin
                '2011.02.18 - SVN 469 - Message d'erreur lors de l'insertion d'un filtre avec un surlignage du PN.

                If LignesRFQ(index).IDPN <> 0 Then
                    ' DejaLaIndexLignePrincipale becomes the row visibility passed to the display
                    ' methods. It starts False, so a line of another vendor whose IDPN is already
                    ' in maliste stays hidden.
                    DejaLaIndexLignePrincipale = False
                    ' A line belongs to the request when it has this request's vendor or no vendor
                    ' at all (0).
                    If LignesRFQ(index).IDFournisseur <> RFQ.IDFournisseur AndAlso _
                        LignesRFQ(index).IDFournisseur <> 0 Then
                        LigneAAfficher = 0
                    Else
                        LigneAAfficher = 1
                    End If

                    If LigneAAfficher Then
                        DejaLaIndexLignePrincipale = True
                    Else
                        ' A line of another vendor is shown only if no line of this request's
                        ' vendor has the same IDPN and the same kind, and then only for the first
                        ' such line of each IDPN.
                        If Not maliste.Contains(LignesRFQ(index).IDPN) Then

                            DejaLaIndexLignePrincipale = True
                            ' The search covers all of LignesRFQ, not only the range being
                            ' displayed.
                            For j = 0 To LignesRFQ.GetUpperBound(0)
                                If j <> index Then
                                    If LignesRFQ(j).IDPN = LignesRFQ(index).IDPN Then
                                        ' AndAlso binds tighter than OrElse, so two lines match
                                        ' when both are main lines (RangParent 0) or both are
                                        ' interchanges. Example: with request vendor 5, a main
                                        ' line of vendor 9 for IDPN 7 is hidden if a vendor 5 main
                                        ' line for IDPN 7 exists. Without one, it is shown and
                                        ' IDPN 7 is recorded, so a later vendor 12 line for IDPN 7
                                        ' stays hidden.
                                        If LignesRFQ(j).RangParent = 0 AndAlso LignesRFQ(index).RangParent = 0 OrElse LignesRFQ(j).RangParent <> 0 AndAlso LignesRFQ(index).RangParent <> 0 Then
                                            If LignesRFQ(j).IDFournisseur = RFQ.IDFournisseur Then
                                                DejaLaIndexLignePrincipale = False
                                                Exit For
                                            End If
                                        End If
                                    End If
                                End If
                            Next j

                            If DejaLaIndexLignePrincipale Then
                                maliste.Add(LignesRFQ(index).IDPN)
                            End If
                        End If
                    End If

                    ' RangNouvelleLigne is counted once per line that has a PN, and only on a full
                    ' redisplay.
                    If Not ModeAjout Then
                        RangNouvelleLigne += 1
                    End If

                    'Si ligne principale
                    If LignePrincipale(index) And LigneComposant(index) = False Then
                        Call AfficheLignePrincipale(index, SheetView, DejaLaIndexLignePrincipale)
                        'Si ligne d'interchange
                    ElseIf LigneInterchange(index) Then
                        If ModeAjout = False Then
                            'Si la ligne d'interchange est sur une ligne kit
                            If LigneInterchangeComposant(index) Then
                                For i = 0 To LignesRFQ.GetUpperBound(0)
                                    If LignesRFQ(i).Rang = LignesRFQ(index).RangParent Then
                                        Exit For
                                    End If
                                Next i

                                ' The kit line is expected to exist; without a match, IndexParent
                                ' ends one past the last line.
                                For IndexParent = 0 To LignesRFQ.GetUpperBound(0)
                                    If LignesRFQ(IndexParent).Rang = LignesRFQ(i).RangKitParent Then
                                        Exit For
                                    End If
                                Next IndexParent
                                IndexSheet = OngletExiste(LignesRFQ(IndexParent).PN)
                                If IndexSheet <> -1 Then
                                    Call AfficheLigneInterchange(index, FPS_RFQ.Sheets(IndexSheet), DejaLaIndexLignePrincipale)
                                Else
                                    IndexSheet = AjouteSheetView(LignesRFQ(IndexParent).PN)
                                    Call AfficheLigneInterchange(index, FPS_RFQ.Sheets(IndexSheet), DejaLaIndexLignePrincipale)
                                End If
                            Else
                                Call AfficheLigneInterchange(index, SheetView, DejaLaIndexLignePrincipale)
                            End If
                        Else
                            ' In add mode every interchange goes to the sheet passed in, whether
                            ' it belongs to a kit or not.
                            Call AfficheLigneInterchange(index, SheetView, DejaLaIndexLignePrincipale)
                        End If
                        'si ligne composante ou SWITA item
                    ElseIf LigneComposant(index) Then
                        'Recherche onglet parent
                        For i = 0 To LignesRFQ.GetUpperBound(0)
                            ' Finds the kit line whose Rang equals this component's RangKitParent;
                            ' its PN names the kit sheet, which is created when OngletExiste
                            ' returns -1. Without a match, i ends one past the last line.
                            If LignesRFQ(i).Rang = LignesRFQ(index).RangKitParent Then
                                Exit For
                            End If
                        Next i
                        IndexSheet = OngletExiste(LignesRFQ(i).PN)
                        If IndexSheet <> -1 Then
                            Call AfficheLignePrincipale(index, FPS_RFQ.Sheets(IndexSheet), DejaLaIndexLignePrincipale)
                        Else
                            IndexSheet = AjouteSheetView(LignesRFQ(i).PN)
                            Call AfficheLignePrincipale(index, FPS_RFQ.Sheets(IndexSheet), DejaLaIndexLignePrincipale)
                        End If
                    End If
                End If
            Next index

            ' Item numbers are recomputed on every sheet except the one at index 1, kit sheets
            ' included, once all rows are placed.
            For j = 0 To FPS_RFQ.Sheets.Count - 1
                If j <> 1 Then
                    Call AfficheNumeroItem(FPS_RFQ.Sheets(j))
                End If
            Next j
        End If
        ' Cleared even when LignesRFQ is Nothing; the DevisFournisseur setter raises it again when
        ' a request is assigned to a shown tab.
        RefreshNeeded = False
    End Sub
    ''' <summary>
    ''' Inserts one row for LignesRFQ(indexLigne) at its Rang position, sets its top border and
    ''' copies its data. When a row of this request's vendor for the same PN sits above, it groups
    ''' the two under split rows. LigneAAfficher sets the row's visibility.
    ''' </summary>
    Private Sub AfficheLignePrincipale(ByVal indexLigne As Integer, ByRef SheetView As SheetView, ByVal LigneAAfficher As Boolean)
        Dim i As Integer
        Dim j As Integer
        Dim index As Integer

        '2011.02.16 - SVN 468 - Enlever le mode de s‚lection Multi-cells.

        'Recherche premiŠre ligne de la PN
        index = 0
        If SheetView.RowCount > 0 Then
            ' Stops at the first row whose line has a Rang not lower than the new line's, so rows
            ' stay ordered by Rang, and group rows (index -1) are passed over. If no such row
            ' exists, index ends at RowCount and the row is appended.
            While (index <> SheetView.RowCount)
                If SheetView.Cells(index, SAVE_FPS_COL_RFQ_INDEX).Value = -1 Then
                    'Saut des lignes sans index
                    index += 1
                ElseIf LignesRFQ(CInt(SheetView.Cells(index, SAVE_FPS_COL_RFQ_INDEX).Value)).Rang < LignesRFQ(indexLigne).Rang Then
                    'Saut des lignes d‚j… affich‚es
                    index += 1
                Else
                    'Insertion compl‚mentaire si la ligne pr‚c‚dente est une ligne split SI son groupe est identique
                    If LigneSplit(index, SheetView) AndAlso LigneGroupe(index - 1, SheetView) Then
                        ' Steps back one row so that the new row is inserted at the group row's
                        ' position, above the split block.
                        index -= 1
                    End If
                    Exit While
                End If
            End While
        End If

        'Ajout d'une ligne vide 
        SheetView.Rows.Add(index, 1)
        ' Hidden rows still exist and still take part in the border and grouping lookups below.
        SheetView.Rows(index).Visible = LigneAAfficher
        SheetView.Rows(index).BackColor = Constantes.K_COLOR_SPREAD_MAINPNROWBACKCOLOR
        SheetView.Cells(index, SAVE_FPS_COL_RFQ_SELECTION).HorizontalAlignment = CellHorizontalAlignment.Center

        SheetView.Cells(index, SAVE_FPS_COL_RFQ_PN).Value = LignesRFQ(indexLigne).PN

        'Gestion de la bordure au dessus de la ligne (le PN est ajout‚ sous la derniŠre ligne d'un groupe pr‚c‚dent)
        If index <> 0 Then
            ' Looks at the row above, or one row further up when that row is hidden or not a main
            ' row; only one step back is taken. A thin top border marks the same IDPN continuing,
            ' a medium one a new PN. For example, at index 1 with row 0 hidden, i becomes -1 and
            ' no border is set.
            i = index - 1
            If Not (i < 0 OrElse SheetView.Rows(i).Visible AndAlso LignePrincipale(i, SheetView)) Then
                i -= 1
            End If
            If i <> -1 Then
                If SheetView.Cells(i, SAVE_FPS_COL_RFQ_IDPN).Value = LignesRFQ(indexLigne).IDPN Then
                    SheetView.Rows(index).Border = BordureFineTop
                Else
                    SheetView.Rows(index).Border = BordureMoyenneTop
                End If
            End If
        End If

        'Copie des informations de la ligne dans la ligne vide
        Call AfficheInfosCommunesLigne(indexLigne, index, SheetView)

        'Gestion du rassemblement des lignes identiques
        If LigneAAfficher Then
            ' Searches upward for the nearest row of this request's vendor. With no match, j ends
            ' at 0 and row 0 is tested by the next line. At index 1 the loop does not run and row
            ' 0 is tested directly; at index 0, j is -1 and grouping is skipped.
            For j = index - 1 To 1 Step -1
                If SheetView.Cells(j, SAVE_FPS_COL_RFQ_IDVENDOR).Value = RFQ.IDFournisseur Then Exit For
            Next
            If j >= 0 AndAlso SheetView.Cells(j, SAVE_FPS_COL_RFQ_IDVENDOR).Value = RFQ.IDFournisseur Then
                'Ligne principale
                If LignePrincipale(SheetView.Cells(j, SAVE_FPS_COL_RFQ_INDEX).Value) Then
                    'Si les lignes affiche sont de la meme PN
                    If LignesRFQ(CInt(SheetView.Cells(j, SAVE_FPS_COL_RFQ_INDEX).Value)).PN = LignesRFQ(indexLigne).PN Then
                        'Recherche premiŠre ligne de regroupement
                        If LigneSplit(j, SheetView) Then
                            'Rassemblement des cellules
                            i = j
                            ' Climbs over the split rows to the row above the block. The spanned
                            ' cell at row i+1 grows by one row to cover the new row, and the row
                            ' header span at i grows with it.
                            While LigneSplit(i, SheetView)
                                i -= 1
                            End While
                            SheetView.Cells(i + 1, SAVE_FPS_COL_RFQ_SELECTION + 1).RowSpan = _
                                    SheetView.Cells(i + 1, SAVE_FPS_COL_RFQ_SELECTION + 1).RowSpan + 1
                            ' The new row takes the visibility of the row it is grouped with.
                            SheetView.Rows(index).Visible = SheetView.Rows(j).Visible
                            SheetView.RowHeader.Cells(i, 0).RowSpan += 1
                        Else
                            'Affichage des lignes (Ajout de la ligne split)

                            'Split des lignes et copie des informations communes
                            Call AfficheLigneGroupe(j, SheetView, 3)

                            'Ajout d'une ligne d'information de groupe (descriptions)
                            'Ajout d'une ligne vide
                            index += 1
                            ' Both indexes move down one so they keep pointing at the new row and
                            ' at the former row j; the group information is written to row j-1.
                            j += 1
                            Call AfficheInfosLigneGroupe(indexLigne, j - 1, SheetView)
                            ' Merges the columns between the selection column and the
                            ' characteristic column over two rows. With selection at 8 and
                            ' characteristic at 12, for example, that is columns 9 to 11 of rows j
                            ' and j+1.
                            SheetView.AddSpanCell(j, SAVE_FPS_COL_RFQ_SELECTION + 1, 2, SAVE_FPS_COL_RFQ_CHARACTERISTIC - SAVE_FPS_COL_RFQ_SELECTION - 1)

                            'Cree une ligne de s‚paration
                            Call AfficheLigneSplit(j, SheetView)
                        End If
                        'Cree une ligne de s‚paration
                        Call AfficheLigneSplit(index, SheetView)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A row whose PN cell is empty counts as a split row.
    ''' </summary>
    Private Function LigneSplit(ByVal indexLigneSpread As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView) As Boolean
        'Fonction qui retourne True si une ligne est Splittée
        Return SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_RFQ_PN).Value = Nothing
    End Function

    ''' <summary>
    ''' Group rows carry -1 in the index column, and AfficheLignePrincipale passes over them when
    ''' looking for the insertion point.
    ''' </summary>
    Private Function LigneGroupe(ByVal indexLigneSpread As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView) As Boolean
        'Fonction qui retourne True si l'index d'une ligne Spread=-1 (groupe)
        Return SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_RFQ_INDEX).Value = -1
    End Function


    ''' <summary>
    ''' Fields, colour and context menus of the window in its opening mode.
    ''' </summary>
    Public Sub InitModeOuverture()
        AppliqueModeOuverture(Me, ModeOuverture)
        ' Only the first sheet's rows get the line mode here; sheets added later for kits are not
        ' passed.
        AppliqueModeLignes(FPS_RFQ_Sheet1, ModeOuverture, eCategories.Category_RFQ)
    End Sub

    ''' <summary>
    ''' Setting the mode does not reapply it; InitModeOuverture has to be called afterwards.
    ''' </summary>
    Public Property Mode() As Integer
        Get
            Return ModeOuverture
        End Get
        Set(ByVal value As Integer)
            ModeOuverture = value
        End Set
    End Property


#Region "Propriétés du devis fournisseur"

    ''' <summary>
    ''' The vendor's request for quotation shown in this tab. OngletAffiche tells whether the tab
    ''' has been shown: reading then first copies the form fields into the RFQ; writing marks the
    ''' tab to be read again the next time it is shown.
    ''' </summary>
    Default Public Property DevisFournisseur(ByVal OngletAffiche As Boolean) As TalvoVia.CRFQ
        Get
            If OngletAffiche Then MiseAJourClasseRFQ()
            Return RFQ
        End Get
        Set(ByVal value As TalvoVia.CRFQ)
            RFQ = value
            ' AfficheLignes clears this flag once the rows have been rebuilt.
            If OngletAffiche Then RefreshNeeded = True
        End Set
    End Property

    ''' <summary>
    ''' True while the tab holds changes not saved yet.
    ''' </summary>
    Public Property GetSetChangementRFQ() As Boolean
        Get
            Return Changement
        End Get
        Set(ByVal value As Boolean)
            Changement = value
        End Set
    End Property

    ''' <summary>
    ''' Raised by the DevisFournisseur setter for a shown tab and cleared at the end of
    ''' AfficheLignes.
    ''' </summary>
    Public Property GetSetRefreshNeeded() As Boolean
        Get
            Return RefreshNeeded
        End Get
        Set(ByVal value As Boolean)
            RefreshNeeded = value
        End Set
    End Property

    ''' <summary>
    ''' The exchange rates of the day of the request.
    ''' </summary>
    Public ReadOnly Property GetTauxChange() As DataTable
        Get
            ' The same table CalculMontantFrais uses to convert each fee.
            Return TauxChange
        End Get
    End Property

    ''' <summary>
    ''' The date and status of the vendor's quotation.
    ''' </summary>
    Public WriteOnly Property SetInfosDevis() As RSRFQ.SInfosDevis
        Set(ByVal value As RSRFQ.SInfosDevis)
            ' Only the date and the status id are copied, and RFQ must already be set.
            RFQ.DateDevis = value.DateDevis
            RFQ.InfosStatut.IDStatut = value.IDStatut
        End Set
    End Property

#End Region


#Region "Nature des lignes"

    ''' <summary>
    ''' Line-level test: a line with RangParent 0 is a main line and any other is an interchange, so
    ''' exactly one of LignePrincipale and LigneInterchange holds for a line.
    ''' </summary>
    Private Function LignePrincipale(ByVal indexLigne As Integer) As Boolean
        Return LignesRFQ(indexLigne).RangParent = 0
    End Function

    Private Function LigneInterchange(ByVal indexLigne As Integer) As Boolean
        Return Not LignesRFQ(indexLigne).RangParent = 0
    End Function

    ''' <summary>
    ''' Row-level test: an empty parent-line cell marks a main row. It reads only the cell, so it
    ''' needs no LignesRFQ lookup and also works on rows whose index is -1.
    ''' </summary>
    Private Function LignePrincipale(ByVal indexLigneSpread As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView) As Boolean
        Return SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_RFQ_IDLIGNEPARENT).Value = Nothing
    End Function

    Private Function LigneInterchange(ByVal indexLigneSpread As Integer, ByRef SheetView As FarPoint.Win.Spread.SheetView) As Boolean
        Return SheetView.Cells(indexLigneSpread, SAVE_FPS_COL_RFQ_IDLIGNEPARENT).Value <> Nothing
    End Function

    ''' <summary>
    ''' A kit component has a non-zero RangKitParent. It can also be a main line, and AfficheLignes
    ''' then sends it to its kit's sheet.
    ''' </summary>
    Private Function LigneComposant(ByVal indexLigne As Integer) As Boolean
        Return Not LignesRFQ(indexLigne).RangKitParent = 0
    End Function

    ''' <summary>
    ''' An interchange whose parent line (the first one whose Rang is this RangParent) is a kit
    ''' component.
    ''' </summary>
    Private Function LigneInterchangeComposant(ByVal indexLigne As Integer) As Boolean
        Dim IndexLignePrec As Integer
        For IndexLignePrec = 0 To LignesRFQ.GetUpperBound(0)
            If LignesRFQ(IndexLignePrec).Rang = LignesRFQ(indexLigne).RangParent Then Exit For
        Next
        ' When no line has that Rang, the loop leaves IndexLignePrec one past the end. The bound
        ' test then fails, and AndAlso stops before the array is indexed out of range.
        Return Not LignesRFQ(indexLigne).RangParent = 0 AndAlso IndexLignePrec <= LignesRFQ.GetUpperBound(0) _
               AndAlso Not LignesRFQ(IndexLignePrec).RangKitParent = 0
    End Function

#End Region

    ''' <summary>
    ''' Images of the tabs of the request (indexes in their image list): none, or the comment one.
    ''' </summary>
    Private Enum Images
        NOIMAGE = -1
        COMMENTAIRE = 0
    End Enum


    ''' <summary>
    ''' Index of the sheet named Nom (a kit sheet, named after its PN), or -1 when there is none.
    ''' The first sheet is never returned.
    ''' </summary>
    Private Function OngletExiste(ByVal Nom As String) As Integer
        ' Starts at 1, so the first sheet is skipped even if its name equals Nom.
        For IndexSheet As Integer = 1 To FPS_RFQ.Sheets.Count - 1
            If FPS_RFQ.Sheets(IndexSheet).SheetName = Nom Then Return IndexSheet
        Next
        Return -1
    End Function
End Class
