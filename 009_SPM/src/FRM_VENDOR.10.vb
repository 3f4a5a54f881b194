Option Explicit On
#Region "Imports"
Imports Crystal = CrystalDecisions.CrystalReports.Engine
Imports SPM.Module1
Imports SPM.CFrmTools
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports System.Runtime.InteropServices.Marshal
Imports TalvoVia
Imports TalvoVia.Third
Imports System.Data.SqlClient
#End Region
Partial Public Class FRM_VENDOR
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

    Private Sub AjouterCertification(ByVal Al As ArrayList)
        Dim t As Integer

        For i As Integer = 0 To Al.Count - 1
            If Vendor.Certifications Is Nothing Then
                ReDim Vendor.Certifications(0)
            Else
                ReDim Preserve Vendor.Certifications(Vendor.Certifications.GetUpperBound(0) + 1)
            End If

            Vendor.Certifications(Vendor.Certifications.GetUpperBound(0)) = New CVendor.SCertification

            With Vendor.Certifications(Vendor.Certifications.GetUpperBound(0))
                ' Each item is indexed 0 to 3: certification code ID, code, type ID, type. The
                ' grid columns below follow the same order.
                .IDCertifCode = Al.Item(i)(0)
                .CertifCode = Al.Item(i)(1)
                .IDCertifType = Al.Item(i)(2)
                .CertifType = Al.Item(i)(3)
            End With

            ' EtatsCertifications runs parallel to Vendor.Certifications and must keep the same
            ' upper bound.
            ReDim Preserve EtatsCertifications(Vendor.Certifications.GetUpperBound(0))

            EtatsCertifications(Vendor.Certifications.GetUpperBound(0)) = Etat.Change

            ' RowCount before the increment is the index of the new row.
            t = FPS_CERTIFICATION_Sheet1.RowCount
            FPS_CERTIFICATION_Sheet1.RowCount += 1

            '- Renseignement : Index
            FPS_CERTIFICATION_Sheet1.Cells(t, FPS_COL_VENDOR_CERTIFICATION_INDEX).Value = Vendor.Certifications.GetUpperBound(0)
            FPS_CERTIFICATION_Sheet1.Cells(t, FPS_COL_VENDOR_CERTIFICATION_IDCERTIFCODE).Value = Al.Item(i)(0)

            FPS_CERTIFICATION_Sheet1.Cells(t, FPS_COL_VENDOR_CERTIFICATION_CERTIFCODE).Value = Al.Item(i)(1)
            FPS_CERTIFICATION_Sheet1.Cells(t, FPS_COL_VENDOR_CERTIFICATION_IDCOMPANYCERTIF).Value = Al.Item(i)(2)
            FPS_CERTIFICATION_Sheet1.Cells(t, FPS_COL_VENDOR_CERTIFICATION_CERTIFTYPE).Value = Al.Item(i)(3)
        Next

        ' The counter on the filter sheet moves by the number of items added, keeping it in step
        ' with the grid.
        AjouteXElementsCompteur(FPS_CERTIFICATION_FILTRE_Sheet1, Al.Count)
        ' The section flag and the overall flag are both set so the form knows there are changes
        ' to save.
        ChangementCertification = True
        Changement = True
    End Sub

    Private Sub SupprimerCertification(ByVal index As Integer)
        ' The certification stays in the array, flagged by a Nothing CertifCode and Etat.Change,
        ' so array positions and grid indexes stay valid.
        Vendor.Certifications(index).CertifCode = Nothing
        EtatsCertifications(index) = Etat.Change
        ChangementCertification = True
        Changement = True

        AjouteXElementsCompteur(FPS_CERTIFICATION_FILTRE_Sheet1, -1)
    End Sub

    Private Sub AjouterLigneCat(ByVal LignePNTrouve As Integer, ByVal IDRef As Integer, ByVal IDDesc As Integer, ByVal Desc As String, ByVal LibellePN As String, Optional ByVal MOQ As Integer = 0)
        Dim PNTrouve As Integer, ColonneTrouvee As Integer
        Dim q As Integer, r As Integer, s As Integer

        If Vendor.Catalogue Is Nothing Then
            ReDim Vendor.Catalogue(0)
        Else
            ReDim Preserve Vendor.Catalogue(Vendor.Catalogue.GetUpperBound(0) + 1)
        End If
        q = Vendor.Catalogue.GetUpperBound(0)

        Vendor.Catalogue(q) = New CPriceList
        Vendor.Catalogue(q).IDRef = IDRef
        Vendor.Catalogue(q).IDDescription = IDDesc
        Vendor.Catalogue(q).Description = Desc
        Vendor.Catalogue(q).PN = LibellePN
        Vendor.Catalogue(q).IDTiers = DirectCast(Vendor, CThird).IDTiers
        Vendor.Catalogue(q).Code = TBX_CODE.Text
        Vendor.Catalogue(q).Nom = TBX_NAME.Text
        Vendor.Catalogue(q).DatePrix = System.DateTime.Now
        ' When no currency is chosen (value 0 or less), IDDevise keeps its default.
        If CBX_CURRENCY.SelectedValue > 0 Then Vendor.Catalogue(q).IDDevise = CInt(CBX_CURRENCY.SelectedValue)

        Dim uoms As Data.DataSet = SPM_Core.Module1.rs_Vendor.getListeUomDuPN(IDRef)
        ' With no unit rows this is an empty array, whose upper bound is -1.
        Dim itemUoms(uoms.Tables(0).Rows.Count - 1) As ComboItem
        Dim defaultUom As Integer
        For rowIndex As Integer = 0 To uoms.Tables(0).Rows.Count - 1
            itemUoms(rowIndex).m_ID = CInt(uoms.Tables(0).Rows(rowIndex).Item(0))
            itemUoms(rowIndex).m_Libelle = CStr(uoms.Tables(0).Rows(rowIndex).Item(1))
            ' A value of 1 in the third column flags the default unit. If none is flagged,
            ' defaultUom stays 0; if several are, the last one wins.
            If uoms.Tables(0).Rows(rowIndex).Item(2) = 1 Then defaultUom = CInt(uoms.Tables(0).Rows(rowIndex).Item(0))
        Next

        Dim combo As New CSpreadCombo(itemUoms, -1)


        ' EtatsCatalogue must keep the same upper bound as Vendor.Catalogue. RetireLigneCatTableau
        ' shifts and shrinks both together.
        ReDim Preserve EtatsCatalogue(Vendor.Catalogue.GetUpperBound(0))
        EtatsCatalogue(Vendor.Catalogue.GetUpperBound(0)) = Etat.Change

        '- Insert d'une ligne vierge
        r = FPS_PRICELIST_Sheet1.RowCount
        FPS_PRICELIST_Sheet1.RowCount += 1

        FPS_PRICELIST_Sheet1.Cells(r, FPS_COL_VENDOR_PRICELIST_UOM).CellType = combo
        FPS_PRICELIST_Sheet1.Cells(r, FPS_COL_VENDOR_PRICELIST_UOM).Value = defaultUom


        '- Renseignement : QuoteIndex
        FPS_PRICELIST_Sheet1.Cells(r, FPS_COL_VENDOR_PRICELIST_INDEX).Value = q
        ' The INDEX cell is read back as text because the search after the sort matches on cell
        ' text.
        Dim PNAvant As String = FPS_PRICELIST_Sheet1.Cells(r, FPS_COL_VENDOR_PRICELIST_INDEX).Text

        '- Renseignement : PN , désignation, Desc, Devise 
        FPS_PRICELIST_Sheet1.Cells(r, FPS_COL_VENDOR_PRICELIST_PN).Value = Vendor.Catalogue(q).PN
        FPS_PRICELIST_Sheet1.Cells(r, FPS_COL_VENDOR_PRICELIST_DESC).Value = Vendor.Catalogue(q).Description
        FPS_PRICELIST_Sheet1.Cells(r, FPS_COL_VENDOR_PRICELIST_CURRENCY).Value = Vendor.Catalogue(q).IDDevise
        FPS_PRICELIST_Sheet1.Cells(r, FPS_COL_VENDOR_PRICELIST_PRICE_DATE).Value = Vendor.Catalogue(q).DatePrix
        ' An MOQ of 0 means none was given, and the MOQ cell is left empty.
        If MOQ <> 0 Then
            Vendor.Catalogue(q).MOQ = MOQ
            FPS_PRICELIST_Sheet1.Cells(r, FPS_COL_VENDOR_PRICELIST_MOQ).Value = Vendor.Catalogue(q).MOQ
        End If
        FPS_PRICELIST_Sheet1.SortRows(FPS_COL_VENDOR_PRICELIST_PN, True, True)

        ' Sorting moves the new row, so it is found again by searching the INDEX column for the
        ' array position stored in PNAvant. The row number found lands in PNTrouve and is then
        ' selected and checked.
        FPS_PRICELIST.Search(0, PNAvant, False, True, False, False, 0, FPS_COL_VENDOR_PRICELIST_INDEX, FPS_PRICELIST_Sheet1.RowCount - 1, FPS_COL_VENDOR_PRICELIST_INDEX, PNTrouve, ColonneTrouvee)

        FPS_PRICELIST_Sheet1.ClearSelection()
        FPS_PRICELIST_Sheet1.ActiveRowIndex = PNTrouve
        FPS_PRICELIST_Sheet1.AddSelection(PNTrouve, -1, 1, -1)

        VerifPriceList(PNTrouve)

        ' A catalogue line is added one at a time, so the counter moves by one.
        AjouteXElementsCompteur(FPS_PRICELIST_FILTRE_Sheet1, 1)

        ChangementCatalogue = True
        Changement = True
    End Sub

    Private Sub ModifierLigneCat(ByVal Ligne As Integer, ByVal PN As CPN)
        Dim IDRef As Integer = Vendor.Catalogue(CInt(FPS_PRICELIST_Sheet1.Cells(Ligne, FPS_COL_VENDOR_PRICELIST_INDEX).Value)).IDRef
        Dim q As Integer

        ' Every row that shares the reference ID gets the new PN, then the grid is re-sorted
        ' because the PN is the sort key.
        For i As Integer = 0 To FPS_PRICELIST_Sheet1.RowCount - 1
            If Vendor.Catalogue(CInt(FPS_PRICELIST_Sheet1.Cells(i, FPS_COL_VENDOR_PRICELIST_INDEX).Value)).IDRef = IDRef Then
                FPS_PRICELIST_Sheet1.Cells(i, FPS_COL_VENDOR_PRICELIST_PN).Value = PN.PN
            End If
        Next

        FPS_PRICELIST_Sheet1.SortRows(FPS_COL_VENDOR_PRICELIST_PN, True, True)

    End Sub

    Private Sub SupprimerLigneCat(ByVal Index As Integer)
        ' A line with IDPrixCat = 0 has never been saved and is dropped from the arrays. A saved
        ' line stays, marked by a Nothing PN and Etat.Change.
        If Vendor.Catalogue(Index).IDPrixCat = 0 Then
            RetireLigneCatTableau(Index)
        Else
            Vendor.Catalogue(Index).PN = Nothing
            EtatsCatalogue(Index) = Etat.Change
            ChangementCatalogue = True
            Changement = True
        End If

        ' The counter drops for both unsaved and saved lines, since either disappears from view.
        AjouteXElementsCompteur(FPS_PRICELIST_FILTRE_Sheet1, -1)
    End Sub

    Private Sub RetireLigneCatTableau(ByVal index As Integer)
        Dim q As Integer

        For i As Integer = 0 To FPS_PRICELIST_Sheet1.RowCount - 1
            ' Entries after the removed one shift down by one, so every grid index above it drops
            ' by one. Example: indexes 0 to 3, remove 1; the rows holding 2 and 3 become 1 and 2.
            If FPS_PRICELIST_Sheet1.Cells(i, FPS_COL_VENDOR_PRICELIST_INDEX).Value > index Then
                FPS_PRICELIST_Sheet1.Cells(i, FPS_COL_VENDOR_PRICELIST_INDEX).Value -= 1
            End If
        Next

        For i As Integer = index + 1 To Vendor.Catalogue.GetUpperBound(0)
            Vendor.Catalogue(i - 1) = Vendor.Catalogue(i)
            EtatsCatalogue(i - 1) = EtatsCatalogue(i)
        Next

        ' Removing the last element sets the array to Nothing rather than leaving it empty, so the
        ' "Is Nothing" test used when adding still holds.
        If Vendor.Catalogue.GetUpperBound(0) > 0 Then
            ReDim Preserve Vendor.Catalogue(Vendor.Catalogue.GetUpperBound(0) - 1)
        Else
            Vendor.Catalogue = Nothing
        End If
        If EtatsCatalogue.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsCatalogue(EtatsCatalogue.GetUpperBound(0) - 1)
        Else
            EtatsCatalogue = Nothing
        End If
    End Sub

    Private Sub RetireDistributeurDeTableau(ByVal index As Integer)
        Dim q As Integer

        For i As Integer = 0 To FPS_DISTRIBUTOR_FOR_Sheet1.RowCount - 1
            If FPS_DISTRIBUTOR_FOR_Sheet1.Cells(i, FPS_COL_VENDOR_DISTRIBUTOR_FOR_INDEX).Value > index Then
                FPS_DISTRIBUTOR_FOR_Sheet1.Cells(i, FPS_COL_VENDOR_DISTRIBUTOR_FOR_INDEX).Value -= 1
            End If
        Next

        For i As Integer = index + 1 To Vendor.DistributeurDe.GetUpperBound(0)
            Vendor.DistributeurDe(i - 1) = Vendor.DistributeurDe(i)
            EtatsDistributeurDe(i - 1) = EtatsDistributeurDe(i)
        Next

        If Vendor.DistributeurDe.GetUpperBound(0) > 0 Then
            ReDim Preserve Vendor.DistributeurDe(Vendor.DistributeurDe.GetUpperBound(0) - 1)
        Else
            Vendor.DistributeurDe = Nothing
        End If
        If EtatsDistributeurDe.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsDistributeurDe(EtatsDistributeurDe.GetUpperBound(0) - 1)
        Else
            EtatsDistributeurDe = Nothing
        End If
    End Sub

    Private Sub AjouterDistributeurDe(ByVal DistributeurDe As ArrayList)
        Dim q As Integer, r As Integer

        For i As Integer = 0 To DistributeurDe.Count - 1
            If Vendor.DistributeurDe Is Nothing Then
                ReDim Vendor.DistributeurDe(0)
            Else
                ReDim Preserve Vendor.DistributeurDe(Vendor.DistributeurDe.GetUpperBound(0) + 1)
            End If

            q = Vendor.DistributeurDe.GetUpperBound(0)
            Vendor.DistributeurDe(q) = New CVendor.SFournisseur
            Vendor.DistributeurDe(q).IDTiers = DistributeurDe.Item(i)(0)
            Vendor.DistributeurDe(q).Code = DistributeurDe.Item(i)(1)
            Vendor.DistributeurDe(q).Nom = DistributeurDe.Item(i)(2)

            ' EtatsDistributeurDe is grown to the same upper bound as Vendor.DistributeurDe.
            ReDim Preserve EtatsDistributeurDe(q)
            EtatsDistributeurDe(q) = Etat.Change

            '- Insert d'une ligne vierge
            r = FPS_DISTRIBUTOR_FOR_Sheet1.RowCount
            FPS_DISTRIBUTOR_FOR_Sheet1.RowCount += 1

            '- Renseignement : Index
            FPS_DISTRIBUTOR_FOR_Sheet1.Cells(r, FPS_COL_VENDOR_DISTRIBUTOR_FOR_INDEX).Value = q

            '- Renseignement : Code, Nom, ...
            FPS_DISTRIBUTOR_FOR_Sheet1.Cells(r, FPS_COL_VENDOR_DISTRIBUTOR_FOR_IDVENDOR).Value = Vendor.DistributeurDe(q).IDTiers
            FPS_DISTRIBUTOR_FOR_Sheet1.Cells(r, FPS_COL_VENDOR_DISTRIBUTOR_FOR_CODE).Value = Vendor.DistributeurDe(q).Code
            FPS_DISTRIBUTOR_FOR_Sheet1.Cells(r, FPS_COL_VENDOR_DISTRIBUTOR_FOR_NAME).Value = Vendor.DistributeurDe(q).Nom
        Next
        AjouteXElementsCompteur(FPS_DISTRIBUTOR_FOR_FILTRE_Sheet1, DistributeurDe.Count)
        ChangementDistributeurDe = True
        Changement = True
    End Sub

    Private Sub ModifierDistributeurDe(ByVal IndexDistributeurDe As Integer, ByVal DistributeurDe As ArrayList)
        Dim q As Integer
        Dim r As Integer

        ' Only the first item of the list is read; it holds ID, code and name at positions 0 to 2.
        Vendor.DistributeurDe(IndexDistributeurDe).Code = DistributeurDe(0)(1)
        Vendor.DistributeurDe(IndexDistributeurDe).Nom = DistributeurDe(0)(2)

        ' The grid row is found through its INDEX cell, because sorting may have moved it away
        ' from the array position.
        For i As Integer = 0 To FPS_DISTRIBUTOR_FOR_Sheet1.RowCount - 1
            If FPS_DISTRIBUTOR_FOR_Sheet1.Cells(i, FPS_COL_VENDOR_DISTRIBUTOR_FOR_INDEX).Value = IndexDistributeurDe Then
                q = i
            End If
        Next

        FPS_DISTRIBUTOR_FOR_Sheet1.Cells(q, FPS_COL_VENDOR_DISTRIBUTOR_FOR_CODE).Value = Vendor.DistributeurDe(IndexDistributeurDe).Code
        FPS_DISTRIBUTOR_FOR_Sheet1.Cells(q, FPS_COL_VENDOR_DISTRIBUTOR_FOR_NAME).Value = Vendor.DistributeurDe(IndexDistributeurDe).Nom


        'Modification du nom de distributeur dans le tableau "distributed by"
        For i As Integer = 0 To FPS_REPRESENTED_BY_Sheet1.RowCount - 1
            If FPS_REPRESENTED_BY_Sheet1.Cells(i, FPS_COL_VENDOR_REPRESENTED_BY_IDVENDOR).Value = Vendor.DistributeurDe(IndexDistributeurDe).IDTiers Then
                FPS_REPRESENTED_BY_Sheet1.Cells(i, FPS_COL_VENDOR_REPRESENTED_BY_CODE).Value = Vendor.DistributeurDe(IndexDistributeurDe).Code
                FPS_REPRESENTED_BY_Sheet1.Cells(i, FPS_COL_VENDOR_REPRESENTED_BY_NAME).Value = Vendor.DistributeurDe(IndexDistributeurDe).Nom
            End If
        Next
    End Sub

    Private Sub SupprimerDistributeurDe(ByVal index As Integer)
        ' The entry is kept and marked by a Nothing Nom, so the grid indexes of later entries do
        ' not shift.
        Vendor.DistributeurDe(index).Nom = Nothing
        EtatsDistributeurDe(index) = Etat.Change
        ChangementDistributeurDe = True
        Changement = True

        AjouteXElementsCompteur(FPS_DISTRIBUTOR_FOR_FILTRE_Sheet1, -1)
    End Sub

    Private Sub RetireDistribueParTableau(ByVal index As Integer)
        Dim q As Integer

        For i As Integer = 0 To FPS_REPRESENTED_BY_Sheet1.RowCount - 1
            If FPS_REPRESENTED_BY_Sheet1.Cells(i, FPS_COL_VENDOR_REPRESENTED_BY_INDEX).Value > index Then
                FPS_REPRESENTED_BY_Sheet1.Cells(i, FPS_COL_VENDOR_REPRESENTED_BY_INDEX).Value -= 1
            End If
        Next

        For i As Integer = index + 1 To Vendor.DistribuePar.GetUpperBound(0)
            Vendor.DistribuePar(i - 1) = Vendor.DistribuePar(i)
            EtatsDistribuePar(i - 1) = EtatsDistribuePar(i)
        Next

        If Vendor.DistribuePar.GetUpperBound(0) > 0 Then
            ReDim Preserve Vendor.DistribuePar(Vendor.DistribuePar.GetUpperBound(0) - 1)
        Else
            Vendor.DistribuePar = Nothing
        End If
        If EtatsDistribuePar.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsDistribuePar(EtatsDistribuePar.GetUpperBound(0) - 1)
        Else
            EtatsDistribuePar = Nothing
        End If
    End Sub

End Class
