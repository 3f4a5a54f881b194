' Keeps a vendor's editable lists and their FarPoint grids in step, and handles the window's load
' and close, change tracking, tab loading and grid menus. Each list (certifications, catalogue
' lines, distributor-for, represented-by) is an array on Vendor paired with a state array of the
' same length. Each grid row stores in its INDEX column the array position it shows. Adding
' appends to both arrays and adds a row. Deleting a saved entry empties one field and marks it
' Change, while removing an entry outright shifts the arrays and renumbers the INDEX cells.
' ChargementEnCours must be True while controls are filled, so the change handlers ignore those
' events.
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

    ''' <summary>
    ''' Appends one certification per item of Al, each item read as (code id, code, type id, type).
    ''' The array, the state array and the grid grow together, so the new entry's upper bound is
    ''' also the INDEX of its row. An empty list adds nothing but still sets the change flags.
    ''' </summary>
    Private Sub AjouterCertification(ByVal Al As ArrayList)
        Dim t As Integer

        For i As Integer = 0 To Al.Count - 1
            ' A vendor with no certifications yet gets a one-element array; otherwise the array
            ' grows by one and keeps its entries.
            If Vendor.Certifications Is Nothing Then
                ReDim Vendor.Certifications(0)
            Else
                ReDim Preserve Vendor.Certifications(Vendor.Certifications.GetUpperBound(0) + 1)
            End If

            Vendor.Certifications(Vendor.Certifications.GetUpperBound(0)) = New CVendor.SCertification

            With Vendor.Certifications(Vendor.Certifications.GetUpperBound(0))
                .IDCertifCode = Al.Item(i)(0)
                .CertifCode = Al.Item(i)(1)
                .IDCertifType = Al.Item(i)(2)
                .CertifType = Al.Item(i)(3)
            End With

            ' ReDim Preserve also creates the state array when it is Nothing, and keeps it as long
            ' as Certifications.
            ReDim Preserve EtatsCertifications(Vendor.Certifications.GetUpperBound(0))

            EtatsCertifications(Vendor.Certifications.GetUpperBound(0)) = Etat.Change

            ' The new row goes after the last one: with 3 rows, t is 3 and RowCount becomes 4.
            t = FPS_CERTIFICATION_Sheet1.RowCount
            FPS_CERTIFICATION_Sheet1.RowCount += 1

            '- Renseignement : Index
            FPS_CERTIFICATION_Sheet1.Cells(t, FPS_COL_VENDOR_CERTIFICATION_INDEX).Value = Vendor.Certifications.GetUpperBound(0)
            FPS_CERTIFICATION_Sheet1.Cells(t, FPS_COL_VENDOR_CERTIFICATION_IDCERTIFCODE).Value = Al.Item(i)(0)

            FPS_CERTIFICATION_Sheet1.Cells(t, FPS_COL_VENDOR_CERTIFICATION_CERTIFCODE).Value = Al.Item(i)(1)
            FPS_CERTIFICATION_Sheet1.Cells(t, FPS_COL_VENDOR_CERTIFICATION_IDCOMPANYCERTIF).Value = Al.Item(i)(2)
            FPS_CERTIFICATION_Sheet1.Cells(t, FPS_COL_VENDOR_CERTIFICATION_CERTIFTYPE).Value = Al.Item(i)(3)
        Next

        ' The filter counter is raised once for the whole batch, by the number of items.
        AjouteXElementsCompteur(FPS_CERTIFICATION_FILTRE_Sheet1, Al.Count)
        ChangementCertification = True
        Changement = True
    End Sub

    ''' <summary>
    ''' The entry stays in the array, emptied of its code and marked Change, so the INDEX values of
    ''' the other rows stay valid. The grid row itself is removed by the caller.
    ''' </summary>
    Private Sub SupprimerCertification(ByVal index As Integer)
        Vendor.Certifications(index).CertifCode = Nothing
        EtatsCertifications(index) = Etat.Change
        ChangementCertification = True
        Changement = True

        AjouteXElementsCompteur(FPS_CERTIFICATION_FILTRE_Sheet1, -1)
    End Sub

    ''' <summary>
    ''' Adds one catalogue line for part IDRef and shows it as a new price-list row. The line is
    ''' filled from the form's code, name and currency, with the current time as its price date. The
    ''' row is then sorted, selected and passed to VerifPriceList. MOQ is stored only when it is
    ''' nonzero.
    ''' </summary>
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
        Vendor.Catalogue(q).IDTiers = Vendor.IDTiers
        Vendor.Catalogue(q).Code = TBX_CODE.Text
        Vendor.Catalogue(q).Nom = TBX_NAME.Text
        Vendor.Catalogue(q).DatePrix = System.DateTime.Now
        ' With no currency chosen (a value of 0 or less), IDDevise keeps its default.
        If CBX_CURRENCY.SelectedValue > 0 Then Vendor.Catalogue(q).IDDevise = CInt(CBX_CURRENCY.SelectedValue)

        ' The part's units come back one per row as (id, label, default flag). The row whose flag
        ' is 1 gives the default unit; if several rows are flagged the last one wins, and if none
        ' is the default stays 0.
        Dim uoms As Data.DataSet = SPM_Core.Module1.rs_Vendor.getListeUomDuPN(IDRef)
        ' An upper bound of Count - 1 gives an empty array when the part has no unit: 0 rows gives
        ' itemUoms(-1).
        Dim itemUoms(uoms.Tables(0).Rows.Count - 1) As ComboItem
        Dim defaultUom As Integer
        For rowIndex As Integer = 0 To uoms.Tables(0).Rows.Count - 1
            itemUoms(rowIndex).m_ID = CInt(uoms.Tables(0).Rows(rowIndex).Item(0))
            itemUoms(rowIndex).m_Libelle = CStr(uoms.Tables(0).Rows(rowIndex).Item(1))
            If uoms.Tables(0).Rows(rowIndex).Item(2) = 1 Then defaultUom = CInt(uoms.Tables(0).Rows(rowIndex).Item(0))
        Next

        Dim combo As New CSpreadCombo(itemUoms, -1)


        ' The state array grows with the catalogue, so that EtatsCatalogue(q) exists for the new
        ' line.
        ReDim Preserve EtatsCatalogue(Vendor.Catalogue.GetUpperBound(0))
        EtatsCatalogue(Vendor.Catalogue.GetUpperBound(0)) = Etat.Change

        '- Insert d'une ligne vierge
        r = FPS_PRICELIST_Sheet1.RowCount
        FPS_PRICELIST_Sheet1.RowCount += 1

        ' Each row gets its own unit combo, built from the units of its own part.
        FPS_PRICELIST_Sheet1.Cells(r, FPS_COL_VENDOR_PRICELIST_UOM).CellType = combo
        ' The line takes the unit shown (the cell changes before the row has its INDEX).
        Vendor.Catalogue(q).IDUOM = defaultUom
        FPS_PRICELIST_Sheet1.Cells(r, FPS_COL_VENDOR_PRICELIST_UOM).Value = defaultUom


        '- Renseignement : QuoteIndex
        FPS_PRICELIST_Sheet1.Cells(r, FPS_COL_VENDOR_PRICELIST_INDEX).Value = q
        ' The INDEX text is kept, not the PN. Sorting moves the row, and searching that column for
        ' this text finds it again. For example, with q = 4, a line whose PN sorts first ends up
        ' at row 0.
        Dim PNAvant As String = FPS_PRICELIST_Sheet1.Cells(r, FPS_COL_VENDOR_PRICELIST_INDEX).Text

        '- Renseignement : PN , désignation, Desc, Devise 
        FPS_PRICELIST_Sheet1.Cells(r, FPS_COL_VENDOR_PRICELIST_PN).Value = Vendor.Catalogue(q).PN
        FPS_PRICELIST_Sheet1.Cells(r, FPS_COL_VENDOR_PRICELIST_DESC).Value = Vendor.Catalogue(q).Description
        FPS_PRICELIST_Sheet1.Cells(r, FPS_COL_VENDOR_PRICELIST_CURRENCY).Value = Vendor.Catalogue(q).IDDevise
        FPS_PRICELIST_Sheet1.Cells(r, FPS_COL_VENDOR_PRICELIST_PRICE_DATE).Value = Vendor.Catalogue(q).DatePrix
        If MOQ <> 0 Then
            Vendor.Catalogue(q).MOQ = MOQ
            FPS_PRICELIST_Sheet1.Cells(r, FPS_COL_VENDOR_PRICELIST_MOQ).Value = Vendor.Catalogue(q).MOQ
        End If
        ' Rows are sorted ascending by PN after each addition, so r no longer reliably points at
        ' the new row.
        FPS_PRICELIST_Sheet1.SortRows(FPS_COL_VENDOR_PRICELIST_PN, True, True)

        ' The search covers the INDEX column from row 0 to the last row, and the row found becomes
        ' PNTrouve.
        FPS_PRICELIST.Search(0, PNAvant, False, True, False, False, 0, FPS_COL_VENDOR_PRICELIST_INDEX, FPS_PRICELIST_Sheet1.RowCount - 1, FPS_COL_VENDOR_PRICELIST_INDEX, PNTrouve, ColonneTrouvee)

        ' Only the new row stays selected and active; a column of -1 with a count of -1 selects
        ' the whole row.
        FPS_PRICELIST_Sheet1.ClearSelection()
        FPS_PRICELIST_Sheet1.ActiveRowIndex = PNTrouve
        FPS_PRICELIST_Sheet1.AddSelection(PNTrouve, -1, 1, -1)

        VerifPriceList(PNTrouve)

        AjouteXElementsCompteur(FPS_PRICELIST_FILTRE_Sheet1, 1)

        ChangementCatalogue = True
        Changement = True
    End Sub

    ''' <summary>
    ''' Writes the new part number into every row whose line has the same IDRef as row Ligne, then
    ''' sorts again. Only the grid cells change here. The CellChanged handler has no case for the PN
    ''' column, so the PN stored in Vendor.Catalogue is left as it was.
    ''' </summary>
    Private Sub ModifierLigneCat(ByVal Ligne As Integer, ByVal PN As CPN)
        Dim IDRef As Integer = Vendor.Catalogue(CInt(FPS_PRICELIST_Sheet1.Cells(Ligne, FPS_COL_VENDOR_PRICELIST_INDEX).Value)).IDRef
        Dim q As Integer

        For i As Integer = 0 To FPS_PRICELIST_Sheet1.RowCount - 1
            If Vendor.Catalogue(CInt(FPS_PRICELIST_Sheet1.Cells(i, FPS_COL_VENDOR_PRICELIST_INDEX).Value)).IDRef = IDRef Then
                FPS_PRICELIST_Sheet1.Cells(i, FPS_COL_VENDOR_PRICELIST_PN).Value = PN.PN
            End If
        Next

        ' The edited rows can move once their new PN is sorted.
        FPS_PRICELIST_Sheet1.SortRows(FPS_COL_VENDOR_PRICELIST_PN, True, True)

    End Sub

    ''' <summary>
    ''' A line with IDPrixCat 0 is taken out of the arrays at once. Any other line keeps its slot,
    ''' emptied of its PN and marked Change. Either way the filter counter drops by one, and the
    ''' caller removes the grid row.
    ''' </summary>
    Private Sub SupprimerLigneCat(ByVal Index As Integer)
        If Vendor.Catalogue(Index).IDPrixCat = 0 Then
            RetireLigneCatTableau(Index)
        Else
            Vendor.Catalogue(Index).PN = Nothing
            EtatsCatalogue(Index) = Etat.Change
            ChangementCatalogue = True
            Changement = True
        End If

        AjouteXElementsCompteur(FPS_PRICELIST_FILTRE_Sheet1, -1)
    End Sub

    Private Sub RetireLigneCatTableau(ByVal index As Integer)
        Dim q As Integer

        For i As Integer = 0 To FPS_PRICELIST_Sheet1.RowCount - 1
            ' Only rows whose INDEX is greater than the removed one change; the comparison is made
            ' late-bound on the cell value.
            If FPS_PRICELIST_Sheet1.Cells(i, FPS_COL_VENDOR_PRICELIST_INDEX).Value > index Then
                FPS_PRICELIST_Sheet1.Cells(i, FPS_COL_VENDOR_PRICELIST_INDEX).Value -= 1
            End If
        Next

        ' Entries and their states after index each move down one slot, so the last slot becomes
        ' spare before it is cut off.
        For i As Integer = index + 1 To Vendor.Catalogue.GetUpperBound(0)
            Vendor.Catalogue(i - 1) = Vendor.Catalogue(i)
            EtatsCatalogue(i - 1) = EtatsCatalogue(i)
        Next

        ' Removing the only entry (upper bound 0) leaves the array as Nothing, which the add
        ' methods treat as empty.
        If Vendor.Catalogue.GetUpperBound(0) > 0 Then
            ReDim Preserve Vendor.Catalogue(Vendor.Catalogue.GetUpperBound(0) - 1)
        Else
            Vendor.Catalogue = Nothing
        End If
        ' The state array is shrunk separately, by its own upper bound, and set to Nothing when
        ' its last entry goes.
        If EtatsCatalogue.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsCatalogue(EtatsCatalogue.GetUpperBound(0) - 1)
        Else
            EtatsCatalogue = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same removal as RetireLigneCatTableau, for the distributor-for array, its state array and
    ''' the FPS_DISTRIBUTOR_FOR grid.
    ''' </summary>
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

    ''' <summary>
    ''' Appends one distributor-for entry per item, each read as (vendor id, code, name). Each entry
    ''' gets state Change and a grid row whose INDEX is its array position, and the counter rises by
    ''' the item count.
    ''' </summary>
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

            ' ReDim Preserve creates EtatsDistributeurDe when it is Nothing and keeps it as long
            ' as DistributeurDe.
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

    ''' <summary>
    ''' Updates the code and name of entry IndexDistributeurDe from the first item of the list. It
    ''' then refreshes that entry's row, found by its INDEX, and every represented-by row carrying
    ''' the same vendor id.
    ''' </summary>
    Private Sub ModifierDistributeurDe(ByVal IndexDistributeurDe As Integer, ByVal DistributeurDe As ArrayList)
        Dim q As Integer
        Dim r As Integer

        Vendor.DistributeurDe(IndexDistributeurDe).Code = DistributeurDe(0)(1)
        Vendor.DistributeurDe(IndexDistributeurDe).Nom = DistributeurDe(0)(2)

        ' The loop runs over all rows and keeps the last row whose INDEX matches.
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

    ''' <summary>
    ''' Soft deletion as for certifications: the name is emptied and the entry marked Change, so
    ''' every INDEX stays valid.
    ''' </summary>
    Private Sub SupprimerDistributeurDe(ByVal index As Integer)
        Vendor.DistributeurDe(index).Nom = Nothing
        EtatsDistributeurDe(index) = Etat.Change
        ChangementDistributeurDe = True
        Changement = True

        AjouteXElementsCompteur(FPS_DISTRIBUTOR_FOR_FILTRE_Sheet1, -1)
    End Sub

    ''' <summary>
    ''' Same removal as RetireLigneCatTableau, applied to DistribuePar, its state array and the
    ''' represented-by grid.
    ''' </summary>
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


#Region "Fenêtre"
    ''' <summary>
    ''' As for the customer: an existing vendor opens in modification or consultation after the
    ''' Category_Vendor right, the grids are laid out and the combos filled before the vendor is
    ''' shown. ChargementEnCours stays True until the end.
    ''' </summary>
    Private Sub FRM_VENDOR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ChargementEnCours = True
        DebutAttente()

        InitStyle(Me)
        ' When no rights row is labelled Category_Vendor, ModeOuverture keeps the value it had on
        ' entry.
        If ModeOuverture <> SPM_Core.Module1.ModeOuverture.Creation Then
            For CATEGORIE_ROW As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(CATEGORIE_ROW)("LIBELLE") = "Category_Vendor" Then
                    If DroitsUtilisateur.Tables("CATEGORIES").Rows(CATEGORIE_ROW)("MODIFIER") Then
                        ModeOuverture = SPM_Core.Module1.ModeOuverture.Modification
                    Else
                        ModeOuverture = SPM_Core.Module1.ModeOuverture.Consultation
                    End If
                End If
            Next
        End If

        InitMenuExtender(MenuExtender1)
        MiseEnFormeSpread()
        InitCombos()
        If ModeOuverture <> SPM_Core.Module1.ModeOuverture.Creation Then
            AfficheGeneralInfos()
        End If

        ' The wait state opened by DebutAttente closes before ChargementEnCours drops, so the
        ' change handlers count edits only once the window is filled.
        FinAttente(False)
        ChargementEnCours = False
    End Sub

    Private Sub FRM_VENDOR_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    ''' <summary>
    ''' Child windows close first and any of them can veto with Abort; then unsaved changes are
    ''' offered for saving.
    ''' </summary>
    Private Sub FRM_VENDOR_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Children are closed one by one. The first child that ends with Abort stops the loop,
        ' cancels this close and passes Abort on through this form's DialogResult.
        For Each frm As Form In FenetresEnfants
            frm.Activate()
            frm.Close()
            If frm.DialogResult = Windows.Forms.DialogResult.Abort Then
                e.Cancel = True
                DialogResult = Windows.Forms.DialogResult.Abort
                Return
            End If
        Next
        Me.Activate()

        ' DialogResult ends as Yes after a successful save and as No when the user declines to
        ' save. It ends as Abort when saving fails or the user cancels, and is left untouched when
        ' nothing changed.
        If Changement Then
            Me.DialogResult = Windows.Forms.DialogResult.No
            Dim iretour As DialogResult = MessageBox.Show(ressource.GetString("Question_SaveBeforeClosing"), ressource.GetString("Title_Vendor"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If iretour = Windows.Forms.DialogResult.Yes Then
                If EnregistreVendor(False) = False Then
                    e.Cancel = True
                    Me.DialogResult = Windows.Forms.DialogResult.Abort
                Else
                    Me.DialogResult = Windows.Forms.DialogResult.Yes
                End If
            ElseIf iretour = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Me.DialogResult = Windows.Forms.DialogResult.Abort
            End If
        End If
    End Sub
#End Region

#Region "Changement"
    ''' <summary>
    ''' Any edit or selection made outside loading sets Changement, which the closing handler checks
    ''' before offering to save.
    ''' </summary>
    Private Sub TexteChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBX_NAME.TextChanged, TBX_CODE.TextChanged, TBX_MAIN_WEBSITE.TextChanged, TBX_DISCOUNT.TextChanged, TBX_MOV.TextChanged, CBX_CURRENCY.SelectedIndexChanged, CBX_RELIABILITY.SelectedIndexChanged, CBX_VAT.SelectedIndexChanged
        If Not ChargementEnCours Then Changement = True
    End Sub

    ''' <summary>
    ''' The main address exists as soon as one of its fields holds something (country index 0
    ''' counts as empty). Emptied, a saved address keeps its id with no type, and an unsaved one
    ''' is dropped; contacts of the main site then lose it.
    ''' </summary>
    Private Sub CoordPrincipaleChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBX_MAIN_ADDRESS_COUNTRY.SelectedIndexChanged, TBX_MAIN_ADDRESS_1.TextChanged, TBX_MAIN_ADDRESS_2.TextChanged, TBX_MAIN_ADDRESS_3.TextChanged, TBX_MAIN_ZC.TextChanged, TBX_MAIN_CITY.TextChanged, TBX_MAIN_PHONE.TextChanged, TBX_MAIN_FAX.TextChanged, TBX_MAIN_MAIL.TextChanged, TBX_MAIN_STATE.TextChanged
        If ChargementEnCours Then Exit Sub
        ' Every field is copied on each event, so the object mirrors the whole block and not only
        ' the control that changed.
        If TBX_MAIN_ADDRESS_1.Text <> "" Or TBX_MAIN_ADDRESS_2.Text <> "" Or TBX_MAIN_ADDRESS_3.Text <> "" _
            Or TBX_MAIN_ZC.Text <> "" Or TBX_MAIN_CITY.Text <> "" Or TBX_MAIN_STATE.Text <> "" _
            Or CBX_MAIN_ADDRESS_COUNTRY.SelectedIndex <> 0 Or TBX_MAIN_PHONE.Text <> "" Or TBX_MAIN_FAX.Text <> "" _
            Or TBX_MAIN_MAIL.Text <> "" Then
            If Vendor.CoordPrinc Is Nothing Then Vendor.CoordPrinc = New TalvoVia.Third.CCoordonnees
            Vendor.CoordPrinc.Type = "P"c
            Vendor.CoordPrinc.Adresse1 = TBX_MAIN_ADDRESS_1.Text
            Vendor.CoordPrinc.Adresse2 = TBX_MAIN_ADDRESS_2.Text
            Vendor.CoordPrinc.Adresse3 = TBX_MAIN_ADDRESS_3.Text
            Vendor.CoordPrinc.ZC = TBX_MAIN_ZC.Text
            Vendor.CoordPrinc.Ville = TBX_MAIN_CITY.Text
            Vendor.CoordPrinc.Etat = TBX_MAIN_STATE.Text
            Vendor.CoordPrinc.IDPays = CBX_MAIN_ADDRESS_COUNTRY.SelectedValue
            Vendor.CoordPrinc.Tel = TBX_MAIN_PHONE.Text
            Vendor.CoordPrinc.Fax = TBX_MAIN_FAX.Text
            Vendor.CoordPrinc.Mail = TBX_MAIN_MAIL.Text
        ElseIf Vendor.CoordPrinc IsNot Nothing Then
            If Vendor.CoordPrinc.IDCoord <> 0 Then
                Vendor.CoordPrinc.NomSite = Nothing
                Vendor.CoordPrinc.Type = Nothing
            Else
                Vendor.CoordPrinc = Nothing
            End If
            ' Contacts whose site cell shows the localized main-site label are cleared, since that
            ' site is gone.
            For i As Integer = 0 To FPS_CONTACT_Sheet1.RowCount - 1
                If FPS_CONTACT_Sheet1.Cells(i, FPS_COL_VENDOR_CONTACT_SITE).Value = ressource.GetString("Various_MainSite") Then
                    FPS_CONTACT_Sheet1.Cells(i, FPS_COL_VENDOR_CONTACT_SITE).Value = ""
                End If
            Next
        End If
        ' The flags are set on each event outside loading, including one that empties a block that
        ' was already empty.
        Changement = True
        ChangementCoordPrinc = True
    End Sub

    ''' <summary>
    ''' Only the upper bound is checked: "100" is kept and "150" is cleared.
    ''' </summary>
    Private Sub TBX_DISCOUNT_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBX_DISCOUNT.Leave
        ' Text that IsNumeric rejects, an empty box included, is cleared: "12.5" stays and "abc"
        ' is cleared.
        If Not IsNumeric(TBX_DISCOUNT.Text) Then
            TBX_DISCOUNT.Text = ""
        ElseIf CDbl(TBX_DISCOUNT.Text) > 100 Then
            TBX_DISCOUNT.Text = ""
        End If
    End Sub
#End Region

#Region "TabAddress"
    Private Sub PCT_WEB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PCT_WEB.Click
        Try
            ' Only web addresses are opened.
            Dim url As String = TBX_MAIN_WEBSITE.Text.Trim()
            ' A bare host name gets the http prefix. Text that already holds a scheme keeps it and
            ' must pass the check below, so an ftp address is refused.
            If Not url.Contains("://") Then url = "http://" & url
            Dim webAddress As New Uri(url)
            If webAddress.Scheme <> Uri.UriSchemeHttp AndAlso webAddress.Scheme <> Uri.UriSchemeHttps Then Throw New UriFormatException()
            Process.Start(webAddress.AbsoluteUri)
        Catch ex As Exception
            Dim FrmErr As New FRM_InfoErreur(ressource.GetString("Title_Vendor"), ressource.GetString("Error_BadURL"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.jamais, False)
            FrmErr.ShowDialog()
            FrmErr.Dispose()
        End Try
    End Sub

    Private Sub PCT_MAIL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PCT_MAIL.Click
        OuvreMail(TBX_MAIN_MAIL.Text)
    End Sub

    ''' <summary>
    ''' Each tab loads its data once per window, and only for a saved vendor (categories load for a
    ''' new one too).
    ''' </summary>
    Private Sub TAB_ADDRESS_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TAB_ADDRESS.SelectedIndexChanged
        If TAB_ADDRESS.SelectedTab Is Nothing Then Exit Sub
        ' A vendor counts as saved once it has an IDTiers. While it has none, the tab flags stay
        ' False, so each tab loads the first time it is selected after the vendor gets its id.
        Dim saved As Boolean = (Vendor.IDTiers <> 0)
        Select Case TAB_ADDRESS.SelectedTab.Name
            Case "TAB_SITE_ADDRESS"
                If Not TABSITEDejaActive And saved Then
                    AfficheInfosCoord(False)
                    TABSITEDejaActive = True
                End If
            Case "TAB_CONTACT"
                If Not TABCONTACTDejaActive And saved Then
                    AfficheInfosContact(False)
                    TABCONTACTDejaActive = True
                End If
            Case "TAB_FORWARDAGENT"
                If Not TABFORWARDAGENTDejaActive And saved Then
                    AfficheInfosTrans(False)
                    TABFORWARDAGENTDejaActive = True
                End If
            Case "TAB_DISTRIBUTOR_FOR"
                If Not TABDISTRIBUTORFORDejaActive And saved Then
                    AfficheInfosDistributorFor(False)
                    TABDISTRIBUTORFORDejaActive = True
                End If
            Case "TAB_REPRESENTED_BY"
                If Not TABREPRESENTEDBYDejaActive And saved Then
                    AfficheInfosRepresentedBy(False)
                    TABREPRESENTEDBYDejaActive = True
                End If
            Case "TAB_CERTIFICATIONS"
                If Not TABCERTIFICATIONDejaActive And saved Then
                    AfficheInfosCertification(False)
                    TABCERTIFICATIONDejaActive = True
                End If
            Case "TAB_CATEGORY"
                If Not TABCATEGORYDejaActive Then
                    AfficheInfosCategory()
                    TABCATEGORYDejaActive = True
                End If
        End Select
        ' The selected index is recorded on every change, even when nothing is loaded.
        CurrentTabPage = TAB_ADDRESS.SelectedIndex
    End Sub

    Private Sub TAB_QUOTATIONS_ORDERS_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TAB_QUOTATIONS_ORDERS.SelectedIndexChanged
        ' Unlike the address tabs, this whole group is skipped for an unsaved vendor, and its
        ' selected index is not recorded.
        If TAB_QUOTATIONS_ORDERS.SelectedTab Is Nothing OrElse Vendor.IDTiers = 0 Then Exit Sub
        Select Case TAB_QUOTATIONS_ORDERS.SelectedTab.Name
            Case "TAB_RFQ"
                If Not TABRFQDejaActive Then
                    AfficheInfosRFQ(False)
                    TABRFQDejaActive = True
                End If
            Case "TAB_PO"
                If Not TABORDERSDejaActive Then
                    AfficheInfosPO(False)
                    TABORDERSDejaActive = True
                End If
            Case "TAB_INVOICE"
                If Not TABINVOICEDejaActive Then
                    AfficheInfosFactures(False)
                    TABINVOICEDejaActive = True
                End If
            Case "TAB_PRICE_LIST"
                If Not TABPRICELISTDejaActive Then
                    AfficheInfosCatalogue(False)
                    TABPRICELISTDejaActive = True
                End If
            Case "TAB_EO"
                If Not TABEODejaActive Then
                    afficheInfosEO()
                    TABEODejaActive = True
                End If
        End Select
    End Sub
#End Region

#Region "Contacts"
    Private Sub FPS_CONTACT_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_CONTACT.CellClick
        ' A right click on an unselected row makes it the only selection before the menu opens.
        ' The selection handler is then called directly, so the menu states follow the new
        ' selection.
        If e.Button = MouseButtons.Right AndAlso Not e.ColumnHeader AndAlso Not FPS_CONTACT_Sheet1.IsSelected(e.Row, -1) Then
            FPS_CONTACT_Sheet1.ClearSelection()
            FPS_CONTACT_Sheet1.ActiveRowIndex = e.Row
            FPS_CONTACT_Sheet1.AddSelection(e.Row, -1, 1, -1)
            FPS_CONTACT_SelectionChanged(sender, New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View, FPS_CONTACT_Sheet1.GetSelection(0)))
        End If
    End Sub

    Private Sub FPS_CONTACT_CellDoubleClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_CONTACT.CellDoubleClick
        ' View is enabled only when exactly one row is selected, so a double click opens a contact
        ' only in that case.
        If Not e.ColumnHeader AndAlso FPS_CONTACT_Sheet1.RowCount <> 0 AndAlso CTXMNU_CONTACT_VIEW.Enabled Then
            CTXMNU_CONTACT_VIEW_Click(sender, New EventArgs)
        End If
    End Sub

    Private Sub FPS_CONTACT_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FPS_CONTACT.KeyPress
        ' Enter acts like the View menu, under the same condition as a double click.
        If e.KeyChar = ControlChars.Cr AndAlso FPS_CONTACT_Sheet1.RowCount <> 0 AndAlso CTXMNU_CONTACT_VIEW.Enabled Then
            CTXMNU_CONTACT_VIEW_Click(sender, New EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the filter columns above the matching contact columns.
    ''' </summary>
    Private Sub FPS_CONTACT_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles FPS_CONTACT.LeftChange
        FPS_CONTACT_FILTRE.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub

    ''' <summary>
    ''' View acts on one contact; new and delete need a window that is not read-only.
    ''' </summary>
    Private Sub FPS_CONTACT_SelectionChanged(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_CONTACT.SelectionChanged
        ' Rows are summed over all selection ranges. Ranges of 2 and 1 rows give 3, which disables
        ' View and, outside consultation, enables delete. Hidden menu items are left as they are.
        Dim nb As Integer = 0
        For y1 As Integer = 0 To FPS_CONTACT_Sheet1.GetSelections.GetUpperBound(0)
            nb += FPS_CONTACT_Sheet1.GetSelections(y1).RowCount
        Next
        Dim edition As Boolean = (ModeOuverture <> SPM_Core.Module1.ModeOuverture.Consultation)
        If CTXMNU_CONTACT_VIEW.Visible Then CTXMNU_CONTACT_VIEW.Enabled = (nb = 1)
        If CTXMNU_CONTACT_NEW.Visible Then CTXMNU_CONTACT_NEW.Enabled = edition
        If CTXMNU_CONTACT_DEL.Visible Then CTXMNU_CONTACT_DEL.Enabled = edition AndAlso nb > 0
    End Sub

    ''' <summary>
    ''' Only one contact can be the default: ticking one clears the other, and both are marked
    ''' changed.
    ''' </summary>
    Private Sub FPS_CONTACT_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_CONTACT.ButtonClicked
        ' Only checkbox cells count, and nothing changes in consultation.
        If Not TypeOf e.EditingControl Is FarPoint.Win.FpCheckBox OrElse ModeOuverture = SPM_Core.Module1.ModeOuverture.Consultation Then Exit Sub
        Dim index As Integer = CInt(FPS_CONTACT_Sheet1.Cells(e.Row, FPS_COL_VENDOR_CONTACT_INDEX).Value)
        If FPS_CONTACT_Sheet1.Cells(e.Row, e.Column).Value = True Then
            ' At most one other row was ticked before, so the search stops at the first one found.
            For Compteur As Integer = 0 To FPS_CONTACT_Sheet1.RowCount - 1
                If Compteur <> e.Row AndAlso FPS_CONTACT_Sheet1.Cells(Compteur, e.Column).Value = True Then
                    FPS_CONTACT_Sheet1.Cells(Compteur, e.Column).Value = False
                    Dim autre As Integer = CInt(FPS_CONTACT_Sheet1.Cells(Compteur, FPS_COL_VENDOR_CONTACT_INDEX).Value)
                    Vendor.Contact(autre).Defaut = False
                    EtatsContacts(autre) = Etat.Change
                    Exit For
                End If
            Next
        End If
        ' Unticking just stores False for this contact; no other contact becomes the default.
        Vendor.Contact(index).Defaut = CBool(FPS_CONTACT_Sheet1.Cells(e.Row, e.Column).Value)
        EtatsContacts(index) = Etat.Change
        ChangementContact = True
        Changement = True
    End Sub
#End Region

#Region "Certifications"
    ''' <summary>
    ''' The certification codes picked in the vendor's list come back as (code id, code, type
    ''' id, type) and are added by AjouterCertification.
    ''' </summary>
    Private Sub CTXMNU_CERTIFICATION_ADD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_CERTIFICATION_ADD.Click
        ' The list opens for the vendor's IDTiers in extended selection, so several codes can be
        ' picked. Its Closing handler is hooked before Open, so the picked codes are read as the
        ' list closes.
        Dim Liste As New FRM_Liste(New FRM_Liste.ListeCertifications With {.IDTiers = Vendor.IDTiers}, True, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, -1, True, False, False)
        Liste.MdiParent = MdiParent
        Liste.FenetreParent = Me
        AddHandler Liste.Closing, AddressOf FRM_LISTE_CERTIFICATION_Closing
        ' Only a list that opened is registered as a child, so FRM_VENDOR_Closing closes it first.
        If Liste.Open Then FenetresEnfants.Add(Liste)
    End Sub

    Private Sub FRM_LISTE_CERTIFICATION_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim selected As ArrayList = CType(sender, FRM_Liste).GetSelectedID
        ' A list closed with no selection gives Nothing or an empty list, and nothing is added.
        If selected IsNot Nothing AndAlso selected.Count > 0 Then AjouterCertification(selected)
    End Sub

    Private Sub CTXMNU_CERTIFICATION_DEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_CERTIFICATION_DEL.Click
        If MessageBox.Show(ressource.GetString("Question_RemoveSelectedItems"), ressource.GetString("Title_Vendor"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        Dim lignes As New ArrayList
        ' Each selected row soft-deletes its certification through its INDEX, and its row number
        ' is kept so the rows can be removed afterwards.
        For i As Integer = 0 To FPS_CERTIFICATION_Sheet1.GetSelections.Length - 1
            For row As Integer = FPS_CERTIFICATION_Sheet1.GetSelection(i).Row To FPS_CERTIFICATION_Sheet1.GetSelection(i).Row + FPS_CERTIFICATION_Sheet1.GetSelection(i).RowCount - 1
                SupprimerCertification(CInt(FPS_CERTIFICATION_Sheet1.Cells(row, FPS_COL_VENDOR_CERTIFICATION_INDEX).Value))
                lignes.Add(row)
            Next
        Next
        ' Rows go from the highest index down so the indexes left in the list stay valid.
        lignes.Sort()
        For i As Integer = lignes.Count - 1 To 0 Step -1
            FPS_CERTIFICATION_Sheet1.Rows.Remove(CInt(lignes(i)), 1)
        Next
        FPS_CERTIFICATION_Sheet1.ClearSelection()
        ' The selection is cleared, so delete stays disabled until a new selection is made.
        If CTXMNU_CERTIFICATION_DEL.Visible Then CTXMNU_CERTIFICATION_DEL.Enabled = False
    End Sub

    Private Sub FPS_CERTIFICATION_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_CERTIFICATION.CellClick
        ' Same right-click selection as for contacts, followed by a direct refresh of the menu
        ' states.
        If e.Button = MouseButtons.Right AndAlso Not e.ColumnHeader AndAlso Not FPS_CERTIFICATION_Sheet1.IsSelected(e.Row, -1) Then
            FPS_CERTIFICATION_Sheet1.ClearSelection()
            FPS_CERTIFICATION_Sheet1.ActiveRowIndex = e.Row
            FPS_CERTIFICATION_Sheet1.AddSelection(e.Row, -1, 1, -1)
            FPS_CERTIFICATION_SelectionChanged(sender, New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View, FPS_CERTIFICATION_Sheet1.GetSelection(0)))
        End If
    End Sub

    ''' <summary>
    ''' The filter grid scrolls to the same first column as the certification grid.
    ''' </summary>
    Private Sub FPS_CERTIFICATION_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles FPS_CERTIFICATION.LeftChange
        FPS_CERTIFICATION_FILTRE.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub

    Private Sub FPS_CERTIFICATION_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_CERTIFICATION.SelectionChanged
        Dim nb As Integer = 0
        For i As Integer = 0 To FPS_CERTIFICATION_Sheet1.GetSelections.GetUpperBound(0)
            nb += FPS_CERTIFICATION_Sheet1.GetSelections(i).RowCount
        Next
        ' Add needs only a writable window; delete also needs at least one selected row.
        Dim edition As Boolean = (ModeOuverture <> SPM_Core.Module1.ModeOuverture.Consultation)
        If CTXMNU_CERTIFICATION_ADD.Visible Then CTXMNU_CERTIFICATION_ADD.Enabled = edition
        If CTXMNU_CERTIFICATION_DEL.Visible Then CTXMNU_CERTIFICATION_DEL.Enabled = edition AndAlso nb > 0
    End Sub

    ''' <summary>
    ''' Dates and comment typed in the grid go into the certification of the row.
    ''' </summary>
    Private Sub FPS_CERTIFICATION_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_CERTIFICATION_Sheet1.CellChanged
        If ChargementEnCours Then Exit Sub
        ' The row's INDEX maps it to its certification. An empty date cell stores Nothing.
        Dim index As Integer = CInt(FPS_CERTIFICATION_Sheet1.Cells(e.Row, FPS_COL_VENDOR_CERTIFICATION_INDEX).Value)
        Dim valeur As Object = FPS_CERTIFICATION_Sheet1.Cells(e.Row, e.Column).Value
        Select Case e.Column
            Case FPS_COL_VENDOR_CERTIFICATION_START_DATE
                Vendor.Certifications(index).DateDeb = If(valeur Is Nothing, Nothing, CDate(valeur))
            Case FPS_COL_VENDOR_CERTIFICATION_END_DATE
                Vendor.Certifications(index).DateFin = If(valeur Is Nothing, Nothing, CDate(valeur))
            Case FPS_COL_VENDOR_CERTIFICATION_COMMENT
                Vendor.Certifications(index).Commentaire = CStr(valeur)
            ' Other columns change nothing and leave the flags alone.
            Case Else
                Exit Sub
        End Select
        EtatsCertifications(index) = Etat.Change
        ChangementCertification = True
        Changement = True
    End Sub
#End Region

#Region "Price list"
    ''' <summary>
    ''' Parts picked in the part list come back as (reference id, description id, part number,
    ''' description), each one a new catalogue line (AjouterLigneCat). The list is that of the
    ''' user's first site, in whose default store a part not stocked there yet is declared.
    ''' </summary>
    Private Sub CTXMNU_PRICELIST_ADD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_PRICELIST_ADD.Click
        Dim Liste As New FRM_Liste(New FRM_Liste.Liste With {.TypeListe = FRM_Liste.TypeListe.ListePN}, True, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, User.Sites(0), True, False, False)
        Liste.MdiParent = MdiParent
        Liste.FenetreParent = Me
        AddHandler Liste.Closing, AddressOf FRM_LISTE_PN_Closing
        If Liste.Open Then FenetresEnfants.Add(Liste)
    End Sub

    ''' <summary>
    ''' Every AjouterLigneCat call sorts and selects anew, so the last part added ends up as the
    ''' active row. An empty list adds nothing.
    ''' </summary>
    Private Sub FRM_LISTE_PN_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim selected As ArrayList = CType(sender, FRM_Liste).GetSelectedID
        If selected Is Nothing Then Exit Sub
        For i As Integer = 0 To selected.Count - 1
            AjouterLigneCat(-1, CInt(selected(i)(0)), CInt(selected(i)(1)), CStr(selected(i)(3)), CStr(selected(i)(2)))
        Next
    End Sub

    ''' <summary>
    ''' A part that is not in the base yet is created in its own window.
    ''' </summary>
    Private Sub CTXMNU_PRICELIST_NEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_PRICELIST_NEW.Click
        ' The part window is shown but not registered as a child, so closing this vendor window
        ' does not close it first.
        Dim frm As New FRM_PN
        frm.Mode = SPM_Core.Module1.ModeOuverture.Creation
        frm.IDPN = 0
        frm.MdiParent = MdiParent
        frm.Show()
    End Sub

    Private Sub CTXMNU_PRICELIST_VIEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_PRICELIST_VIEW.Click
        ' With no active row nothing opens. Otherwise the row's INDEX leads to its catalogue line,
        ' and that line's IDRef is the part shown read-only.
        If FPS_PRICELIST_Sheet1.ActiveRowIndex < 0 Then Exit Sub
        Dim frm As New FRM_PN
        frm.IDPN = Vendor.Catalogue(CInt(FPS_PRICELIST_Sheet1.Cells(FPS_PRICELIST_Sheet1.ActiveRowIndex, FPS_COL_VENDOR_PRICELIST_INDEX).Value)).IDRef
        frm.Mode = SPM_Core.Module1.ModeOuverture.Consultation
        frm.MdiParent = MdiParent
        frm.FenetreParent = Me
        If frm.open Then FenetresEnfants.Add(frm)
    End Sub

    ''' <summary>
    ''' Removes every catalogue line of the active row's part.
    ''' </summary>
    Private Sub CTXMNU_PRICELIST_REMOVE_PN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_PRICELIST_REMOVE_PN.Click
        If FPS_PRICELIST_Sheet1.ActiveRowIndex < 0 Then Exit Sub
        ' Every row whose line shares the active row's IDRef is selected, and the selection
        ' removal then runs with its confirmation. Declining leaves those rows selected.
        Dim idRef As Integer = Vendor.Catalogue(CInt(FPS_PRICELIST_Sheet1.Cells(FPS_PRICELIST_Sheet1.ActiveRowIndex, FPS_COL_VENDOR_PRICELIST_INDEX).Value)).IDRef
        FPS_PRICELIST_Sheet1.ClearSelection()
        For row As Integer = 0 To FPS_PRICELIST_Sheet1.RowCount - 1
            If Vendor.Catalogue(CInt(FPS_PRICELIST_Sheet1.Cells(row, FPS_COL_VENDOR_PRICELIST_INDEX).Value)).IDRef = idRef Then
                FPS_PRICELIST_Sheet1.AddSelection(row, -1, 1, -1)
            End If
        Next
        CTXMNU_PRICELIST_REMOVE_SELECTION_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Removes the selected catalogue lines after confirmation.
    ''' </summary>
    Private Sub CTXMNU_PRICELIST_REMOVE_SELECTION_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_PRICELIST_REMOVE_SELECTION.Click
        If MessageBox.Show(ressource.GetString("Question_RemoveSelectedItems"), ressource.GetString("Title_Vendor"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        Dim lignes As New ArrayList
        For i As Integer = 0 To FPS_PRICELIST_Sheet1.GetSelections.Length - 1
            For row As Integer = FPS_PRICELIST_Sheet1.GetSelection(i).Row To FPS_PRICELIST_Sheet1.GetSelection(i).Row + FPS_PRICELIST_Sheet1.GetSelection(i).RowCount - 1
                ' Overlapping selection ranges could list a row twice; Contains keeps each row
                ' only once.
                If Not lignes.Contains(row) Then lignes.Add(row)
            Next
        Next
        ' Highest rows first: SupprimerLigneCat may shift the indexes of the lines after it.
        lignes.Sort()
        ' Removing a grid row moves up only the rows below it, so going from the last row number
        ' to the first keeps each stored number on its row. The INDEX is read from the cell at
        ' each step, because removing an unsaved line renumbers the INDEX cells.
        For i As Integer = lignes.Count - 1 To 0 Step -1
            SupprimerLigneCat(CInt(FPS_PRICELIST_Sheet1.Cells(CInt(lignes(i)), FPS_COL_VENDOR_PRICELIST_INDEX).Value))
            FPS_PRICELIST_Sheet1.Rows.Remove(CInt(lignes(i)), 1)
        Next
        FPS_PRICELIST_Sheet1.ClearSelection()
    End Sub

    Private Sub CTXMNU_PRICELIST_SELECTALL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_PRICELIST_SELECTALL.Click
        FPS_PRICELIST_Sheet1.ClearSelection()
        ' A column of -1 with a count of -1 selects whole rows; an empty grid gets no selection.
        If FPS_PRICELIST_Sheet1.RowCount > 0 Then FPS_PRICELIST_Sheet1.AddSelection(0, -1, FPS_PRICELIST_Sheet1.RowCount, -1)
    End Sub

    Private Sub CTXMNU_PRICELIST_EXPORT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_PRICELIST_EXPORT.Click
        Dim fdlg As New SaveFileDialog()
        ' Only the .xls filter is offered, and the grid is written with its custom row and column
        ' headers.
        fdlg.Filter = "Excel files (*.xls)|*.xls"
        If fdlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            FPS_PRICELIST.SaveExcel(fdlg.FileName, FarPoint.Win.Spread.Model.IncludeHeaders.BothCustomOnly)
            MessageBox.Show(ressource.GetString("Various_ExportComplete"), ressource.GetString("Title_ExcelExport"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub FPS_PRICELIST_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_PRICELIST.CellClick
        ' A right click selects the row as in the other grids; no menu states are refreshed here.
        If e.Button = MouseButtons.Right AndAlso Not e.ColumnHeader AndAlso Not FPS_PRICELIST_Sheet1.IsSelected(e.Row, -1) Then
            FPS_PRICELIST_Sheet1.ClearSelection()
            FPS_PRICELIST_Sheet1.ActiveRowIndex = e.Row
            FPS_PRICELIST_Sheet1.AddSelection(e.Row, -1, 1, -1)
        End If
    End Sub

    Private Sub FPS_PRICELIST_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles FPS_PRICELIST.DoubleClick
        ' A double click opens the part only while the View item is enabled.
        If FPS_PRICELIST_Sheet1.RowCount <> 0 AndAlso CTXMNU_PRICELIST_VIEW.Enabled Then CTXMNU_PRICELIST_VIEW_Click(sender, e)
    End Sub

    Private Sub FPS_PRICELIST_LeftChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeftChangeEventArgs) Handles FPS_PRICELIST.LeftChange
        FPS_PRICELIST_FILTRE.ShowColumn(0, e.NewLeft, FarPoint.Win.Spread.HorizontalPosition.Left)
    End Sub

    ''' <summary>
    ''' The certificate button of a line opens its certificates; OK keeps them.
    ''' </summary>
    Private Sub FPS_PRICELIST_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_PRICELIST.ButtonClicked
        ' Only the certificate button column reacts.
        If Not TypeOf e.EditingControl Is FarPoint.Win.FpButton OrElse e.Column <> FPS_COL_VENDOR_PRICELIST_CERTIF_BUTTON Then Exit Sub
        Dim index As Integer = CInt(FPS_PRICELIST_Sheet1.Cells(e.Row, FPS_COL_VENDOR_PRICELIST_INDEX).Value)
        Dim frm As New frm_certifs(Vendor.Catalogue(index).Certif, ModeOuverture, True)
        ' In consultation the window opens too, but what it returns is not kept.
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK AndAlso ModeOuverture <> SPM_Core.Module1.ModeOuverture.Consultation Then
            Vendor.Catalogue(index).Certif = frm.Certif
            EtatsCatalogue(index) = Etat.Change
            ChangementCatalogue = True
            Changement = True
        End If
        ' The dialog is disposed whether or not OK was pressed.
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' A value typed in the price list goes into its catalogue line.
    ''' </summary>
    Private Sub FPS_PRICELIST_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_PRICELIST_Sheet1.CellChanged
        If ChargementEnCours Then Exit Sub
        ' A row without an INDEX is skipped, because AjouterLigneCat writes the unit cell before
        ' it sets the INDEX.
        If FPS_PRICELIST_Sheet1.Cells(e.Row, FPS_COL_VENDOR_PRICELIST_INDEX).Value Is Nothing Then Exit Sub
        Dim index As Integer = CInt(FPS_PRICELIST_Sheet1.Cells(e.Row, FPS_COL_VENDOR_PRICELIST_INDEX).Value)
        Dim valeur As Object = FPS_PRICELIST_Sheet1.Cells(e.Row, e.Column).Value
        Dim ligne As CPriceList = Vendor.Catalogue(index)
        Select Case e.Column
            Case FPS_COL_VENDOR_PRICELIST_COND
                ' Clearing a cell stores 0: an emptied unit price gives Prix = 0.
                ligne.IDCond = CInt(If(valeur, 0))
            Case FPS_COL_VENDOR_PRICELIST_UOM
                ligne.IDUOM = CInt(If(valeur, 0))
            Case FPS_COL_VENDOR_PRICELIST_MOQ
                ligne.MOQ = CInt(If(valeur, 0))
            Case FPS_COL_VENDOR_PRICELIST_MINQTY
                ligne.BorneMin = CDec(If(valeur, 0D))
            Case FPS_COL_VENDOR_PRICELIST_MAXQTY
                ligne.BorneMax = CDec(If(valeur, 0D))
            Case FPS_COL_VENDOR_PRICELIST_UNIT_PRICE
                ligne.Prix = CDec(If(valeur, 0D))
            Case FPS_COL_VENDOR_PRICELIST_CURRENCY
                ligne.IDDevise = CInt(If(valeur, 0))
            Case FPS_COL_VENDOR_PRICELIST_LEAD_TIME
                ligne.Delais = CInt(If(valeur, 0))
            Case FPS_COL_VENDOR_PRICELIST_PRICE_DATE
                ligne.DatePrix = If(valeur Is Nothing, Nothing, CDate(valeur))
            ' PN, description and any other column exit without marking the line.
            ' AjouterLigneCat's later writes of currency, date and MOQ come back through the cases
            ' above and store the values already set.
            Case Else
                Exit Sub
        End Select
        EtatsCatalogue(index) = Etat.Change
        ChangementCatalogue = True
        Changement = True
    End Sub
#End Region
End Class
