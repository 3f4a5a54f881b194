Public Class usr_preview
    Inherits AMS_Wizard.USR_Wizard

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Result preview"
        End Get
    End Property

    Private Sub usr_preview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DirectCast(m_process.DataObject, CWiz_importObject).BreakManager.removeInvalidPrices()
        Dim Dts As TalvoVia.dts_priceList = DirectCast(m_process.DataObject, CWiz_importObject).BreakManager.DtsPreview
        Bind.DataSource = Dts
        Bind.Sort = Dts.TBL_Price.PNColumn.ColumnName & " asc"

    End Sub
    Public Overrides Sub EnterFromNext()
        Dim DataObj As CWiz_ImportObject = m_process.DataObject
        If DataObj.Replace Then
            Label1.Text = "Click next to replace the price list"
        Else
            Label1.Text = "Click next to update the price list"
        End If
        ' This replaces the designer's "isfound = 1" filter and matches the removal in onGoNext,
        ' so the grid shows exactly the rows that will be sent.
        Bind.Filter() = "ISUOMFOUND = 1 and ISFOUND = 1"
       
    End Sub
    Public Overrides Sub onGoNext()


        DebutAttente()

        Dim Dataobj As CWiz_ImportObject = m_process.DataObject

        Dim dtsPreview As New TalvoVia.dts_priceList
        ' Merge copies the rows into a separate dataset, so removing rows here leaves the preview
        ' grid's data intact.
        dtsPreview.Merge(DirectCast(m_process.DataObject, CWiz_importObject).BreakManager.DtsPreview)

        'suppression des prix non trouvés
        '----------------------------------
        Dim rows() As DataRow = dtsPreview.TBL_Price.Select("isfound = 0 OR ISUOMFOUND = 0")
        ' Rows are collected by Select first because the table cannot be changed while its rows
        ' are enumerated.
        For Each row As DataRow In rows
            dtsPreview.TBL_Price.RemoveTBL_PriceRow(row)
        Next

        Dim Binary As New AMS_DBTools.CDatasetBinarySerializer(dtsPreview)

        Dim sw As New Stopwatch
        sw.Start()
        Dataobj.Result = SPM_Core.Module1.rs_Vendor.updatePriceList(Dataobj.BreakManager.IDVendor, Binary, Dataobj.Replace, User.IDUser, Dataobj.Certif)
        sw.Stop()
        Diagnostics.Debug.WriteLine("temps total de la fonction RS_Vendor.UpdatePriceList() :")
        Diagnostics.Debug.WriteLine("-- " & sw.Elapsed.TotalMilliseconds.ToString)
        FinAttente(False)


    End Sub

End Class
