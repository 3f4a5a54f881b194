''' <summary>
''' Shows the inventory of an outlet or of a single store in a spreadsheet grid and can export it to
''' Excel. On load it fetches the outlet list and the full store list once, then filters the stores
''' locally each time the outlet changes. The radio buttons pick the mode. Running the request
''' rebuilds the grid columns, adding a Store column in outlet mode, then sends an EXEC statement
''' through webFreeRequest and binds the returned DataSet to the grid. m_flagUpdateEncours keeps a
''' code-driven refill of the store combo from switching the form into store mode.
''' </summary>
Public Class FRM_Inventory

    ''' <summary>
    ''' Outlet list loaded once at startup; its first table feeds CBX_OUTLET through the SITE and
    ''' IDSITE columns.
    ''' </summary>
    Private m_dts_outlet As DataSet
    ''' <summary>
    ''' Full store list with its outlet columns, loaded once; GetlisteDepotPourUnOutlet filters it
    ''' in memory for each outlet instead of fetching it again.
    ''' </summary>
    Private m_dts_store As DataSet
    ''' <summary>
    ''' True only while RempliCBX_Store rebinds CBX_STORE, so CBX_STORE_SelectedIndexChanged can
    ''' ignore selection changes that the code itself causes.
    ''' </summary>
    Private m_flagUpdateEncours As Boolean = False

    Private Sub FRM_Inventory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        m_dts_outlet = webSite.getListeCombo(False)
        m_dts_store = webStore.getListe_WithOutlet()


        ' The outlet combo must be bound first, because RempliCBX_Store builds its filter from
        ' CBX_OUTLET.SelectedValue.
        RempliCBX_Outlet()
        RempliCBX_Store()

        ' If this changes the check state, RBT_OUTLET_CheckedChanged runs, which enables the
        ' accounting checkbox and disables the store combo.
        RBT_OUTLET.Checked = True
        ' An unchecked date picker means no date limit, and the request then passes null for the
        ' date.
        DTP_Date.Checked = False
        DTP_Date.CustomFormat = "dd-MMM-yyyy"

        ' The first layout has no Store column, which matches store mode.
        MiseEnFormeSpread(False)

    End Sub

    Private Sub RempliCBX_Outlet()
        Try
            CBX_OUTLET.DisplayMember = "SITE"
            CBX_OUTLET.ValueMember = "IDSITE"
            ' DataSource is set after DisplayMember and ValueMember, so the combo binds with both
            ' members already known.
            CBX_OUTLET.DataSource = m_dts_outlet.Tables(0)
        Catch exp As System.Web.Services.Protocols.SoapException
            Dim mySPMException As New FRM_Erreur("FRM_Inventory_Load", exp.Message & vbCr & exp.StackTrace, "INIT CBX OUTLET", FRM_Erreur.MessageErreurIcone.Error)
            mySPMException.ShowDialog()
            mySPMException.Dispose()
        End Try
    End Sub

    Private Sub RempliCBX_Store()
        ' Binding a new DataSource can raise CBX_STORE.SelectedIndexChanged, so the flag is raised
        ' before the rebinding starts.
        m_flagUpdateEncours = True
        Try
            CBX_STORE.DisplayMember = "CODENAME"
            CBX_STORE.ValueMember = "IDTIERS"

            ' DataTable.Select filter expression. For example, outlet value 12 gives
            ' "idtiers_outlet = 12 and idtiers_siteprop = 12", which keeps only the stores whose
            ' two columns both equal 12.
            Dim myquery As String = "idtiers_outlet = " & CBX_OUTLET.SelectedValue
            myquery += " and idtiers_siteprop = " & CBX_OUTLET.SelectedValue
            CBX_STORE.DataSource = GetlisteDepotPourUnOutlet(myquery)
        Catch exp As System.Web.Services.Protocols.SoapException
            Dim mySPMException As New FRM_Erreur("FRM_Inventory_Load", exp.Message & vbCr & exp.StackTrace, "INIT CBX STORE", FRM_Erreur.MessageErreurIcone.Error)
            mySPMException.ShowDialog()
            mySPMException.Dispose()
            m_flagUpdateEncours = False
        End Try
        ' Clears the flag after a normal run. The catch block also clears it after a SOAP error it
        ' has shown.
        m_flagUpdateEncours = False
    End Sub

    Private Function GetlisteDepotPourUnOutlet(ByVal myselect As String) As DataTable
        Dim ret As DataTable
        ' Clone copies only the columns, so the result starts empty and holds just the imported
        ' matches. When nothing matches, the store combo gets an empty list.
        ret = m_dts_store.Tables(0).Clone()

        Dim myrow As DataRow
        For Each myrow In m_dts_store.Tables(0).Select(myselect)
            ret.ImportRow(myrow)
        Next

        Return ret
    End Function

    ''' <summary>
    ''' Builds the column descriptors for FPS_RESULT. When flag_outlet is True, a Store column goes
    ''' in at index 1 and every later column moves one place to the right.
    ''' </summary>
    Private Sub MiseEnFormeSpread(ByVal flag_outlet As Boolean)

        Dim nb_colAdd As Integer = 0
        If (flag_outlet = True) Then
            nb_colAdd = 1
        End If

        ' The VB array bound is the upper index, so there are 9 slots (0 to 8) in store mode and
        ' 10 (0 to 9) in outlet mode. That matches the last index, 8 + nb_colAdd.
        Dim TabColumnDetailFPS(7 + nb_colAdd + 1) As SpreadColumn
        Dim i As Integer

        i = 0
        TabColumnDetailFPS(i).HeaderText = ressource.GetString("Header_Location")
        TabColumnDetailFPS(i).Width = 60
        TabColumnDetailFPS(i).Champs = "BIN"
        TabColumnDetailFPS(i).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        TabColumnDetailFPS(i).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        TabColumnDetailFPS(i).Visible = True

        If flag_outlet = True Then
            i = 1
            TabColumnDetailFPS(i).HeaderText = ressource.GetString("Header_Store")
            TabColumnDetailFPS(i).Width = 40
            TabColumnDetailFPS(i).Champs = "STORE"
            TabColumnDetailFPS(i).CellType = New FarPoint.Win.Spread.CellType.TextCellType
            TabColumnDetailFPS(i).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
            TabColumnDetailFPS(i).Visible = True
        End If

        ' Example: in outlet mode the part number lands at index 2 and the total at index 9.
        i = 1 + nb_colAdd
        TabColumnDetailFPS(i).HeaderText = ressource.GetString("Header_PartNumber")
        TabColumnDetailFPS(i).Width = 120
        TabColumnDetailFPS(i).Champs = "PN"
        TabColumnDetailFPS(i).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        TabColumnDetailFPS(i).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        TabColumnDetailFPS(i).Visible = True

        i = 2 + nb_colAdd
        TabColumnDetailFPS(i).HeaderText = ressource.GetString("Header_Description")
        TabColumnDetailFPS(i).Width = 170
        TabColumnDetailFPS(i).Visible = True
        TabColumnDetailFPS(i).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        TabColumnDetailFPS(i).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        TabColumnDetailFPS(i).Champs = "DESCRIPTION"

        i = 3 + nb_colAdd
        TabColumnDetailFPS(i).HeaderText = ressource.GetString("Header_Cond")
        TabColumnDetailFPS(i).Width = 60
        TabColumnDetailFPS(i).Visible = True
        TabColumnDetailFPS(i).CellType = New FarPoint.Win.Spread.CellType.TextCellType
        TabColumnDetailFPS(i).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        TabColumnDetailFPS(i).Champs = "CONDITION"

        i = 4 + nb_colAdd
        TabColumnDetailFPS(i).HeaderText = ressource.GetString("Header_Qty")
        TabColumnDetailFPS(i).Width = 60
        TabColumnDetailFPS(i).Visible = True
        TabColumnDetailFPS(i).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        TabColumnDetailFPS(i).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        TabColumnDetailFPS(i).Champs = "QTY"

        i = 5 + nb_colAdd
        TabColumnDetailFPS(i).HeaderText = ressource.GetString("Header_BookedQty")
        TabColumnDetailFPS(i).Width = 60
        TabColumnDetailFPS(i).Visible = True
        TabColumnDetailFPS(i).CellType = New FarPoint.Win.Spread.CellType.NumberCellType
        TabColumnDetailFPS(i).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        TabColumnDetailFPS(i).Champs = "QTEBOOKED"

        ' The grid shows a two-digit year, while the date picker shows four digits.
        Dim mydatecell As New FarPoint.Win.Spread.CellType.DateTimeCellType
        mydatecell.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        mydatecell.UserDefinedFormat = "dd-MMM-yy"

        i = 6 + nb_colAdd
        TabColumnDetailFPS(i).HeaderText = ressource.GetString("Header_Date")
        TabColumnDetailFPS(i).CellType = mydatecell
        TabColumnDetailFPS(i).Width = 60
        TabColumnDetailFPS(i).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        TabColumnDetailFPS(i).Visible = True
        TabColumnDetailFPS(i).Champs = "DATE"

        ' One currency cell type with three decimals is shared by the Price and Total columns.
        Dim myCellPrix As New FarPoint.Win.Spread.CellType.CurrencyCellType
        myCellPrix.DecimalPlaces = 3
        myCellPrix.CurrencySymbol = "€"
        myCellPrix.ShowCurrencySymbol = True

        i = 7 + nb_colAdd
        TabColumnDetailFPS(i).HeaderText = ressource.GetString("Header_Price")
        TabColumnDetailFPS(i).Width = 75
        TabColumnDetailFPS(i).Visible = True
        TabColumnDetailFPS(i).CellType = myCellPrix
        TabColumnDetailFPS(i).Champs = "PRICE"

        i = 8 + nb_colAdd
        TabColumnDetailFPS(i).HeaderText = ressource.GetString("Header_TotalPrice")
        TabColumnDetailFPS(i).Width = 75
        TabColumnDetailFPS(i).Visible = True
        TabColumnDetailFPS(i).CellType = myCellPrix
        TabColumnDetailFPS(i).Champs = "TOTAL"

        If Not (TabColumnDetailFPS Is Nothing) Then
            InitSpread(FPS_RESULT, TabColumnDetailFPS, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 15, True)
        End If

    End Sub

    Private Sub BTN_EXECUTEREQUEST_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_EXECUTEREQUEST.Click

        ' The layout is rebuilt first, so the columns match the mode of the data about to be
        ' bound.
        MiseEnFormeSpread(RBT_OUTLET.Checked)

        Dim myds As DataSet
        If (RBT_OUTLET.Checked = True) Then
            Dim mySrCreateQuery As String

            ' No request is sent unless an outlet with a value above 0 is selected.
            If CBX_OUTLET.SelectedValue > 0 Then
                DebutAttente()
                If (DTP_Date.Checked = True) Then
                    Dim myDtp As Date = DTP_Date.Value
                    ' The time is set to 23:59:59, so the whole picked day falls inside the limit.
                    ' The invariant-culture format keeps the text the same whatever the user's
                    ' locale.
                    Dim myDate As Date = New Date(myDtp.Year, myDtp.Month, myDtp.Day, 23, 59, 59)
                    ' In VB, CInt(True) is -1 and CInt(False) is 0, so the second argument is -1
                    ' or 0.
                    mySrCreateQuery = "EXEC GETOUTLETINVENTORY " & CInt(CBX_OUTLET.SelectedValue).ToString & "," & CInt(CHB_ONLYCOMPTABLE.Checked).ToString & ", '" & myDate.ToString("yyyy-MM-ddTHH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'"
                Else
                    mySrCreateQuery = "EXEC GETOUTLETINVENTORY " & CInt(CBX_OUTLET.SelectedValue).ToString & "," & CInt(CHB_ONLYCOMPTABLE.Checked).ToString & ", null"
                End If
                myds = webFreeRequest.ExecuteRequest(mySrCreateQuery)
                FPS_RESULT_Sheet1.DataSource = myds
                ' The row count of the first returned table is shown as the number of lines.
                nbline.Text = myds.Tables(0).Rows.Count
                FinAttente(True)
            End If
        Else
            Dim query As String
            If (DTP_Date.Checked = True) Then
                Dim myDtp As Date = DTP_Date.Value
                Dim myDate As Date = New Date(myDtp.Year, myDtp.Month, myDtp.Day, 23, 59, 59)
                ' The store query is built whatever the selection, but it is only sent when a
                ' store with a value above 0 is chosen.
                query = "EXEC GETSTOREINVENTORY " & CInt(CBX_STORE.SelectedValue).ToString & ", '" & myDate.ToString("yyyy-MM-ddTHH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'"
            Else
                query = "EXEC GETSTOREINVENTORY " & CInt(CBX_STORE.SelectedValue).ToString & ", null"
            End If

            If CBX_STORE.SelectedValue > 0 Then
                DebutAttente()
                myds = webFreeRequest.ExecuteRequest(query)
                FPS_RESULT_Sheet1.DataSource = myds
                nbline.Text = myds.Tables(0).Rows.Count
                FinAttente(True)
            End If
        End If
    End Sub

    Private Sub BTN_EXPORTEXCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_EXPORTEXCEL.Click
        Dim SaveFileDialog1 As New SaveFileDialog
        SaveFileDialog1.Filter = "Excel files (*.xls)|*.xls"

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim newFile As String = SaveFileDialog1.FileName
            ' Headers are written together with the cells. The file dialog only offers .xls.
            FPS_RESULT.SaveExcel(newFile, FarPoint.Win.Spread.Model.IncludeHeaders.BothCustomOnly)
            MessageBox.Show(ressource.GetString("Various_ExportComplete"), ressource.GetString("Title_ExcelExport"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Any outlet change refilters the store list for the new outlet.
    ''' </summary>
    Private Sub CBX_OUTLET_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBX_OUTLET.SelectedIndexChanged
        RempliCBX_Store()
    End Sub

    Private Sub CBX_STORE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBX_STORE.SelectedIndexChanged
        ' Only a user's pick switches to store mode. During a refill by code the flag is True, so
        ' the current mode is kept.
        If m_flagUpdateEncours = False Then
            RBT_STORE.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' A switch of mode raises both radio handlers. Each one sets the controls for its own mode,
    ''' and only outlet mode uses the accounting checkbox.
    ''' </summary>
    Private Sub RBT_OUTLET_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBT_OUTLET.CheckedChanged
        CHB_ONLYCOMPTABLE.Enabled = True
        CBX_STORE.Enabled = False
    End Sub

    Private Sub RBT_STORE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBT_STORE.CheckedChanged
        CHB_ONLYCOMPTABLE.Enabled = False
        CBX_STORE.Enabled = True
    End Sub
End Class
