' Builds the form's drop-down choices: combo cell types for the price-list, alternate and filter
' grids, and bound lists for the family, maintenance, inspection, new and overhauled combo boxes.
' InitCombos fetches each list in turn, mostly from DonneesStandard and for units of measure from
' PN or rs_PN. It then wraps each list in a CSpreadCombo or a FillStructureCombo result. Each list
' has its own Try, so a failed load shows an FRM_Erreur dialog and the method goes on to the next
' list. It reads form fields set elsewhere, such as PN, m_tick and ressource.
#Region " Imports "
Imports TalvoVia.RSCache
Imports SPM.Constantes
#End Region
Partial Public Class FRM_PN
  Inherits System.Windows.Forms.Form
  Implements I_MdiDocument

#Region " Declarations "


#End Region
#Region " Initialisation des combos "

  ''' <summary>
  ''' Each list is loaded and bound independently. useRS only affects the unit-of-measure list: it
  ''' is fetched again through rs_PN by PN.IDRef when True, and copied from PN.ListeUOM when False,
  ''' the default. Most blocks catch only SoapException, so any other exception raised inside them
  ''' leaves the method and the later lists stay unfilled.
  ''' </summary>
  Private Sub InitCombos(Optional ByVal useRS As Boolean = False)
    'Initialisation des combos
    Dim ds As New DataSet
    ' One variable serves every error dialog; each dialog is shown modally and disposed before the
    ' next block runs, so the user acknowledges one failure at a time.
    Dim fErr As FRM_Erreur
    Try
      ds = DonneesStandard.getListeCacheSimple(TypeCacheSimple.Devise)
      ' Debug.WriteLine is compiled only into debug builds; it logs the milliseconds elapsed since
      ' m_tick, which is set outside this method, as a timing trace of the load.
      Debug.WriteLine("InitCompos apres cacheDevise : " & (Environment.TickCount - m_tick).ToString)
      ' The grid column receives its own copy of the dataset, separate from the DataSet object
      ' whose first table is turned into filter items on the next line.
      ComboSpreadPriceListCurrency = New CSpreadCombo(ds.Copy, -1)
      FPS_PRICELIST_Sheet1.Columns(FPS_COL_PN_PRICELIST_CURRENCY).CellType = ComboSpreadPriceListCurrency
      ' The filter items take their ID from the first column of the currency table, whatever its
      ' name, and their label from LIBELLE.
      ComboSpreadPriceListCurrencyFiltre = New CSpreadCombo(FillStructureCombo(ds.Tables(0).Columns(0).ColumnName, "LIBELLE", ds.Tables(0)), -1)
      FPS_PRICELIST_FILTRE_Sheet1.Columns(FPS_COL_PN_PRICELIST_CURRENCY).CellType = ComboSpreadPriceListCurrencyFiltre
      ' Row 0 of the filter sheet holds the filter input; its currency cell is preset to -1, the
      ' same value every CSpreadCombo here is constructed with.
      FPS_PRICELIST_FILTRE_Sheet1.Cells(0, FPS_COL_PN_PRICELIST_CURRENCY).Value = -1
    Catch ex As System.Web.Services.Protocols.SoapException
      fErr = New FRM_Erreur(ressource.GetString("Error_GettingCurrenciesList"), ex.Message & ControlChars.Cr & ex.StackTrace, _
                            ressource.GetString("Title_CurrenciesList"), FRM_Erreur.MessageErreurIcone.Error)
      fErr.ShowDialog()
      fErr.Dispose()

    End Try

    Try
      ds = DonneesStandard.getListeCacheSimple(TypeCacheSimple.Condition)
      Debug.WriteLine("initCombos apres cacheCond... : " & (Environment.TickCount - m_tick).ToString)
      ' Unlike the currency list, the condition dataset is passed without a copy, so the grid
      ' combo and the filter items are built from the same DataSet object.
      ComboSpreadPriceListCond = New CSpreadCombo(ds, -1)
      FPS_PRICELIST_Sheet1.Columns(FPS_COL_PN_PRICELIST_COND).CellType = ComboSpreadPriceListCond
      ComboSpreadPriceListCondFiltre = New CSpreadCombo(FillStructureCombo(ds.Tables(0).Columns(0).ColumnName, "LIBELLE", ds.Tables(0)), -1)
      FPS_PRICELIST_FILTRE_Sheet1.Columns(FPS_COL_PN_PRICELIST_COND).CellType = ComboSpreadPriceListCondFiltre
      FPS_PRICELIST_FILTRE_Sheet1.Cells(0, FPS_COL_PN_PRICELIST_COND).Value = -1
    Catch ex As System.Web.Services.Protocols.SoapException
      fErr = New FRM_Erreur(ressource.GetString("Error_GettingCondList"), ex.Message & ControlChars.Cr & ex.StackTrace, _
                            ressource.GetString("Title_CondList"), FRM_Erreur.MessageErreurIcone.Error)
      fErr.ShowDialog()
      fErr.Dispose()
    End Try


    'Initialisation des combos UOM
    Try
      Dim ComboItem() As ComboItem


      Dim i As Integer
      ' This inner handler catches any exception, shows its dialog and skips the rest of the UOM
      ' combo set-up.
      Try
        If useRS Then
          ' Ds and ds are the same variable, since Visual Basic names ignore case.
          Ds = SPM_Core.Module1.rs_PN.GetListeUOM(PN.IDRef)
        Else
          ' Copying keeps later changes made through this dataset out of PN.ListeUOM.
          Ds = PN.ListeUOM.Copy
        End If
        Debug.WriteLine("initcombos apres getlisteUOM... : " & (Environment.TickCount - m_tick).ToString)
      Catch ex As Exception
        fErr = New FRM_Erreur(ressource.GetString("Error_GettingUOMList"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.Error)
        fErr.ShowDialog()
        fErr.Dispose()
        Ds = Nothing
      End Try
      ' Exit Try jumps past the rest of the outer Try, so after a failed load no UOM combo is
      ' created and the columns keep whatever cell types they already had.
      If Ds Is Nothing Then Exit Try
      ' The upper bound is Count - 1: with 3 rows the array holds indexes 0 to 2, and with zero
      ' rows ReDim to -1 gives an empty array, the loop does not run and the combo has no items.
      ReDim ComboItem(Ds.Tables(0).Rows.Count - 1)
      For i = 0 To Ds.Tables(0).Rows.Count - 1
        ' CInt and CStr throw on DBNull, and the outer handler catches only SoapException, so a
        ' row with an empty IDUOM or LIBELLE ends InitCombos here.
        ComboItem(i).m_ID = CInt(Ds.Tables(0).Rows(i).Item("IDUOM"))
        ComboItem(i).m_Libelle = CStr(Ds.Tables(0).Rows(i).Item("LIBELLE"))
      Next
      ' The grid column uses the ComboItem array, while the filter combo is built from the same
      ' table through FillStructureCombo, keyed on IDUOM.
      ComboSpreadPriceListUOM = New CSpreadCombo(ComboItem, -1)
      FPS_PRICELIST_Sheet1.Columns(FPS_COL_PN_PRICELIST_UOM).CellType = ComboSpreadPriceListUOM
      ComboSpreadPriceListUOMFiltre = New CSpreadCombo(FillStructureCombo("IDUOM", "LIBELLE", Ds.Tables(0)), -1)
      FPS_PRICELIST_FILTRE_Sheet1.Columns(FPS_COL_PN_PRICELIST_UOM).CellType = ComboSpreadPriceListUOMFiltre
      FPS_PRICELIST_FILTRE_Sheet1.Cells(0, FPS_COL_PN_PRICELIST_UOM).Value = -1
    Catch Soapex As System.Web.Services.Protocols.SoapException
      fErr = New FRM_Erreur(ressource.GetString("Error_GettingUOMList"), Soapex.Message & ControlChars.Cr & Soapex.StackTrace, ressource.GetString("Title_UOMList"), FRM_Erreur.MessageErreurIcone.Error)
      fErr.ShowDialog()
      fErr.Dispose()
    End Try

    'Initialisation de la combo famille
    If Me.CBX_FAMILY.Items.Count = 0 Then
      Try
        Ds = DonneesStandard.getListeCacheSimple(TypeCacheSimple.FamillePN)
        Debug.WriteLine("initcombos apres getlisteFamille... : " & (Environment.TickCount - m_tick).ToString)
        ' DisplayMember and ValueMember are set before DataSource, so they are already in place
        ' when the items are attached.
        Me.CBX_FAMILY.DisplayMember = "Libelle"
        Me.CBX_FAMILY.ValueMember = "ID"
        Me.CBX_FAMILY.DataSource = FillStructureCombo("ID", "LIBELLE", Ds.Tables(0))
      Catch Soapex As System.Web.Services.Protocols.SoapException
        fErr = New FRM_Erreur(ressource.GetString("Error_GettingFamiliesList"), Soapex.Message & ControlChars.Cr & Soapex.StackTrace, _
                              ressource.getstring("Title_FamiliesList"), FRM_Erreur.MessageErreurIcone.Error)
        fErr.ShowDialog()
        fErr.Dispose()
      End Try
    End If

    'Initialisation de la combo maintenance 
    Try
      ' One maintenance-type dataset feeds four combo boxes.
      Ds = DonneesStandard.getListeCacheSimple(TypeCacheSimple.TypeMaintenancePN)
      Debug.WriteLine("initcombos apres getlisteMaintenance... : " & (Environment.TickCount - m_tick).ToString)
      Me.CBX_MAINTENANCE.DisplayMember = "Libelle"
      Me.CBX_MAINTENANCE.ValueMember = "ID"
      Me.CBX_MAINTENANCE.DataSource = FillStructureCombo("ID", "LIBELLE", Ds.Tables(0))
      ' SelectedIndex 0 picks the first entry; on an empty list this assignment throws
      ' ArgumentOutOfRangeException, which the SoapException handler does not catch.
      Me.CBX_MAINTENANCE.SelectedIndex = 0
      Me.CBX_INSPECTION.DisplayMember = "Libelle"
      Me.CBX_INSPECTION.ValueMember = "ID"
      ' Each further combo gets its own copy of the table, so every FillStructureCombo call works
      ' on a separate table.
      Me.CBX_INSPECTION.DataSource = FillStructureCombo("ID", "LIBELLE", Ds.Tables(0).Copy)
      Me.CBX_INSPECTION.SelectedIndex = 0
      Me.CBX_NEW.DisplayMember = "Libelle"
      Me.CBX_NEW.ValueMember = "ID"
      Me.CBX_NEW.DataSource = FillStructureCombo("ID", "LIBELLE", Ds.Tables(0).Copy)
      Me.CBX_NEW.SelectedIndex = 0
      Me.CBX_OVERHAULED.DisplayMember = "Libelle"
      Me.CBX_OVERHAULED.ValueMember = "ID"
      Me.CBX_OVERHAULED.DataSource = FillStructureCombo("ID", "LIBELLE", Ds.Tables(0).Copy)
      Me.CBX_OVERHAULED.SelectedIndex = 0
    Catch Soapex As System.Web.Services.Protocols.SoapException
      fErr = New FRM_Erreur(ressource.GetString("Error_GettingMaintenanceList"), Soapex.Message & ControlChars.Cr & Soapex.StackTrace, _
                            ressource.getstring("Title_MaintenanceList"), FRM_Erreur.MessageErreurIcone.Error)
      fErr.ShowDialog()
      fErr.Dispose()
    End Try

    'Initialisation de la combo relation type
    Try
      Ds = DonneesStandard.getListeCacheSimple(TypeCacheSimple.TypeRelationPN)
      Debug.WriteLine("initcombos apres getlisteInterchange... : " & (Environment.TickCount - m_tick).ToString)
      ' Only the alternate grid gets this combo; no filter version of the relation list is built.
      ComboSpreadInterchangeRelation = New CSpreadCombo(Ds, -1)
      FPS_ALTERNATE_Sheet1.Columns(FPS_COL_PN_ALTERNATE_RELATION).CellType = ComboSpreadInterchangeRelation
    Catch ex As System.Web.Services.Protocols.SoapException
      fErr = New FRM_Erreur(ressource.GetString("Error_GettingRelationsTypesAlternateList"), ex.Message & ControlChars.Cr & ex.StackTrace, _
                            ressource.GetString("Title_RelationsTypesAlternateList"), FRM_Erreur.MessageErreurIcone.Error)
      fErr.ShowDialog()
      fErr.Dispose()
    End Try


    'Initialisation de la combo Quotation status
    Try
      ' The LIBELLE values are used as resource keys: the loop replaces each one in place with its
      ' text from ressource before FillStructureCombo reads the table, so the filter shows
      ' translated labels.
      Ds = DonneesStandard.getListeStatus(TypeStatut.Devis)
      Debug.WriteLine("initcombos apres getlisteStatus... : " & (Environment.TickCount - m_tick).ToString)
      For i As Integer = 0 To Ds.Tables(0).Rows.Count - 1
        Ds.Tables(0).Rows(i).Item("LIBELLE") = ressource.getstring(CStr(Ds.Tables(0).Rows(i).Item("LIBELLE")))
      Next
      ComboSpreadQuotationStatusFiltre = New CSpreadCombo(FillStructureCombo("ID", "LIBELLE", Ds.Tables(0)), -1)
      ' For the status filters the cell type is set on the single filter cell rather than on the
      ' whole column as for the price-list filters.
      FPS_QUOTATION_FILTRE_Sheet1.Cells(0, FPS_COL_PN_QUOTATION_STATUS).CellType = ComboSpreadQuotationStatusFiltre
      FPS_QUOTATION_FILTRE_Sheet1.Cells(0, FPS_COL_PN_QUOTATION_STATUS).Value = -1
    Catch ex As Exception
      fErr = New FRM_Erreur(ressource.GetString("Error_GettingStatusList"), ex.Message & ControlChars.Cr & ex.StackTrace, _
                            ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.Error)
      fErr.ShowDialog()
      fErr.Dispose()
    End Try

    'Initialisation de la combo Customers orders status
    Try
      Ds = DonneesStandard.getListeStatus(TypeStatut.Commande)
      For i As Integer = 0 To Ds.Tables(0).Rows.Count - 1
        Ds.Tables(0).Rows(i).Item("LIBELLE") = ressource.getstring(CStr(Ds.Tables(0).Rows(i).Item("LIBELLE")))
      Next
      ComboSpreadRequisitionStatusFiltre = New CSpreadCombo(FillStructureCombo("ID", "LIBELLE", Ds.Tables(0)), -1)
      FPS_REQUISITION_FILTRE_Sheet1.Cells(0, FPS_COL_PN_CUSTOMERS_ORDERS_STATUS).CellType = ComboSpreadRequisitionStatusFiltre
      FPS_REQUISITION_FILTRE_Sheet1.Cells(0, FPS_COL_PN_CUSTOMERS_ORDERS_STATUS).Value = -1
    Catch ex As Exception
      fErr = New FRM_Erreur(ressource.GetString("Error_GettingStatusList"), ex.Message & ControlChars.Cr & ex.StackTrace, _
                            ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.Error)
      fErr.ShowDialog()
      fErr.Dispose()
    End Try

    'Initialisation de la combo RFQ status
    Try
      Ds = DonneesStandard.getListeStatus(TypeStatut.RFQ)
      For i As Integer = 0 To Ds.Tables(0).Rows.Count - 1
        Ds.Tables(0).Rows(i).Item("LIBELLE") = ressource.getstring(CStr(Ds.Tables(0).Rows(i).Item("LIBELLE")))
      Next
      ComboSpreadRFQStatusFiltre = New CSpreadCombo(FillStructureCombo("ID", "LIBELLE", Ds.Tables(0)), -1)
      FPS_RFQ_FILTRE_Sheet1.Cells(0, FPS_COL_PN_RFQ_STATUS).CellType = ComboSpreadRFQStatusFiltre
      FPS_RFQ_FILTRE_Sheet1.Cells(0, FPS_COL_PN_RFQ_STATUS).Value = -1
    Catch ex As Exception
      fErr = New FRM_Erreur(ressource.GetString("Error_GettingStatusList"), ex.Message & ControlChars.Cr & ex.StackTrace, _
                            ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.Error)
      fErr.ShowDialog()
      fErr.Dispose()
    End Try

    'Initialisation de la combo Vendors orders status
    Try
      Ds = DonneesStandard.getListeStatus(TypeStatut.Achat)
      For i As Integer = 0 To Ds.Tables(0).Rows.Count - 1
        Ds.Tables(0).Rows(i).Item("LIBELLE") = ressource.getstring(CStr(Ds.Tables(0).Rows(i).Item("LIBELLE")))
      Next
      ComboSpreadPOStatusFiltre = New CSpreadCombo(FillStructureCombo("ID", "LIBELLE", Ds.Tables(0)), -1)
      FPS_PO_FILTRE_Sheet1.Cells(0, FPS_COL_PN_VENDORS_ORDERS_STATUS).CellType = ComboSpreadPOStatusFiltre
      FPS_PO_FILTRE_Sheet1.Cells(0, FPS_COL_PN_VENDORS_ORDERS_STATUS).Value = -1
    Catch ex As Exception
      fErr = New FRM_Erreur(ressource.GetString("Error_GettingStatusList"), ex.Message & ControlChars.Cr & ex.StackTrace, _
                            ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.Error)
      fErr.ShowDialog()
      fErr.Dispose()
    End Try

    Ds = Nothing


  End Sub

#End Region

End Class
