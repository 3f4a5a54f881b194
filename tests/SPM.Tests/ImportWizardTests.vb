Imports TalvoVia
Imports Xunit

''' <summary>
''' The PN import wizard's pages, given the data object as the earlier pages leave it.
''' </summary>
<Collection("Database")>
Public Class ImportWizardTests

    Public Sub New(ByVal db As SqlServerFixture)
        SPM.Module1.LitParametres()
        SPM.Module1.m_SPMRegistryKey.SetValue("URLSERVER", "MONOPOSTE")
        SPM.Module1.LitParametres()
        SPM.Module1.CreeServices()
    End Sub

    ' Preview: repairable is one constant and rotable comes from a column, so each part keeps the
    ' rotable flag read from that column; these rows are what insertPNImport stores.
    <Fact>
    Public Sub PNImportPreviewTakesTheRotableFlagFromTheRotableColumn()
        Dim obj As New SPM.CWiz_importObject_PNImport
        obj.Result = New List(Of CImportPN) From {New CImportPN With {.PN = "ROT-1", .FlgRotable = True, .FlgValidRotable = True}}
        obj.colReparable = 0
        obj.colRotable = 3
        Dim page As New SPM.usr_PNImport_Preview With {.Process = New AMS_Wizard.CWizardProcess(obj, "PN import", Nothing)}
        Using f As New Form
            f.Controls.Add(page)
            f.Show()
            page.EnterFromNext()
            Dim row As DataRow = CType(Membre(page, "dataset"), DataSet).Tables(0).Rows(0)
            Assert.True(CBool(row("ROTABLE")))
            Assert.True(CBool(row("VALIDROTABLE")))
        End Using
    End Sub

    ' Stock import, bins from a column with new bins created: a line whose bin cell is empty is
    ' checked like any unknown bin, and the step goes on.
    <Fact>
    Public Sub StockImportBinStepTakesAnEmptyBinCell()
        Dim sheet As New DataSet
        sheet.Tables.Add().Columns.AddRange({New DataColumn("PN"), New DataColumn("BIN")})
        sheet.Tables(0).Rows.Add("BIN-1", DBNull.Value)
        Dim obj As New SPM.CWiz_StockImportObject With {.DtsRaw = sheet, .ColBin = 1}
        obj.Result = New List(Of CImportPN) From {New CImportPN With {.PN = "BIN-1"}}
        Dim page As New SPM.usr_SIBin With {.Process = New AMS_Wizard.CWizardProcess(obj, "Stock import", Nothing)}
        Using f As New Form
            f.Controls.Add(page)
            f.Show()
            CType(Membre(page, "RB_uomAuto"), RadioButton).Checked = True
            CType(Membre(page, "rb_createNew"), RadioButton).Checked = True
            page.EnterFromNext()
            Assert.True(page.AllowNext())
        End Using
    End Sub

    ' Price list import, units from a column: the sheet's first column holds the units, so the
    ' confirmation lists each part with the unit read from that column.
    <Fact>
    Public Sub PriceListUOMConfirmationShowsTheUnitsOfTheFirstColumn()
        Dim sheet As New DataSet
        sheet.Tables.Add().Columns.AddRange({New DataColumn("A"), New DataColumn("B")})
        sheet.Tables(0).Rows.Add("EA", "PLU-4618")
        Dim obj As New SPM.CWiz_importObject With {.DtsRaw = sheet, .ColIndex = 1}
        obj.BreakManager.setPN(New List(Of CPriceList_PN) From {New CPriceList_PN("PLU-4618", 984618, True)})
        obj.BreakManager.NewBreak("C", 1)
        Dim process As New AMS_Wizard.CWizardProcess(obj, "Price list import", Nothing)
        Dim uom As New SPM.usr_PLIUOM With {.Process = process}
        Dim confirmation As New SPM.usr_PLIUOMConfirmation With {.Process = process}
        Using f As New Form
            f.Controls.Add(uom)
            f.Controls.Add(confirmation)
            f.Show()
            CType(Membre(uom, "RB_UOMAuto"), RadioButton).Checked = True
            Dim grid = CType(Membre(uom, "grid"), DataGridView)
            grid.ClearSelection()
            grid.Rows(0).Cells(0).Selected = True
            Assert.True(uom.AllowNext())
            confirmation.EnterFromNext()
            Dim shown = CType(CType(Membre(confirmation, "bind"), BindingSource).DataSource, DataSet)
            Assert.Equal("EA", shown.Tables(0).Rows(0)("UOM"))
        End Using
    End Sub

    ' Stock import, units from a column: the sheet's first column holds the units, so the
    ' confirmation lists each part with the unit read from that column.
    <Fact>
    Public Sub StockImportUOMConfirmationShowsTheUnitsOfTheFirstColumn()
        Dim sheet As New DataSet
        sheet.Tables.Add().Columns.AddRange({New DataColumn("A"), New DataColumn("B")})
        sheet.Tables(0).Rows.Add("EA", "SIU-4618")
        Dim obj As New SPM.CWiz_StockImportObject With {.DtsRaw = sheet, .ColIndex = 1}
        obj.Result = New List(Of CImportPN) From {New CImportPN With {.PN = "SIU-4618", .IDRef = 984618, .PNISFound = True}}
        Dim process As New AMS_Wizard.CWizardProcess(obj, "Stock import", Nothing)
        Dim uom As New SPM.usr_SIUOM With {.Process = process}
        Dim confirmation As New SPM.usr_SIUOMConfirmation With {.Process = process}
        Using f As New Form
            f.Controls.Add(uom)
            f.Controls.Add(confirmation)
            f.Show()
            CType(Membre(uom, "RB_UOMAuto"), RadioButton).Checked = True
            Dim grid = CType(Membre(uom, "grid"), DataGridView)
            grid.ClearSelection()
            grid.Rows(0).Cells(0).Selected = True
            Assert.True(uom.AllowNext())
            confirmation.EnterFromNext()
            Dim shown = CType(CType(Membre(confirmation, "bind"), BindingSource).DataSource, DataSet)
            Assert.Equal("EA", shown.Tables(0).Rows(0)("UOM"))
        End Using
    End Sub

    ' Price list import, other information: a vendor name typed but never picked from the list
    ' leaves no vendor, so the step does not go on.
    <Fact>
    Public Sub PriceListOtherInfosRefusesAVendorTypedWithoutPicking()
        Dim page As New SPM.usr_otherInfos With {.Process = New AMS_Wizard.CWizardProcess(New SPM.CWiz_PriceListObject, "Price list import", Nothing)}
        Using f As New Form
            f.Controls.Add(page)
            f.Show()
            CType(Membre(page, "tbt_vendor"), TextBox).Text = "No such vendor 4618"
            Assert.False(page.AllowNext())
        End Using
    End Sub

End Class
