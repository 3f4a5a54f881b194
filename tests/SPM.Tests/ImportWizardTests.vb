Imports TalvoVia
Imports Xunit

''' <summary>
''' The PN import wizard's pages, given the data object as the earlier pages leave it.
''' </summary>
Public Class ImportWizardTests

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

End Class
