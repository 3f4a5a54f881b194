Imports AMS.TOOLS
Imports TalvoVia
Imports FarPoint.Win.Spread
Imports System.Web.Mail
Imports System.Drawing
Imports VB = Microsoft.VisualBasic

Partial Public Class CTabGlobalPO
    Inherits System.Windows.Forms.UserControl


#Region "Attributs"
#End Region

#Region "Régles"
    ''' <summary>
    ''' colonne is a supplier-tab column. Past SAVE_FPS_COL_PO_PN_CHARACTERISTIC it is pushed right
    ''' by FPS_COL_PO_PN_NBCHARACTERISTIC. For example, with the characteristic column at 5 and 3
    ''' characteristics, tab column 7 becomes summary column 10.
    ''' </summary>
    Private Sub TabPage_CellChanged(ByVal indexSheetView As Integer, ByVal IDFournisseur As Integer, ByVal indexLignePO As Integer, _
                                         ByVal rangLigneSplit As Integer, ByVal colonne As Integer, ByVal nouvelleValeur As Object, ByVal Characteristic As Boolean)
        ' si la colonne est apres designation alors elle est decale de la valeur courante

        If Not Characteristic AndAlso colonne > SAVE_FPS_COL_PO_PN_CHARACTERISTIC Then colonne += FPS_COL_PO_PN_NBCHARACTERISTIC
        Dim IXL, i, indexFoursisseur, ActualRowSpread As Integer
        ' Stays True while the summary sheet is written from a supplier tab, and is reset at the
        ' end.
        ChgtDeCTabPO = True

        indexFoursisseur = GetIndexPO(IDFournisseur)

        'Recherche du rérérence Fournisseur de la ligne modifiée dans la feuille Récapitulative.
        ActualRowSpread = -1

        ' i starts at 0 and walks the summary rows until one matches the changed line. It stops on
        ' the last row if none matches.
        While Not LignesEgalesSpread(i, PO(indexFoursisseur).Lignes(indexLignePO))
            If i <> FPS_PO_Sheet1.RowCount - 1 Then i += 1 Else Exit While
        End While

        If i = FPS_PO_Sheet1.RowCount - 1 Or LignesEgalesSpread(i, PO(indexFoursisseur).Lignes(indexLignePO)) Then
            ActualRowSpread = i
        Else
            ActualRowSpread = i - 1
        End If
        ' For a split line, the rank counts from the matched row. With a match on row 4, rank 1 is
        ' row 4 and rank 3 is row 6.
        If rangLigneSplit <> 0 Then
            ActualRowSpread = i + rangLigneSplit - 1
        End If


        ' While a page is loading, the row is located but no cell is written.
        If Not ChargementEnCours Then
            If Characteristic Then
                ' For a characteristic, colonne holds its ID. The cell is the characteristic
                ' column plus the ID's position in TabCaracteristiques, so the third entry lands
                ' at start + 2. If no ID matches, nothing is written.
                For i = 0 To TabCaracteristiques.Count - 1
                    If CType(TabCaracteristiques(i), CCharacteristic).IDCaracteristique = colonne Then
                        FPS_PO.Sheets(indexSheetView).Cells(ActualRowSpread, SAVE_FPS_COL_PO_PN_CHARACTERISTIC + i).Value = nouvelleValeur
                        Exit For
                    End If
                Next
            Else
                FPS_PO.Sheets(indexSheetView).Cells(ActualRowSpread, colonne).Value = nouvelleValeur
            End If
        End If

        ChgtDeCTabPO = False
    End Sub
#End Region

#Region "Gestion other Prices"
    ''' <summary>
    ''' Copies the fees of one line from the supplier tab into the supplier PO, then into the
    ''' summary PO.
    ''' </summary>
    Private Sub TabPage_FraisChanged(ByVal IDFournisseur As Integer, ByVal indexLignePO As Integer, ByVal rangLigneSplit As Integer)
        Dim IXL, IXL2, i, j, fournisseur, ActualRowSpread, indexFoursisseur, indexLigneLignePO, ActualRowGRID, IDFournisseurCourant As Integer
        'On sauvegarde dans l'objet PO correspondant au fournidseur
        indexFoursisseur = GetIndexPO(IDFournisseur)

        'Recherche du rérérence Fournisseur de la ligne modifiée dans la feuille Récapitulative.
        'Ici, on traite le boolean à false, car la recherche doit se faire à partir de la ligne actif
        ActualRowSpread = -1

        While Not LignesEgalesSpread(IXL, PO(indexFoursisseur).Lignes(indexLignePO))
            If IXL <> FPS_PO_Sheet1.RowCount - 1 Then IXL += 1 Else Exit While
        End While

        If IXL = FPS_PO_Sheet1.RowCount - 1 Or LignesEgalesSpread(IXL, PO(indexFoursisseur).Lignes(indexLignePO)) Then
            ActualRowSpread = IXL
        Else
            ActualRowSpread = IXL - 1
        End If
        If rangLigneSplit <> 0 Then
            ActualRowSpread = IXL + rangLigneSplit - 1
        End If


        indexLigneLignePO = GetIndexLignePO(indexFoursisseur, ActualRowSpread, False)

        ' Recherche du tabpage dans lequel mettre à jour la mémoire
        For i = 1 To TAB_PO.TabPages.Count - 1
            ' Tab page 0 is skipped, and the other tabs carry the supplier ID in Tag.
            If TAB_PO.TabPages(i).Tag = IDFournisseur Then
                j = i
                Exit For
            End If
        Next


        PO(indexFoursisseur).Lignes(indexLigneLignePO).Frais = CType(TAB_PO.TabPages(j).Controls(0), CTabPO).GetSetPO.Lignes(indexLignePO).Frais
        ' The summary row's index column gives the GeneralPO line. It is copied from the supplier
        ' PO, which must be updated first.
        GeneralPO.Lignes(CType(FPS_PO.ActiveSheet.Cells(ActualRowSpread, SAVE_FPS_COL_PO_PN_INDEX).Value, Integer)).Frais = PO(indexFoursisseur).Lignes(indexLigneLignePO).Frais

    End Sub


#End Region

#Region "Gestion Certifications"
    ''' <summary>
    ''' Same row lookup and copy as for fees, then the certification display of that row is
    ''' refreshed.
    ''' </summary>
    Private Sub TabPage_CertificationsChanged(ByVal IDFournisseur As Integer, ByVal indexLignePO As Integer, ByVal rangLigneSplit As Integer)
        Dim IXL, IXL2, i, j, fournisseur, ActualRowSpread, indexFoursisseur, indexLigneLignePO, ActualRowGRID, IDFournisseurCourant As Integer
        'On sauvegarde dans l'objet PO correspondant au fournidseur
        indexFoursisseur = GetIndexPO(IDFournisseur)

        'Recherche du rérérence Fournisseur de la ligne modifiée dans la feuille Récapitulative.
        'Ici, on traite le boolean à false, car la recherche doit se faire à partir de la ligne actif
        ActualRowSpread = -1

        While Not LignesEgalesSpread(IXL, PO(indexFoursisseur).Lignes(indexLignePO))
            If IXL <> FPS_PO_Sheet1.RowCount - 1 Then IXL += 1 Else Exit While
        End While

        If IXL = FPS_PO_Sheet1.RowCount - 1 Or LignesEgalesSpread(IXL, PO(indexFoursisseur).Lignes(indexLignePO)) Then
            ActualRowSpread = IXL
        Else
            ActualRowSpread = IXL - 1
        End If
        If rangLigneSplit <> 0 Then
            ActualRowSpread = IXL + rangLigneSplit - 1
        End If


        indexLigneLignePO = GetIndexLignePO(indexFoursisseur, ActualRowSpread, False)

        ' Recherche du tabpage dans lequel mettre à jour la mémoire
        For i = 1 To TAB_PO.TabPages.Count - 1
            If TAB_PO.TabPages(i).Tag = IDFournisseur Then
                j = i
                Exit For
            End If
        Next


        PO(indexFoursisseur).Lignes(indexLigneLignePO).Certif = CType(TAB_PO.TabPages(j).Controls(0), CTabPO).GetSetPO.Lignes(indexLignePO).Certif
        GeneralPO.Lignes(CType(FPS_PO.ActiveSheet.Cells(ActualRowSpread, SAVE_FPS_COL_PO_PN_INDEX).Value, Integer)).Certif = PO(indexFoursisseur).Lignes(indexLigneLignePO).Certif

        'Personnalisation commune de l'affichage des certifications
        AfficheCertifications(FPS_PO.ActiveSheetIndex, ActualRowSpread)

    End Sub

#End Region

#Region "Gestion Onglets"

    Private Sub TabPage_Edit(ByVal IDFour As Integer)
        ' The tab index is set before Close so the parent has it once the popup closes.
        FenetreParent.IndexPOAEditer = getIndexOnglet(IDFour)
        FenetreParent.Close()
    End Sub

#End Region

#Region "Composants"
#End Region

End Class
