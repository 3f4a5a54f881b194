' Fills the vendor window's tab grids from web service calls and checks price-list rows before
' they are kept. Each tab loader reads the tab's filter row, asks the counter service for the
' vendor's unfiltered total and the vendor service for the filtered rows. It then writes those
' rows cell by cell, resetting a parallel state array to Inchange, or binds a returned DataSet,
' and writes "shown of total" into the filter grid's column header. A failed service call shows an
' error dialog and the loader carries on with whatever data it then holds. Price-list rows store
' their position in Vendor.Catalogue in an INDEX column, which the certification display and the
' row validator use once the grid has been sorted by PN.
Imports SPM.SPM_Constantes
Imports TalvoVia
Imports System.Windows.Forms
Imports SPM_DRADEREX.GridTools
Imports System.Resources
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.ComponentModel
Imports DRADEREX.Tools

Partial Public Class FRM_VENDOR
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "Variables"
#End Region
#Region "Tools"
    ''' <summary>
    ''' DebutAttente starts the wait state for the whole load and FinAttente(False) ends it;
    ''' DisplayAll is passed unchanged to the service, and the filter values come from the tab's own
    ''' filter sheet.
    ''' </summary>
    Private Sub AfficheInfosCertification(Optional ByVal DisplayAll As Boolean = False)
        'Affiche les informations de certification dans l'onglet CERTIFICATION
        DebutAttente()
        Dim l_Filtre As String() = getTableauFiltre(FPS_CERTIFICATION_FILTRE_Sheet1, False)
        Dim l_Total As Integer
        Try
            ' If the count call fails, l_Total stays 0 and the header at the end shows the loaded
            ' rows against a total of 0.
            l_Total = WebCounter.getTotalCounter(RSCounter.Spread.VENDOR_CERTIFICATION, New Integer() {Me.Vendor.IDTiers}, False, False)
        Catch ex As Exception
            Dim l_Erreur As New FRM_Erreur(ressource.GetString("Error_GettingCertificationCount"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Vendor"), FRM_Erreur.MessageErreurIcone.Error)
            l_Erreur.ShowDialog()
            l_Erreur.Dispose()
        End Try
        Try
            ' If this call throws, Vendor.Certifications keeps its previous value, so the grid
            ' below is rebuilt from the data already held.
            Me.Vendor.Certifications = webVendor.getInfosCertification(Me.Vendor.IDTiers, "VENDOR_CERTIFICATION", l_Filtre, User.IDUser, DisplayAll)
        Catch ex As Exception
            Dim l_Erreur As New FRM_Erreur(ressource.GetString("Error_GettingCertificationsList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Vendor"), FRM_Erreur.MessageErreurIcone.Error)
            l_Erreur.ShowDialog()
            l_Erreur.Dispose()
        End Try
        If Me.Vendor.Certifications IsNot Nothing Then
            ' Resetting RowCount to 0 before resizing drops the old cells, so a date skipped below
            ' shows blank instead of a value left from an earlier load.
            FPS_CERTIFICATION_Sheet1.RowCount = 0
            FPS_CERTIFICATION_Sheet1.RowCount = Me.Vendor.Certifications.GetUpperBound(0) + 1
            ' EtatsCertifications runs parallel to Vendor.Certifications by index, one entry per
            ' certification, each starting as Inchange.
            ReDim EtatsCertifications(Me.Vendor.Certifications.GetUpperBound(0))
            For l_i As Integer = 0 To Me.Vendor.Certifications.GetUpperBound(0)
                EtatsCertifications(l_i) = Etat.Inchange
                ' ChargementEnCours is raised only around each row's cell writes, marking them as
                ' written by code rather than typed by the user.
                Me.ChargementEnCours = True
                'Affichage de chaque certification
                FPS_CERTIFICATION_Sheet1.Cells(l_i, FPS_COL_VENDOR_CERTIFICATION_INDEX).Value = l_i
                FPS_CERTIFICATION_Sheet1.Cells(l_i, FPS_COL_VENDOR_CERTIFICATION_IDCERTIFCODE).Value = Me.Vendor.Certifications(l_i).IDCertifCode
                FPS_CERTIFICATION_Sheet1.Cells(l_i, FPS_COL_VENDOR_CERTIFICATION_CERTIFCODE).Value = Me.Vendor.Certifications(l_i).CertifCode
                FPS_CERTIFICATION_Sheet1.Cells(l_i, FPS_COL_VENDOR_CERTIFICATION_IDCOMPANYCERTIF).Value = Me.Vendor.Certifications(l_i).IDCertifType
                FPS_CERTIFICATION_Sheet1.Cells(l_i, FPS_COL_VENDOR_CERTIFICATION_CERTIFTYPE).Value = Me.Vendor.Certifications(l_i).CertifType
                FPS_CERTIFICATION_Sheet1.Cells(l_i, FPS_COL_VENDOR_CERTIFICATION_COMMENT).Value = Me.Vendor.Certifications(l_i).Commentaire
                ' A date equal to Nothing, the default DateTime, is not written, so that cell
                ' stays empty.
                If Me.Vendor.Certifications(l_i).DateDeb <> Nothing Then FPS_CERTIFICATION_Sheet1.Cells(l_i, FPS_COL_VENDOR_CERTIFICATION_START_DATE).Value = Me.Vendor.Certifications(l_i).DateDeb
                If Me.Vendor.Certifications(l_i).DateFin <> Nothing Then FPS_CERTIFICATION_Sheet1.Cells(l_i, FPS_COL_VENDOR_CERTIFICATION_END_DATE).Value = Me.Vendor.Certifications(l_i).DateFin
                Me.ChargementEnCours = False
            Next
        Else
            FPS_CERTIFICATION_Sheet1.RowCount = 0
        End If
        ' Various_Counter has %1 replaced by the rows shown and %2 by the total; for example 12
        ' loaded certifications out of 40 fill in 12 and 40.
        FPS_CERTIFICATION_FILTRE_Sheet1.ColumnHeader.Columns(0).Label = ressource.GetString("Header_Filters") & " " & ressource.GetString("Various_Counter").Replace("%1", FPS_CERTIFICATION_Sheet1.RowCount).Replace("%2", l_Total)
        FinAttente(False)
    End Sub

    Private Sub AfficheInfosCatalogue(Optional ByVal DisplayAll As Boolean = False)
        'Affiche les informations de catalogue dans l'onglet PRICELIST
        Me.ChargementEnCours = True
        DebutAttente()
        Dim l_Filtre As String() = getTableauFiltre(FPS_PRICELIST_FILTRE_Sheet1, False)
        Dim l_Total As Integer
        ' The filter array holds one value per visible filter column, so visible columns are
        ' counted to find the PN entry; with column 0 hidden, column 1 visible, column 2 hidden
        ' and PN at column 3, the PN text is l_Filtre(1).
        If l_Filtre IsNot Nothing Then
            Dim l_cptColonnes As Integer = 0
            For l_i As Integer = 0 To FPS_PRICELIST_FILTRE_Sheet1.Columns.Count - 1
                If FPS_PRICELIST_FILTRE_Sheet1.Columns(l_i).Visible Then
                    If l_i = FPS_COL_VENDOR_PRICELIST_PN Then
                        ' Only the PN filter text has the K_CARACT_PARASITES characters removed
                        ' before it is sent to the service.
                        l_Filtre(l_cptColonnes) = RetireCaracteres(l_Filtre(l_cptColonnes), K_CARACT_PARASITES)
                        Exit For
                    Else
                        l_cptColonnes += 1
                    End If
                End If
            Next
        End If
        Try
            l_Total = WebCounter.getTotalCounter(RSCounter.Spread.VENDOR_PRICELIST, New Integer() {Me.Vendor.IDTiers}, False, False)
        Catch ex As Exception
            Dim l_Erreur As New FRM_Erreur(ressource.GetString("Error_GettingPriceListCount"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Vendor"), FRM_Erreur.MessageErreurIcone.Error)
            l_Erreur.ShowDialog()
            l_Erreur.Dispose()
        End Try
        Try
            ' On an exception Vendor.Catalogue keeps its previous array, and the grid is redrawn
            ' from it.
            Me.Vendor.Catalogue = webVendor.getCatalogue(Me.Vendor.IDTiers, "VENDOR_PRICELIST", l_Filtre, User.IDUser, DisplayAll)
        Catch ex As Exception
            Dim l_Erreur As New FRM_Erreur(ressource.GetString("Error_GettingPriceList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Vendor"), FRM_Erreur.MessageErreurIcone.Error)
            l_Erreur.ShowDialog()
            l_Erreur.Dispose()
        End Try
        If Me.Vendor.Catalogue IsNot Nothing Then
            ' Layout is suspended while every row is written and resumed after the sort, but only
            ' on this branch.
            Me.FPS_PRICELIST.SuspendLayout()
            Me.FPS_PRICELIST_Sheet1.RowCount = 0
            Me.FPS_PRICELIST_Sheet1.RowCount = Me.Vendor.Catalogue.GetUpperBound(0) + 1
            ' EtatsCatalogue is sized from the new row count, which equals the catalogue length,
            ' and each entry is reset to Inchange in the loop.
            ReDim EtatsCatalogue(Me.FPS_PRICELIST_Sheet1.RowCount - 1)
            For l_CountCatalogue As Integer = 0 To Me.Vendor.Catalogue.GetUpperBound(0)
                Dim item As CPriceList = Me.Vendor.Catalogue(l_CountCatalogue)
                EtatsCatalogue(l_CountCatalogue) = Etat.Inchange
                'Affichage de chaque élément
                FPS_PRICELIST_Sheet1.Cells(l_CountCatalogue, FPS_COL_VENDOR_PRICELIST_INDEX).Value = l_CountCatalogue
                FPS_PRICELIST_Sheet1.Cells(l_CountCatalogue, FPS_COL_VENDOR_PRICELIST_PN).Value = Me.Vendor.Catalogue(l_CountCatalogue).PN
                FPS_PRICELIST_Sheet1.Cells(l_CountCatalogue, FPS_COL_VENDOR_PRICELIST_DESC).Value = Me.Vendor.Catalogue(l_CountCatalogue).Description
                FPS_PRICELIST_Sheet1.Cells(l_CountCatalogue, FPS_COL_VENDOR_PRICELIST_MOQ).Value = Me.Vendor.Catalogue(l_CountCatalogue).MOQ
                FPS_PRICELIST_Sheet1.Cells(l_CountCatalogue, FPS_COL_VENDOR_PRICELIST_MINQTY).Value = Me.Vendor.Catalogue(l_CountCatalogue).BorneMin
                FPS_PRICELIST_Sheet1.Cells(l_CountCatalogue, FPS_COL_VENDOR_PRICELIST_MAXQTY).Value = Me.Vendor.Catalogue(l_CountCatalogue).BorneMax
                FPS_PRICELIST_Sheet1.Cells(l_CountCatalogue, FPS_COL_VENDOR_PRICELIST_UNIT_PRICE).Value = Me.Vendor.Catalogue(l_CountCatalogue).Prix
                FPS_PRICELIST_Sheet1.Cells(l_CountCatalogue, FPS_COL_VENDOR_PRICELIST_LEAD_TIME).Value = Me.Vendor.Catalogue(l_CountCatalogue).Delais
                FPS_PRICELIST_Sheet1.Cells(l_CountCatalogue, FPS_COL_VENDOR_PRICELIST_PRICE_DATE).Value = Me.Vendor.Catalogue(l_CountCatalogue).DatePrix
                ' A zero condition ID is written as -1 rather than 0; the same rule applies to
                ' unit and currency below.
                If Me.Vendor.Catalogue(l_CountCatalogue).IDCond <> 0 Then
                    FPS_PRICELIST_Sheet1.Cells(l_CountCatalogue, FPS_COL_VENDOR_PRICELIST_COND).Value = Me.Vendor.Catalogue(l_CountCatalogue).IDCond
                Else
                    FPS_PRICELIST_Sheet1.Cells(l_CountCatalogue, FPS_COL_VENDOR_PRICELIST_COND).Value = CInt(-1)
                End If
                ' Each row gets its own unit combo built from that item's UOM list, using IDUOM as
                ' the value and UOM as the text; with no list the cell keeps its existing type.
                If item.UOM IsNot Nothing Then
                    Dim l_ListeUOM(item.UOM.GetUpperBound(0)) As ComboItem
                    For l_CountUOM As Integer = 0 To item.UOM.GetUpperBound(0)
                        l_ListeUOM(l_CountUOM).m_ID = item.UOM(l_CountUOM).IDUOM
                        l_ListeUOM(l_CountUOM).m_Libelle = item.UOM(l_CountUOM).UOM
                    Next
                    FPS_PRICELIST_Sheet1.Cells(l_CountCatalogue, FPS_COL_VENDOR_PRICELIST_UOM).CellType = New CSpreadCombo(l_ListeUOM, -1L)
                End If
                If Me.Vendor.Catalogue(l_CountCatalogue).IDUOM <> 0 Then
                    FPS_PRICELIST_Sheet1.Cells(l_CountCatalogue, FPS_COL_VENDOR_PRICELIST_UOM).Value = Me.Vendor.Catalogue(l_CountCatalogue).IDUOM
                Else
                    FPS_PRICELIST_Sheet1.Cells(l_CountCatalogue, FPS_COL_VENDOR_PRICELIST_UOM).Value = CInt(-1)
                End If
                If Me.Vendor.Catalogue(l_CountCatalogue).IDDevise <> 0 Then
                    FPS_PRICELIST_Sheet1.Cells(l_CountCatalogue, FPS_COL_VENDOR_PRICELIST_CURRENCY).Value = Me.Vendor.Catalogue(l_CountCatalogue).IDDevise
                Else
                    FPS_PRICELIST_Sheet1.Cells(l_CountCatalogue, FPS_COL_VENDOR_PRICELIST_CURRENCY).Value = CInt(-1)
                End If
                ' Called before sorting, when the sheet row still equals the catalogue position.
                afficheCertifications(l_CountCatalogue)
            Next
            ' Sorting by PN reorders sheet rows, so from here on a sheet row number no longer
            ' matches the catalogue index and only the INDEX column links them.
            Me.FPS_PRICELIST_Sheet1.SortRows(FPS_COL_VENDOR_PRICELIST_PN, True, True)
            Me.FPS_PRICELIST.ResumeLayout()
        Else
            ' When the catalogue is Nothing the grid is emptied, but EtatsCatalogue is left as it
            ' was.
            FPS_PRICELIST_Sheet1.RowCount = 0
        End If
        FPS_PRICELIST_FILTRE_Sheet1.ColumnHeader.Columns(0).Label = ressource.GetString("Header_Filters") & " " & ressource.GetString("Various_Counter").Replace("%1", FPS_PRICELIST_Sheet1.RowCount).Replace("%2", l_Total)
        FinAttente(False)
        Me.ChargementEnCours = False
    End Sub

    ''' <summary>
    ''' Same pattern as the certification loader, for the vendors this vendor distributes.
    ''' </summary>
    Private Sub AfficheInfosDistributorFor(Optional ByVal DisplayAll As Boolean = False)
        'Affiche les informations de Distributeur de dans l'onglet DISTRIBUTEUR_POUR
        DebutAttente()
        Dim l_Filtre As String() = getTableauFiltre(FPS_DISTRIBUTOR_FOR_FILTRE_Sheet1, False)
        Dim l_Total As Integer
        Try
            l_Total = WebCounter.getTotalCounter(RSCounter.Spread.VENDOR_DISTRIBUTORFOR, New Integer() {Me.Vendor.IDTiers}, False, False)
        Catch ex As Exception
            Dim l_Erreur As New FRM_Erreur(ressource.GetString("Error_GettingVendorCount"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Vendor"), FRM_Erreur.MessageErreurIcone.Error)
            l_Erreur.ShowDialog()
            l_Erreur.Dispose()
        End Try
        Try
            ' On failure Vendor.DistributeurDe keeps its prior value and is shown again below.
            Me.Vendor.DistributeurDe = webVendor.getInfosDistributorFor(Me.Vendor.IDTiers, "VENDOR_DISTRIBUTORFOR", l_Filtre, User.IDUser, DisplayAll)
        Catch ex As Exception
            Dim l_Erreur As New FRM_Erreur(ressource.GetString("Error_GettingVendorsList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Vendor"), FRM_Erreur.MessageErreurIcone.Error)
            l_Erreur.ShowDialog()
            l_Erreur.Dispose()
        End Try
        If Me.Vendor.DistributeurDe IsNot Nothing Then
            ' RowCount is set straight to the new size without first going to 0, so rows kept from
            ' the previous size keep any cells not rewritten here.
            Me.FPS_DISTRIBUTOR_FOR_Sheet1.RowCount = Me.Vendor.DistributeurDe.GetUpperBound(0) + 1
            ReDim EtatsDistributeurDe(Me.Vendor.DistributeurDe.GetUpperBound(0))
            For l_i As Integer = 0 To Me.Vendor.DistributeurDe.GetUpperBound(0)
                EtatsDistributeurDe(l_i) = Etat.Inchange
                Me.ChargementEnCours = True
                'Affichage de chaque fournisseur
                Me.FPS_DISTRIBUTOR_FOR_Sheet1.Cells(l_i, FPS_COL_VENDOR_DISTRIBUTOR_FOR_INDEX).Value = l_i
                Me.FPS_DISTRIBUTOR_FOR_Sheet1.Cells(l_i, FPS_COL_VENDOR_DISTRIBUTOR_FOR_IDVENDOR).Value = Me.Vendor.DistributeurDe(l_i).IDTiers
                Me.FPS_DISTRIBUTOR_FOR_Sheet1.Cells(l_i, FPS_COL_VENDOR_DISTRIBUTOR_FOR_CODE).Value = Me.Vendor.DistributeurDe(l_i).Code
                Me.FPS_DISTRIBUTOR_FOR_Sheet1.Cells(l_i, FPS_COL_VENDOR_DISTRIBUTOR_FOR_NAME).Value = Me.Vendor.DistributeurDe(l_i).Nom
                Me.ChargementEnCours = False
            Next
        Else
            FPS_DISTRIBUTOR_FOR_Sheet1.RowCount = 0
        End If
        ' The header shows the rows now in the grid against the total from the counter, or against
        ' 0 if that call failed.
        FPS_DISTRIBUTOR_FOR_FILTRE_Sheet1.ColumnHeader.Columns(0).Label = ressource.GetString("Header_Filters") & " " & ressource.GetString("Various_Counter").Replace("%1", FPS_DISTRIBUTOR_FOR_Sheet1.RowCount).Replace("%2", l_Total)
        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Mirrors the distributor loader for the vendors that represent this vendor, filling
    ''' Vendor.DistribuePar and EtatsDistribuePar.
    ''' </summary>
    Private Sub AfficheInfosRepresentedBy(Optional ByVal DisplayAll As Boolean = False)
        'Affiche les informations de Distribué par dans l'onglet DISTRIBUE_PAR
        DebutAttente()
        Dim l_Filtre As String() = getTableauFiltre(FPS_REPRESENTED_BY_FILTRE_Sheet1, False)
        Dim l_Total As Integer
        Try
            l_Total = WebCounter.getTotalCounter(RSCounter.Spread.VENDOR_REPRESENTEDBY, New Integer() {Me.Vendor.IDTiers}, False, False)
        Catch ex As Exception
            Dim l_Erreur As New FRM_Erreur(ressource.GetString("Error_GettingVendorCount"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Vendor"), FRM_Erreur.MessageErreurIcone.Error)
            l_Erreur.ShowDialog()
            l_Erreur.Dispose()
        End Try
        Try
            Me.Vendor.DistribuePar = webVendor.getInfosRepresentedBy(Me.Vendor.IDTiers, "VENDOR_REPRESENTEDBY", l_Filtre, User.IDUser, DisplayAll)
        Catch ex As Exception
            Dim l_Erreur As New FRM_Erreur(ressource.GetString("Error_GettingVendorsList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Vendor"), FRM_Erreur.MessageErreurIcone.Error)
            l_Erreur.ShowDialog()
            l_Erreur.Dispose()
        End Try
        If Me.Vendor.DistribuePar IsNot Nothing Then
            ' As in the distributor loader, the row count is set directly without clearing first.
            Me.FPS_REPRESENTED_BY_Sheet1.RowCount = Me.Vendor.DistribuePar.GetUpperBound(0) + 1
            ReDim EtatsDistribuePar(Me.Vendor.DistribuePar.GetUpperBound(0))
            For l_i As Integer = 0 To Me.Vendor.DistribuePar.GetUpperBound(0)
                EtatsDistribuePar(l_i) = Etat.Inchange
                Me.ChargementEnCours = True
                'Affichage de chaque fournisseur
                Me.FPS_REPRESENTED_BY_Sheet1.Cells(l_i, FPS_COL_VENDOR_REPRESENTED_BY_INDEX).Value = l_i
                Me.FPS_REPRESENTED_BY_Sheet1.Cells(l_i, FPS_COL_VENDOR_REPRESENTED_BY_IDVENDOR).Value = Me.Vendor.DistribuePar(l_i).IDTiers
                Me.FPS_REPRESENTED_BY_Sheet1.Cells(l_i, FPS_COL_VENDOR_REPRESENTED_BY_CODE).Value = Me.Vendor.DistribuePar(l_i).Code
                Me.FPS_REPRESENTED_BY_Sheet1.Cells(l_i, FPS_COL_VENDOR_REPRESENTED_BY_NAME).Value = Me.Vendor.DistribuePar(l_i).Nom
                Me.ChargementEnCours = False
            Next
        Else
            FPS_REPRESENTED_BY_Sheet1.RowCount = 0
        End If
        FPS_REPRESENTED_BY_FILTRE_Sheet1.ColumnHeader.Columns(0).Label = ressource.GetString("Header_Filters") & " " & ressource.GetString("Various_Counter").Replace("%1", FPS_REPRESENTED_BY_Sheet1.RowCount).Replace("%2", l_Total)
        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Uses no filter and no counter: it binds the full list of categories and ticks those the
    ''' vendor already has.
    ''' </summary>
    Private Sub AfficheInfosCategory()
        'Affiche les catégories dans l'onglet CATEGORY
        DebutAttente()
        Try
            ' On an exception from this call the sheet keeps its previous data
            ' source, and the check loop runs over those rows.
            FPS_CATEGORY_Sheet1.DataSource = webGeneralData.getListe(RSGeneralData.TypeParametre.VENDOR_CATEGORY).Tables(0)
        Catch ex As Exception
            Dim l_Erreur As New FRM_Erreur(ressource.GetString("Error_GettingVendorCategoriesList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_VendorCategoriesList"), FRM_Erreur.MessageErreurIcone.Error)
            l_Erreur.ShowDialog()
            l_Erreur.Dispose()
        End Try
        ' If the vendor has no categories, no box is ticked by this method, and boxes already
        ' ticked in the bound rows are left as they are.
        If Me.Vendor.Categories IsNot Nothing Then
            'Cochage des cases précédemment cochées
            For l_Count As Integer = 0 To FPS_CATEGORY_Sheet1.RowCount - 1
                ' Each grid row is compared with every vendor category ID; the inner loop stops at
                ' the first match, so a duplicate ID in Vendor.Categories ticks the box only once.
                For l_CategCount As Integer = 0 To Me.Vendor.Categories.GetUpperBound(0)
                    If Me.Vendor.Categories(l_CategCount) = FPS_CATEGORY_Sheet1.Cells(l_Count, FPS_COL_VENDOR_CATEGORY_IDCATEGORY).Value Then
                        FPS_CATEGORY_Sheet1.Cells(l_Count, FPS_COL_VENDOR_CATEGORY_CHECK).Value = True
                        Exit For
                    End If
                Next
            Next
        End If
        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Unlike the loaders above, this one shows no wait state and binds a DataSet directly, so no
    ''' per-row state array is kept.
    ''' </summary>
    Private Sub AfficheInfosRFQ(Optional ByVal DisplayAll As Boolean = False)
        'Affiche les informations de RFQ (Sous-traitance) dans l'onglet RFQ
        Dim l_Total As Integer
        Dim l_Result As DataSet
        Dim l_Filtre As String() = getTableauFiltre(FPS_RFQ_FILTRE_Sheet1, False)
        Try
            l_Total = WebCounter.getTotalCounter(RSCounter.Spread.VENDOR_RFQ, New Integer() {Me.Vendor.IDTiers}, False, False)
        Catch ex As Exception
            Dim l_Erreur As New FRM_Erreur(ressource.GetString("Error_GettingRFQCount"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Vendor"), FRM_Erreur.MessageErreurIcone.Error)
            l_Erreur.ShowDialog()
            l_Erreur.Dispose()
        End Try
        ' Creating the DataSet first means that a thrown service call leaves an empty DataSet,
        ' which is still bound below instead of clearing the grid.
        l_Result = New DataSet
        Try
            l_Result = webVendor.getInfosRFQ(Me.Vendor.IDTiers, "VENDOR_RFQ", l_Filtre, User.IDUser, DisplayAll)
            For l_i As Integer = 0 To l_Result.Tables(0).Rows.Count - 1
                ' STATUT arrives as a resource key and is replaced by its localized text before
                ' binding.
                l_Result.Tables(0).Rows(l_i).Item("STATUT") = ressource.GetString(CStr(l_Result.Tables(0).Rows(l_i).Item("STATUT")))
            Next
        Catch ex As Exception
            Dim l_Erreur As New FRM_Erreur(ressource.GetString("Error_GettingRFQList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Vendor"), FRM_Erreur.MessageErreurIcone.Error)
            l_Erreur.ShowDialog()
            l_Erreur.Dispose()
        End Try
        ' l_Result is Nothing only when the service itself returns Nothing; reading Tables(0) then
        ' throws inside the Try, the error dialog shows, and this branch empties the grid.
        If l_Result IsNot Nothing Then
            FPS_RFQ_Sheet1.DataSource = l_Result
        Else
            Me.FPS_RFQ_Sheet1.RowCount = 0
        End If
        ' The shown count is the bound grid's row count, compared with the counter total.
        FPS_RFQ_FILTRE_Sheet1.ColumnHeader.Columns(0).Label = ressource.GetString("Header_Filters") & " " & ressource.GetString("Various_Counter").Replace("%1", FPS_RFQ_Sheet1.RowCount).Replace("%2", l_Total)
    End Sub

    Private Sub AfficheInfosPO(Optional ByVal DisplayAll As Boolean = False)
        'Affiche les informations de commandes dans l'onglet PO
        Dim l_Total As Integer
        Dim l_Filtre As String() = getTableauFiltre(FPS_PO_FILTRE_Sheet1, False)
        Dim l_Result As DataSet
        Try
            l_Total = WebCounter.getTotalCounter(RSCounter.Spread.VENDOR_PO, New Integer() {Me.Vendor.IDTiers}, False, False)
        Catch ex As Exception
            Dim l_Erreur As New FRM_Erreur(ressource.GetString("Error_GettingOrderCount"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Vendor"), FRM_Erreur.MessageErreurIcone.Error)
            l_Erreur.ShowDialog()
            l_Erreur.Dispose()
        End Try
        l_Result = New DataSet
        Try
            ' Same flow as the RFQ loader: STATUT keys are localized in place, and a thrown call
            ' leaves the empty DataSet bound.
            l_Result = webVendor.getInfosPO(Me.Vendor.IDTiers, "VENDOR_PO", l_Filtre, User.IDUser, DisplayAll)
            For l_i As Integer = 0 To l_Result.Tables(0).Rows.Count - 1
                l_Result.Tables(0).Rows(l_i).Item("STATUT") = ressource.GetString(CStr(l_Result.Tables(0).Rows(l_i).Item("STATUT")))
            Next
        Catch ex As Exception
            Dim l_Erreur As New FRM_Erreur(ressource.GetString("Error_GettingOrdersList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Vendor"), FRM_Erreur.MessageErreurIcone.Error)
            l_Erreur.ShowDialog()
            l_Erreur.Dispose()
        End Try
        If l_Result IsNot Nothing Then
            FPS_PO_Sheet1.DataSource = l_Result
        Else
            Me.FPS_PO_Sheet1.RowCount = 0
        End If
        ' The header shows rows bound against the counter total, which is 0 if the count call
        ' failed.
        FPS_PO_FILTRE_Sheet1.ColumnHeader.Columns(0).Label = ressource.GetString("Header_Filters") & " " & ressource.GetString("Various_Counter").Replace("%1", FPS_PO_Sheet1.RowCount).Replace("%2", l_Total)
    End Sub

#End Region
#Region "Catalogue"
    ''' <summary>
    ''' row is a sheet row; the matching CPriceList is found through INDEX, and its Certif data is
    ''' drawn into the row's certification cell by AfficheCertif.
    ''' </summary>
    Private Sub afficheCertifications(ByVal row As Integer)
        ' The INDEX column holds the row's position in Vendor.Catalogue, not its position in the
        ' sheet.
        AfficheCertif(FPS_PRICELIST_Sheet1.Cells(row, FPS_COL_VENDOR_PRICELIST_CERTIF), Vendor.Catalogue(CInt(FPS_PRICELIST_Sheet1.Cells(row, FPS_COL_VENDOR_PRICELIST_INDEX).Value)).Certif)
    End Sub

    ''' <summary>
    ''' Returns True if this row is invalid or if any row still carries a warning note, and shows
    ''' the warning column of the row header only while one does (as the PN window does).
    ''' </summary>
    Private Function VerifPriceList(ByVal RowIndex As Integer) As Boolean
        ' The result starts from this row's own check, which also rewrites this row's note; the
        ' loop below then lets any other row's note turn it True.
        Dim retour As Boolean = Not IsLigneCatValide(RowIndex)
        For i As Integer = 0 To FPS_PRICELIST_Sheet1.RowCount - 1
            ' A row counts as flagged when its warning note in row-header column 1 is not empty,
            ' as left by IsLigneCatValide.
            If FPS_PRICELIST_Sheet1.RowHeader.Cells(i, 1).Note <> "" Then retour = True
        Next
        ' The column and the filter width change only when the state flips, so repeated calls keep
        ' the width steady; going from hidden to shown widens the filter header by 20, and hiding
        ' it again narrows it by 20.
        If retour <> FPS_PRICELIST_Sheet1.RowHeader.Columns(1).Visible Then
            FPS_PRICELIST_Sheet1.RowHeader.Columns(1).Visible = retour
            FPS_PRICELIST_FILTRE_Sheet1.RowHeader.Columns(0).Width += If(retour, 20, -20)
        End If
        Return retour
    End Function

    ''' <summary>
    ''' Marks the row with a warning icon and a note listing the missing fields and a duplicate
    ''' (another row of the same PN with equal condition, unit, quantities and price date).
    ''' </summary>
    Private Function IsLigneCatValide(ByVal RowIndex As Integer) As Boolean
        ' Missing fields are gathered by header name so that one note can list them all.
        Dim FieldIsMissing As New List(Of String)
        Dim msgError As String = ""
        With FPS_PRICELIST_Sheet1
            If IsValueNotSelected(.Cells(RowIndex, FPS_COL_VENDOR_PRICELIST_COND).Value) Then FieldIsMissing.Add(ressource.GetString("Header_Cond"))
            If IsValueNotSelected(.Cells(RowIndex, FPS_COL_VENDOR_PRICELIST_UOM).Value) Then FieldIsMissing.Add(ressource.GetString("Header_UOM"))
            If IsValueNotSelected(.Cells(RowIndex, FPS_COL_VENDOR_PRICELIST_CURRENCY).Value) Then FieldIsMissing.Add(ressource.GetString("Header_Currency"))
            ' A maximum of 0 skips this check; for example min 10 and max 5 adds the quantity
            ' rule, while min 10 and max 0 does not.
            If .Cells(RowIndex, FPS_COL_VENDOR_PRICELIST_MAXQTY).Value > 0 AndAlso .Cells(RowIndex, FPS_COL_VENDOR_PRICELIST_MAXQTY).Value < .Cells(RowIndex, FPS_COL_VENDOR_PRICELIST_MINQTY).Value Then
                FieldIsMissing.Add(ressource.GetString("Header_MinQty") & " <= " & ressource.GetString("Header_MaxQty"))
            End If
            ' Index is this row's catalogue position, read from the INDEX column because the grid
            ' has been sorted.
            Dim Index As Integer = CInt(.Cells(RowIndex, FPS_COL_VENDOR_PRICELIST_INDEX).Value)
            For i As Integer = 0 To .RowCount - 1
                ' Skips the row itself and any row whose INDEX falls outside Vendor.Catalogue, so
                ' rows with no catalogue entry are never compared.
                If i = RowIndex OrElse Index >= Vendor.Catalogue.Length OrElse CInt(.Cells(i, FPS_COL_VENDOR_PRICELIST_INDEX).Value) >= Vendor.Catalogue.Length Then Continue For
                ' The reference comes from the catalogue entries, while condition, unit,
                ' quantities and price date are read from the cells, so unsaved edits count; the
                ' first match is enough.
                If Vendor.Catalogue(CInt(.Cells(i, FPS_COL_VENDOR_PRICELIST_INDEX).Value)).IDRef = Vendor.Catalogue(Index).IDRef _
                   AndAlso .Cells(i, FPS_COL_VENDOR_PRICELIST_COND).Value = .Cells(RowIndex, FPS_COL_VENDOR_PRICELIST_COND).Value _
                   AndAlso .Cells(i, FPS_COL_VENDOR_PRICELIST_UOM).Value = .Cells(RowIndex, FPS_COL_VENDOR_PRICELIST_UOM).Value _
                   AndAlso .Cells(i, FPS_COL_VENDOR_PRICELIST_MINQTY).Value = .Cells(RowIndex, FPS_COL_VENDOR_PRICELIST_MINQTY).Value _
                   AndAlso .Cells(i, FPS_COL_VENDOR_PRICELIST_MAXQTY).Value = .Cells(RowIndex, FPS_COL_VENDOR_PRICELIST_MAXQTY).Value _
                   AndAlso .Cells(i, FPS_COL_VENDOR_PRICELIST_PRICE_DATE).Value = .Cells(RowIndex, FPS_COL_VENDOR_PRICELIST_PRICE_DATE).Value Then
                    msgError = ressource.GetString("Error_ExistingPrice")
                    Exit For
                End If
            Next

            Dim msgTmp As String = ""
            ' For example, missing unit and currency give the compulsory text followed by " : "
            ' and the two header names joined by ", "; a duplicate message then follows after a
            ' blank line.
            If FieldIsMissing.Count > 0 Then msgTmp = ressource.GetString("Various_FieldCompulsory") & " : " & String.Join(", ", FieldIsMissing.ToArray())
            If msgError <> "" Then msgTmp &= If(msgTmp <> "", vbCrLf & vbCrLf, "") & msgError

            ' A fresh cell type is set on every call, so a row that becomes valid loses its
            ' warning icon.
            Dim cell_action As New FarPoint.Win.Spread.CellType.GeneralCellType
            If msgTmp <> "" Then
                cell_action.BackgroundImage = New FarPoint.Win.Picture(DirectCast(SPM.images.GetObject("Warning"), Image))
                cell_action.BackgroundImage.AlignHorz = FarPoint.Win.HorizontalAlignment.Right
            End If
            .RowHeader.Cells(RowIndex, 1).CellType = cell_action
            ' The note is set to an empty string when the row is valid, which VerifPriceList reads
            ' as no warning.
            .RowHeader.Cells(RowIndex, 1).Note = msgTmp
            ' True only when neither a missing field nor a duplicate was found.
            Return msgTmp = ""
        End With
    End Function
#End Region
End Class
