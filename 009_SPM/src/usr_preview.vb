''' <summary>
''' The prices about to be imported, then the import. Serves both price list wizards: the older
''' one builds the preview in the break manager of CWiz_importObject when the page loads, the
''' newer one (CWiz_PriceListObject.getPreviewDTS) each time the page is entered.
''' </summary>
Public Class usr_preview
    Inherits AMS_Wizard.USR_Wizard

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Result preview"
        End Get
    End Property

    Private Sub usr_preview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The newer wizard's data object is bound in EnterFromNext instead, so loading only builds
        ' the preview for the older wizard.
        If TypeOf m_process.DataObject Is CWiz_PriceListObject Then Exit Sub

        ' Invalid prices are removed before DtsPreview is read, so the grid shows only what
        ' remains.
        DirectCast(m_process.DataObject, CWiz_importObject).BreakManager.removeInvalidPrices()
        Dim Dts As TalvoVia.dts_priceList = DirectCast(m_process.DataObject, CWiz_importObject).BreakManager.DtsPreview
        Bind.DataSource = Dts
        Bind.Sort = Dts.TBL_Price.PNColumn.ColumnName & " asc"

    End Sub
    Public Overrides Sub EnterFromNext()
        Dim DataObj As Object = m_process.DataObject
        If TypeOf DataObj Is CWiz_PriceListObject Then
            Dim Dts As TalvoVia.dts_priceList = CType(DataObj, CWiz_PriceListObject).getPreviewDTS()
            Bind.DataSource = Dts
            Bind.Sort = Dts.TBL_Price.PNColumn.ColumnName & " asc"
        End If
        If DataObj.Replace Then
            Label1.Text = "Click next to replace the price list"
        Else
            Label1.Text = "Click next to update the price list"
        End If
        ' The grid shows only rows whose part and unit of measure were both found; onGoNext
        ' deletes the other rows before sending.
        Bind.Filter() = "ISUOMFOUND = 1 and ISFOUND = 1"
       
    End Sub
    Public Overrides Sub onGoNext()


        ' Paired with FinAttente in the Finally block, so the wait state ends even if the update
        ' throws.
        DebutAttente()
        Try

        Dim Dataobj As Object = m_process.DataObject

        ' The rows are merged into a new dataset, so the deletions below do not change the data
        ' bound to the grid.
        Dim dtsPreview As New TalvoVia.dts_priceList
        Dim IDVendor As Integer
        If TypeOf Dataobj Is CWiz_PriceListObject Then
            dtsPreview.Merge(CType(Bind.DataSource, TalvoVia.dts_priceList))
            IDVendor = CType(Dataobj, CWiz_PriceListObject).IDVendor
        Else
            dtsPreview.Merge(DirectCast(m_process.DataObject, CWiz_importObject).BreakManager.DtsPreview)
            IDVendor = CType(Dataobj, CWiz_importObject).BreakManager.IDVendor
        End If

        'suppression des prix non trouvés
        '----------------------------------
        Dim rows() As DataRow = dtsPreview.TBL_Price.Select("isfound = 0 OR ISUOMFOUND = 0")
        ' Select returns an array, so rows can be removed from the table while looping over it.
        For Each row As DataRow In rows
            dtsPreview.TBL_Price.RemoveTBL_PriceRow(row)
        Next

        Dim Binary As New AMS_DBTools.CDatasetBinarySerializer(dtsPreview)

        Dim sw As New Stopwatch
        sw.Start()
        ' Replace and Certif are read late-bound from the data object, so both wizard object types
        ' must expose them; the outcome is stored back in Result.
        Dataobj.Result = SPM_Core.Module1.rs_Vendor.updatePriceList(IDVendor, Binary, Dataobj.Replace, User.IDUser, Dataobj.Certif)
        sw.Stop()
        Diagnostics.Debug.WriteLine("temps total de la fonction RS_Vendor.UpdatePriceList() :")
        Diagnostics.Debug.WriteLine("-- " & sw.Elapsed.TotalMilliseconds.ToString)
        Finally
            FinAttente(False)
        End Try


    End Sub

End Class
