' Shows an embedded RDLC report in a viewer form opened as an MDI child. showPickingList adds a
' "User" parameter and hands off to showReport, which builds the form. The constructor binds every
' table of the DataSet to the viewer, sets the report and its parameters, then renders it.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports TalvoVia
Imports SPM_Core
Imports Microsoft.Reporting.WinForms

Public Class frm_print

    ''' <summary>
    ''' Affiche le document des feuille de de Picking
    ''' </summary>
    ''' <param name="dts">les données sources</param>
    Public Shared Sub showPickingList(ByVal dts As dts_pickingListView)
        Dim usr As New ReportParameter("User", User.Prenom & " " & User.Nom)
        ' The table name becomes the data source name, so the report's dataset must use that name.
        showReport(dts, "SPM.PickingList.rdlc", dts.TBL_vpicking_list_view.TableName, usr)

    End Sub

    ''' <summary>
    ''' Affiche la préview d'un rapport
    ''' </summary>
    ''' <param name="dts">les données source</param>
    ''' <param name="report">Le rapport</param>
    Public Shared Sub showReport(ByVal dts As System.Data.DataSet, ByVal report As String, ByVal sourceName As String, ByVal ParamArray reportParameters() As ReportParameter)

        ' The constructor takes the parameters before the source name, unlike this method's order.
        Dim f As New frm_print(report, dts, reportParameters, sourceName)
        f.MdiParent = m_MDI
        f.Show()

    End Sub


    Public Sub New(ByVal reportName As String, ByVal source As DataSet, Optional ByVal parameters() As ReportParameter = Nothing, Optional ByVal sourceName As String = "")

        ' Cet appel est requis par le concepteur.
        InitializeComponent()


        Dim ds As ReportDataSource
        For Each dt As DataTable In source.Tables


            ds = New ReportDataSource
            ' Given a name, every table uses it; otherwise a table "TBL" in DataSet "dts" is named
            ' "dts_TBL".
            If sourceName <> "" Then
                ds.Name = sourceName
            Else
                ds.Name = source.DataSetName & "_" & dt.TableName
            End If

            ds.Value = dt
            RV.LocalReport.DataSources.Add(ds)

        Next

        RV.LocalReport.ReportEmbeddedResource = reportName

        ' A call without parameters passes an empty array, so SetParameters is skipped.
        If Not parameters Is Nothing AndAlso parameters.Length > 0 Then
            RV.LocalReport.SetParameters(parameters)
        End If
        RV.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
        RV.RefreshReport()
        RV.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.PageWidth

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().

    End Sub

    Private Sub frm_print_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Releases the viewer when the form closes.
        RV.Dispose()
    End Sub
End Class
