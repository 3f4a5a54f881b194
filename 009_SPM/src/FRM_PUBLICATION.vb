' Lets the user run one of two fixed extraction requests and view and export the results in a
' seven-column FarPoint spread grid. On load, the grid columns are defined and passed to
' InitSpread, and the first radio button is selected. The execute button builds its request text
' from the checked radio button and sends it through webFreeRequest. It then shows the row count
' and binds the returned DataSet to the grid's sheet. The export button saves that grid, with its
' headers, to an .xls file the user picks.
Imports TalvoVia
Imports FarPoint.Win.Spread ' Pour le spread
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType


Public Class FRM_Publication

    Private Sub FRM_Publication_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Ordre de mise en place des colonnes des spreads pour le paramétrage.
        ' Modification des colonnes affichées dans les spreads
        MiseEnFormeSpread()


        ' Preselecting RadioButton1 makes GETEXTRACTILS the default request when the user runs a
        ' query without changing the choice.
        RadioButton1.Checked = True
    End Sub

    ''' <summary>
    ''' Each column descriptor sets header text, width, alignment, visibility and usually a text
    ''' cell type, and Champs repeats the header name for every column.
    ''' </summary>
    Private Sub MiseEnFormeSpread()
        ' The bound of 6 gives seven elements, indexes 0 to 6, so adding a column means raising
        ' this bound as well as filling the new index.
        Dim MySpreadColumnXML(6) As SpreadColumn
        Dim index As Integer

        index = 0
        MySpreadColumnXML(index).HeaderText = "TC"
        MySpreadColumnXML(index).Width = 30
        MySpreadColumnXML(index).Champs = "TC"
        MySpreadColumnXML(index).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        MySpreadColumnXML(index).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        MySpreadColumnXML(index).Visible = True

        index = 1
        MySpreadColumnXML(index).HeaderText = "PN"
        MySpreadColumnXML(index).Width = 120
        MySpreadColumnXML(index).Champs = "PN"
        MySpreadColumnXML(index).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        MySpreadColumnXML(index).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        MySpreadColumnXML(index).Visible = True

        index = 2
        MySpreadColumnXML(index).HeaderText = "ALTERNATE"
        MySpreadColumnXML(index).Width = 120
        MySpreadColumnXML(index).Visible = True
        MySpreadColumnXML(index).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        MySpreadColumnXML(index).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        MySpreadColumnXML(index).Champs = "ALTERNATE"

        index = 3
        MySpreadColumnXML(index).HeaderText = "QTY"
        MySpreadColumnXML(index).Width = 60
        MySpreadColumnXML(index).Visible = True
        MySpreadColumnXML(index).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        ' QTY is the only right-aligned column, so its numbers line up on their last digit.
        MySpreadColumnXML(index).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        MySpreadColumnXML(index).Champs = "QTY"


        index = 4
        MySpreadColumnXML(index).HeaderText = "CD"
        MySpreadColumnXML(index).Width = 60
        MySpreadColumnXML(index).Visible = True
        MySpreadColumnXML(index).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        MySpreadColumnXML(index).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        MySpreadColumnXML(index).Champs = "CD"

        index = 5
        MySpreadColumnXML(index).HeaderText = "DESCRIPTION"
        MySpreadColumnXML(index).Width = 180
        MySpreadColumnXML(index).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        MySpreadColumnXML(index).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        MySpreadColumnXML(index).Visible = True
        MySpreadColumnXML(index).Champs = "DESCRIPTION"

        index = 6
        MySpreadColumnXML(index).HeaderText = "STORE"
        MySpreadColumnXML(index).Width = 60
        MySpreadColumnXML(index).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        MySpreadColumnXML(index).Visible = True
        MySpreadColumnXML(index).Champs = "STORE"

        ' Mise en place de la définition du spread des articles
        If MySpreadColumnXML IsNot Nothing Then
            ' ExtendedSelect lets the user select several rows at once, using Ctrl or Shift
            ' clicks.
            InitSpread(FPS_RESULT, MySpreadColumnXML, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 15, True)
        End If
    End Sub

    ''' <summary>
    ''' The radio buttons decide which stored procedure text is sent, so only one request runs per
    ''' click.
    ''' </summary>
    Private Sub BTN_EXECUTEREQUEST_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_EXECUTEREQUEST.Click
        ' Paired with FinAttente below, which runs once the request has returned or failed.
        DebutAttente()
        Dim myds As DataSet = Nothing
        Try
            If RadioButton1.Checked = True Then
                myds = webFreeRequest.ExecuteRequest("EXEC GETEXTRACTILS")
            ElseIf RadioButton2.Checked = True Then
                myds = webFreeRequest.ExecuteRequest("EXEC GETEXTRACTPARTSBASE")
            End If
        Finally
            ' Because this is in Finally, the wait state always ends, even when ExecuteRequest
            ' throws. In that case the exception still propagates and the count and binding below
            ' are skipped.
            FinAttente(True)
        End Try

        ' Only the first table of the returned DataSet is counted. For example, 250 returned rows
        ' shows "250".
        nblines.Text = CStr(myds.Tables(0).Rows.Count)
        ' Binding the whole DataSet fills the grid columns that MiseEnFormeSpread defined.
        FPS_RESULT_Sheet1.DataSource = myds
    End Sub

    Private Sub BTN_EXPORTEXCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_EXPORTEXCEL.Click
        Dim fichier As String
        Dim fdlg As SaveFileDialog = New SaveFileDialog()

        ' The filter only offers .xls files, and cancelling the dialog skips both the export and
        ' the message.
        fdlg.Filter = "Excel files (*.xls)|*.xls"
        If fdlg.ShowDialog() = Windows.Forms.DialogResult.OK Then

            fichier = fdlg.FileName


            ' Export du résultat sous Excel
            FPS_RESULT.SaveExcel(fichier, FarPoint.Win.Spread.Model.IncludeHeaders.BothCustomOnly)

            ' Affichage d'un message final
            MessageBox.Show(ressource.GetString("Various_ExportComplete"), ressource.GetString("Title_ExcelExport"), MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
    End Sub

End Class
