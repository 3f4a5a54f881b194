' Builds a yearly statistics screen that runs a stored-procedure command through
' webFreeRequest.ExecuteRequest and shows the returned DataSet in the FPS_RESULT spread. In
' all-process mode, MiseEnFormeSpread(0) lays out fourteen bound columns and fifteen rows: twelve
' months, a thin spacer, TOTAL and average. CalculTotal_Moyenne_Pourcentage then fills the rate,
' TOTAL and average rows before the DataSet is bound. In sales mode, MiseEnFormeSpread(1) empties
' the sheet so that a cross table built by ConstruitCrossTable supplies its own columns. The radio
' buttons drive UpdateEnableControl, and the year combo supplies both the command's year and the
' month count used for the average.
Imports System.Windows.Forms
Imports FarPoint.Win.Spread
Imports System.Data
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports System.Web.Services.Protocols
Imports system.threading
Imports System.Globalization

Public Class FRM_Statistics

    ''' <summary>
    ''' Holds one label for the top column-header row and the number of columns that label spans.
    ''' </summary>
    Private Class ColHeader
        Public m_Libelle As String
        Public m_NbCol As Int32

        Public Sub New(ByVal Libelle As String, ByVal NbCol As Int32)
            m_Libelle = Libelle
            m_NbCol = NbCol
        End Sub
    End Class

    Public Sub New()

        MyBase.New()

        'Cet appel est requis par le concepteur.
        InitializeComponent()

    End Sub

    'Load Form
    Private Sub FRM_Statistics_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The year combo must be filled before SelectedIndex is set to 0 further down, which
        ' selects the current year.
        init_cbx_année()
        'Liste Outlet
        Try
            Dim ds As DataSet = webSite.getListeCombo(True)
            CBX_OUTLET.DisplayMember = "SITE"
            CBX_OUTLET.ValueMember = "IDSITE"
            CBX_OUTLET.DataSource = ds.Tables(0)
        Catch soapEx As SoapException
            ' If the outlet list cannot be loaded, the error dialog is shown and the form still
            ' opens with an empty outlet combo.
            Dim f As New FRM_Erreur("FRM_Statistics_Load", soapEx.Message + vbCr + soapEx.StackTrace, "INIT CBX OUTLET", FRM_Erreur.MessageErreurIcone.Error)
            f.ShowDialog()
            f.Dispose()
        End Try

        RBT_ALLPROCESSANALYSIS.Checked = True
        RBT_ALLOUTLETS.Checked = True
        UpdateEnableControl()
        CBX_YEAR.SelectedIndex = 0
        'init spread
        MiseEnFormeSpread(0)

    End Sub

    ''' <summary>
    ''' Keeps the controls consistent with the radio buttons: the outlet combo is usable only for a
    ''' single outlet, and the outlet group and the free DN/RF box only in all-process mode.
    ''' </summary>
    Public Sub UpdateEnableControl()
        CBX_OUTLET.Enabled = RBT_BYOUTLET.Checked
        GRP_OUTLET.Enabled = RBT_ALLPROCESSANALYSIS.Checked
        CHB_FREE_DN_RF.Enabled = RBT_ALLPROCESSANALYSIS.Checked
    End Sub

    ''' <summary>
    ''' Applies the column definitions to every sheet as read-only, with fifteen rows and two header
    ''' rows. Header row 1 carries each column's own title, and header row 0 carries the spanning
    ''' group labels.
    ''' </summary>
    Private Sub InitSpreadForStat(ByRef Spread As FpSpread, ByVal Cols() As SpreadColumn, ByVal ColHeaderArrayList As ArrayList)
        Dim j As Integer, i As Integer
        Dim ColHeader As ColHeader
        Dim sh As SheetView
        Spread.HorizontalScrollBarPolicy = ScrollBarPolicy.AsNeeded
        Spread.VerticalScrollBarPolicy = ScrollBarPolicy.AsNeeded
        Spread.EditModeReplace = True

        For Each sh In Spread.Sheets
            sh.SelectionStyle = SelectionStyles.SelectionColors
            sh.DataAutoCellTypes = False
            sh.DataAutoHeadings = False
            sh.DataAutoSizeColumns = False
            sh.OperationMode = OperationMode.ReadOnly
            sh.Rows.Default.Height = 17
            sh.RowCount = 15
            sh.RowHeaderAutoText = HeaderAutoText.Blank
            sh.ColumnHeaderAutoText = HeaderAutoText.Blank
            sh.AutoGenerateColumns = False
            sh.Rows.Default.Resizable = False
            'Gestion des colonnes
            sh.ColumnCount = Cols.GetUpperBound(0) + 1
            sh.ColumnHeader.RowCount = 2
            sh.ColumnHeader.Rows(1).Height = 45

            sh.RowHeader.Columns(0).Width = 80
            'Formatage des colonnes 
            For i = 0 To Cols.GetUpperBound(0)
                sh.Columns(i).AllowAutoSort = False
                If Cols(i).HeaderText <> "" Then
                    sh.ColumnHeader.Cells(1, i).Value = Cols(i).HeaderText
                End If
                If Cols(i).Width <> 0 Then
                    sh.Columns(i).Width = Cols(i).Width
                End If
                sh.Columns(i).Visible = Cols(i).Visible
                If Cols(i).Champs <> "" Then
                    sh.Columns(i).DataField = Cols(i).Champs
                End If
                sh.Columns(i).HorizontalAlignment = Cols(i).HAlign
                sh.Columns(i).VerticalAlignment = CellVerticalAlignment.Center
                sh.Columns(i).CellType = Cols(i).CellType
                sh.Columns(i).Locked = Cols(i).Locked
            Next i
            ' Group labels start at column 1 because column 0 is the hidden month column. With
            ' spans 4, 2, 5 and 2 they cover columns 1-4, 5-6, 7-11 and 12-13, so their total must
            ' equal the column count minus one.
            j = 1
            For Each ColHeader In ColHeaderArrayList
                sh.ColumnHeader.Cells(0, j).ColumnSpan = ColHeader.m_NbCol
                sh.ColumnHeader.Cells(0, j).Value = ColHeader.m_Libelle
                j = j + ColHeader.m_NbCol
            Next
        Next
    End Sub

    ''' <summary>
    ''' Returns the first space-separated token of the month-day pattern of the current culture. For
    ''' example, under en-US, month 3 gives "March 1", so the result is "March". Values outside 1 to
    ''' 12 return "MONTH".
    ''' </summary>
    Public Function GetLibelleMois(ByVal mois As Integer) As String
        Dim dt As DateTime
        Dim txt As String
        If mois < 1 Or mois > 12 Then
            Return "MONTH"
        End If
        dt = New DateTime(2007, mois, 1)
        txt = dt.ToString("m")
        Return txt.Split(" "c)(0)
    End Function

    'CHOICE= 0 : Statistiques nb docs et nb lignes
    'CHOICE=1 : Evolution nbre requisitions / site + TCD
    Private Sub MiseEnFormeSpread(ByVal Choice As Integer)
        ' Fourteen entries, 0 to 13, one per column added below; the group spans further down
        ' depend on this order.
        Dim Cols(13) As SpreadColumn
        Dim ColHeaderArrayList As ArrayList
        Dim WidthCol As Integer = 70
        Dim colnum As Integer
        If Choice = 1 Then
            With FPS_RESULT.ActiveSheet
                .ColumnHeader.RowCount = 1
                .RowCount = 0
                .ColumnCount = 0
                .DataAutoHeadings = True
                .AutoGenerateColumns = True
            End With
            Exit Sub
        End If
        colnum = 0
        With Cols(colnum)
            .HeaderText = ressource.GetString("STATHeader_Month")
            .Width = 60
            .Champs = "MOIS"
            .CellType = New TextCellType
            .HAlign = CellHorizontalAlignment.Right
            .Visible = False
        End With
        colnum = colnum + 1
        With Cols(colnum)
            .HeaderText = ressource.GetString("STATHeader_nbQuotations")
            .Width = WidthCol
            .Champs = "NBQTN"
            .CellType = New TextCellType
            .HAlign = CellHorizontalAlignment.Right
            .Visible = True
        End With
        colnum = colnum + 1
        With Cols(colnum)
            .HeaderText = ressource.GetString("STATHeader_nbLgnQuotations")
            .Width = WidthCol
            .Champs = "NBLGNQTN"
            .CellType = New TextCellType
            .HAlign = CellHorizontalAlignment.Right
            .Visible = True
        End With
        colnum = colnum + 1
        With Cols(colnum)
            .HeaderText = ressource.GetString("STATHeader_nbRequisitions")
            .Width = WidthCol
            .Champs = "NBREQ"
            .CellType = New TextCellType
            .HAlign = CellHorizontalAlignment.Right
            .Visible = True
        End With
        colnum = colnum + 1
        With Cols(colnum)
            .HeaderText = ressource.GetString("STATHeader_nbLgnRequisitions")
            .Width = WidthCol
            .Champs = "NBLGNREQ"
            .CellType = New TextCellType
            .HAlign = CellHorizontalAlignment.Right
            .Visible = True
        End With
        colnum = colnum + 1
        With Cols(colnum)
            .HeaderText = ressource.GetString("STATHeader_nbPO")
            .Width = WidthCol
            .Champs = "NBPO"
            .CellType = New TextCellType
            .HAlign = CellHorizontalAlignment.Right
            .Visible = True
        End With
        colnum = colnum + 1
        With Cols(colnum)
            .HeaderText = ressource.GetString("STATHeader_nbLgnPO")
            .Width = WidthCol
            .Champs = "NBLGNPO"
            .CellType = New TextCellType
            .HAlign = CellHorizontalAlignment.Right
            .Visible = True
        End With
        colnum = colnum + 1
        With Cols(colnum)
            .HeaderText = ressource.GetString("STATHeader_nbRF")
            .Width = WidthCol
            .Champs = "NBRF"
            .CellType = New TextCellType
            .HAlign = CellHorizontalAlignment.Right
            .Visible = True
        End With
        colnum = colnum + 1
        With Cols(colnum)
            .HeaderText = ressource.GetString("STATHeader_nbLgnRF")
            .Width = WidthCol
            .Champs = "NBLGNE"
            .CellType = New TextCellType
            .HAlign = CellHorizontalAlignment.Right
            .Visible = True
        End With
        colnum = colnum + 1
        With Cols(colnum)
            .HeaderText = ressource.GetString("STATHeader_nbDiscrepancies")
            .Width = WidthCol
            .Champs = "NBLGNEDIS"
            .CellType = New TextCellType
            .HAlign = CellHorizontalAlignment.Right
            .Visible = True
        End With
        colnum = colnum + 1
        With Cols(colnum)
            .HeaderText = ressource.GetString("STATHeader_nbDiscrepancyRate")
            .Width = WidthCol
            .Champs = "PCTDIS"
            ' Receives a ratio such as 0.05 from CalculTotal_Moyenne_Pourcentage, which this cell
            ' type shows as a percentage.
            .CellType = New PercentCellType
            .HAlign = CellHorizontalAlignment.Right
            .Visible = True
        End With
        colnum = colnum + 1
        With Cols(colnum)
            .HeaderText = ressource.GetString("STATHeader_nbDiscrepancyOpen")
            .Width = WidthCol
            .Champs = "NBLGNEDISOPEN"
            .CellType = New TextCellType
            .HAlign = CellHorizontalAlignment.Right
            .Visible = True
        End With
        colnum = colnum + 1
        With Cols(colnum)
            .HeaderText = ressource.GetString("STATHeader_nbDN")
            .Width = WidthCol
            .Champs = "NBDN"
            .CellType = New TextCellType
            .HAlign = CellHorizontalAlignment.Right
            .Visible = True
        End With
        colnum = colnum + 1
        With Cols(colnum)
            .HeaderText = ressource.GetString("STATHeader_nbLgnDN")
            .Width = WidthCol
            .Champs = "NBLGNS"
            .CellType = New TextCellType
            .HAlign = CellHorizontalAlignment.Right
            .Visible = True
        End With
        colnum = colnum + 1
        ColHeaderArrayList = New ArrayList
        ColHeaderArrayList.Add(New ColHeader(ressource.GetString("STATHeader_Sales"), 4))
        ColHeaderArrayList.Add(New ColHeader(ressource.GetString("STATHeader_Purchases"), 2))
        ColHeaderArrayList.Add(New ColHeader(ressource.GetString("STATHeader_Receiving"), 5))
        ColHeaderArrayList.Add(New ColHeader(ressource.GetString("STATHeader_Dispatch"), 2))
        InitSpreadForStat(FPS_RESULT, Cols, ColHeaderArrayList)
        With FPS_RESULT.ActiveSheet
            .ColumnHeader.RowCount = 2
            ' Gives the TOTAL row's cell in column 8 (NBLGNE) a text type in place of the column
            ' type and clears any value it held.
            .Cells(13, 8).CellType = New TextCellType
            .Cells(13, 8).ResetValue()
            ' Month names come from MonthName, which follows the thread culture, so the culture is
            ' aligned with the UI language for the label loop. It is then set to en-US, and that
            ' setting stays on the thread afterwards.
            System.Threading.Thread.CurrentThread.CurrentCulture = CultureInfo.CreateSpecificCulture(System.Threading.Thread.CurrentThread.CurrentUICulture.Name)
            'renomme les colonnes Lignes et en mois	
            Dim i As Integer
            For i = 0 To 11
                .Rows(i).Label = MonthName(i + 1)
            Next
            System.Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
            ' Row 12 is a 2-pixel spacer between the twelve month rows and the TOTAL row 13 and
            ' average row 14.
            .Rows(12).Height = 2
            .Rows(13).Label = "TOTAL"
            .Rows(13).BackColor = Color.Gainsboro
            .RowHeader.Rows(13).BackColor = Color.Gainsboro
            .Rows(14).Label = ressource.GetString("STATHeader_Moyenne")
            .Rows(14).BackColor = Color.WhiteSmoke
            .RowHeader.Rows(14).BackColor = Color.WhiteSmoke
        End With
    End Sub

    'Calcule du total,pourcentage et Moyenne pour la table
    Private Sub CalculTotal_Moyenne_Pourcentage(ByVal ds As DataSet)
        Dim DateDuJour As DateTime
        Dim AnneeSelection As Integer
        Dim MoisSelection As Integer
        Dim AnneeCours As Integer
        Dim i, j As Integer
        DateDuJour = System.DateTime.Now
        AnneeCours = DateDuJour.Year
        AnneeSelection = CBX_YEAR.Text
        ' Stays 0 for a year after the current one, in which case the average row receives no
        ' additions and is not divided.
        MoisSelection = 0
        'Nombre de mois entiers pour la moyenne
        If AnneeSelection < AnneeCours Then
            MoisSelection = 12
        ElseIf AnneeSelection = AnneeCours Then
            ' Only completed months count: if today falls in May of the selected year,
            ' MoisSelection is 4, so rows 0-3 feed the average.
            MoisSelection = DateDuJour.Month - 1
        End If
        With ds.Tables(0)
            'Pourcentage des discrepancies
            For i = 0 To 11
                ' Months with no NBLGNE lines keep the PCTDIS value returned by the request. For
                ' example, 3 discrepancies out of 60 lines gives 0.05.
                If .Rows(i)("NBLGNE") > 0 Then
                    .Rows(i)("PCTDIS") = CType(.Rows(i)("NBLGNEDIS"), Decimal) / CType(.Rows(i)("NBLGNE"), Decimal)
                End If
            Next
            'calcul total et moyenne
            For j = 0 To .Columns.Count - 1
                For i = 0 To 11
                    .Rows(13)(j) = CType(.Rows(i)(j), Int32) + CType(.Rows(13)(j), Int32)
                    If i < MoisSelection Then
                        ' For example, with MoisSelection 4 and January to April values 2, 4, 1
                        ' and 5, the average row gets 12 and then 12 / 4 = 3.
                        .Rows(14)(j) = CType(.Rows(i)(j), Int32) + CType(.Rows(14)(j), Int32)
                    End If
                Next
                If MoisSelection > 0 Then
                    .Rows(14)(j) = CType(.Rows(14)(j), Int32) / MoisSelection
                End If
            Next
            ' The total rate is recomputed from the summed counts, which replaces the summed
            ' monthly rates. The average row copies it, since a month average has the same ratio.
            i = 13
            If .Rows(i)("NBLGNE") > 0 Then
                .Rows(i)("PCTDIS") = CType(.Rows(i)("NBLGNEDIS"), Decimal) / CType(.Rows(i)("NBLGNE"), Decimal)
            End If
            .Rows(14)("PCTDIS") = .Rows(13)("PCTDIS")
        End With
    End Sub

    Private Sub BTN_EXECUTEREQUEST_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_EXECUTEREQUEST.Click
        Dim ds As DataSet
        Dim OneReq As String
        ' All-process mode resets the layout, runs CALCULSTATISTIQUES, fills the computed rows,
        ' and only then binds, so the grid shows the finished values.
        If RBT_ALLPROCESSANALYSIS.Checked Then
            'initialisation spread
            MiseEnFormeSpread(0)
            DebutAttente()
            OneReq = ""
            'recherche du site : single ou all outlets
            Dim Site As Integer = CBX_OUTLET.SelectedValue
            If RBT_ALLOUTLETS.Checked Then
                Site = 0
            End If

            'calcul du site inter-site
            Dim InterSite As Integer = 0
            If CHB_INTER_OUTLET.Checked Then
                InterSite = 1
            End If

            'calcul responsable refacturation libre
            Dim DNRFLibre As Integer = 0
            If CHB_FREE_DN_RF.Checked Then
                DNRFLibre = 1
            End If
            ' Builds text such as "EXEC CALCULSTATISTIQUES 2024,0,1,0": year, site, inter-outlet
            ' flag and free DN/RF flag, with each flag as 0 or 1.
            OneReq = "EXEC CALCULSTATISTIQUES " + Me.CBX_YEAR.Text + "," + Site.ToString + "," + InterSite.ToString + "," + DNRFLibre.ToString
            ds = webFreeRequest.ExecuteRequest(OneReq)
            'Calcul total, Moyenne et Pourcentage du nombre de lignes
            CalculTotal_Moyenne_Pourcentage(ds)
            'affichage spread
            FPS_RESULT_Sheet1.DataSource = ds
            Me.nbline.Text = ds.Tables(0).Rows.Count
            ' After binding, the TOTAL row cell of column 11 (NBLGNEDISOPEN) is blanked.
            FPS_RESULT.ActiveSheet.Cells(13, 11).ResetValue()
            FinAttente(True)

        ElseIf RBT_SALESANALYSIS.Checked Then
            'position du spread resultat
            MiseEnFormeSpread(1)
            DebutAttente()
            'calcul du site inter-site
            Dim InterSite As Integer = 0
            If CHB_INTER_OUTLET.Checked Then
                InterSite = 1
            End If
            OneReq = "EXEC CALCULSTATISTIQUES_NBREQ_SITE_MOIS " + Me.CBX_YEAR.Text + "," + InterSite.ToString

            ds = webFreeRequest.ExecuteRequest(OneReq)
            ' The cross table names its own columns: a site, then one per month.
            FPS_RESULT_Sheet1.ColumnCount = 0
            FPS_RESULT_Sheet1.AutoGenerateColumns = True : FPS_RESULT_Sheet1.DataAutoHeadings = True
            FPS_RESULT_Sheet1.DataSource = ConstruitCrossTable(ds)
            ' This count is of table 0 of the raw result, not of the rows in the cross table.
            Me.nbline.Text = ds.Tables(0).Rows.Count
            FinAttente(True)
        End If
    End Sub

    ''' <summary>
    ''' Pivots a flat result into one row per site. Table 0 gives one column name per row, taken
    ''' from its first field. The row count of table 1 gives the number of sites. Table 2 lists
    ''' values site by site, each value in its first field.
    ''' </summary>
    Private Function ConstruitCrossTable(ByVal DS As DataSet) As DataSet
        Dim MonTable As DataTable
        Dim NewDS As DataSet
        Dim Taille, NbSite As Integer
        Dim Row As DataRow
        Dim Col As DataColumn
        Dim i, j As Integer
        Dim arrObj1() As Object

        MonTable = New DataTable
        For Each Row In DS.Tables(0).Rows
            Col = New DataColumn(CStr(Row.Item(0)))
            MonTable.Columns.Add(Col)
        Next
        ' Taille is the number of values per site. Table 2 must hold NbSite * Taille rows in
        ' site-major order.
        Taille = DS.Tables(0).Rows.Count
        NbSite = DS.Tables(1).Rows.Count


        For i = 0 To NbSite - 1
            ReDim arrObj1(Taille - 1)
            For j = 0 To Taille - 1
                ' For example, with Taille 13, the value for site index 1 and column 2 is read
                ' from table 2 row 1*13+2 = 15.
                arrObj1(j) = DS.Tables(2).Rows(i * Taille + j)(0)
            Next
            ' Columns were created without a type, so each value is stored in a string column.
            MonTable.Rows.Add(arrObj1)
        Next
        NewDS = New DataSet
        NewDS.Tables.Add(MonTable)
        Return NewDS
    End Function
    Private Sub BTN_EXPORTEXCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_EXPORTEXCEL.Click
        Dim saveFileDlg As New SaveFileDialog()

        ' Set the SaveFileDialog properties.
        saveFileDlg.Filter = "Excel files (*.xls)|*.xls"

        ' Show the SaveFileDialog.
        If saveFileDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim fileName As String = saveFileDlg.FileName

            ' Writes the spread to the chosen file together with its custom header rows. If the
            ' dialog is cancelled, nothing is written.
            FPS_RESULT.SaveExcel(fileName, IncludeHeaders.BothCustomOnly)

            MessageBox.Show(ressource.GetString("Various_ExportComplete"), ressource.GetString("Title_ExcelExport"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub RBT_ALLPROCESSANALYSIS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBT_ALLPROCESSANALYSIS.CheckedChanged
        UpdateEnableControl()
    End Sub

    Private Sub RBT_ALLOUTLETS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBT_ALLOUTLETS.CheckedChanged
        UpdateEnableControl()
    End Sub

    Private Sub RBT_BYOUTLET_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBT_BYOUTLET.CheckedChanged
        UpdateEnableControl()
    End Sub

    ''' <summary>
    ''' Choosing sales analysis unchecks all-process analysis, so the dependent controls must be
    ''' refreshed here too.
    ''' </summary>
    Private Sub RBT_SALESANALYSIS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBT_SALESANALYSIS.CheckedChanged
        UpdateEnableControl()
    End Sub

    ''' <summary>
    ''' Inserts years from the current one down to 2006, newest first. For example, in 2025 the
    ''' combo holds 20 entries, 2025 down to 2006, and index 0 is the current year.
    ''' </summary>
    Private Sub init_cbx_année()

        Dim ligne As Integer
        Dim Val As Integer
        Val = Year(Now)

        For ligne = 0 To Val - 2006
            Dim o As Object
            ' The year is inserted as a boxed Integer, and its text is later read back by
            ' CalculTotal_Moyenne_Pourcentage and placed in the commands.
            o = Val - ligne
            Me.CBX_YEAR.Items.Insert(ligne, o)
        Next

    End Sub
End Class
