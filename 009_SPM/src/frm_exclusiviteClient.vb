' Lets the user mark which customers are exclusive to which outlets, in a grid with one row per
' customer and one checkbox column per outlet. On load, init builds the fixed columns and loadData
' binds the customers, reads the existing customer/outlet pairs into m_dtsExclu and adds one
' column per outlet through initOutlet. UpdateView then ticks the boxes from those pairs. On OK,
' getDataFromView rebuilds the pairs from the ticked boxes and passes them to
' rs_Site.saveCustomerExclusivite. The m_cols list, which ties each checkbox column to its outlet
' id, is shared by all these steps.
Imports SPM_Core

Public Class frm_exclusiviteClient
    ''' <summary>
    ''' Links one outlet id to the checkbox column that shows it, so a column can be found from an
    ''' outlet id and the id recovered from a column.
    ''' </summary>
    Private Class Map_ColID
        Private m_idOutlet As Integer
        Private m_col As System.Windows.Forms.DataGridViewCheckBoxColumn

        Public Sub New(ByVal idOutlet As Integer, ByVal col As System.Windows.Forms.DataGridViewCheckBoxColumn)
            Me.m_idOutlet = idOutlet
            Me.m_col = col
        End Sub

        Public Property IdOutlet() As Integer
            Get
                IdOutlet = m_idOutlet
            End Get
            Set(ByVal Value As Integer)
                m_idOutlet = Value
            End Set
        End Property

        Public Property Col() As System.Windows.Forms.DataGridViewCheckBoxColumn
            Get
                Col = m_col
            End Get
            Set(ByVal Value As System.Windows.Forms.DataGridViewCheckBoxColumn)
                m_col = Value
            End Set
        End Property
    End Class

    Private m_dtsExclu As DataSet
    ''' <summary>
    ''' Holds one entry per outlet column, in the order the columns were added. initOutlet fills it,
    ''' and UpdateView and getDataFromView read it.
    ''' </summary>
    Private m_cols As List(Of Map_ColID) = New List(Of Map_ColID)

    Private Sub frm_exclusiviteClient_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The order matters because UpdateView needs the customer rows bound, m_dtsExclu loaded
        ' and the outlet columns already present.
        init()
        loadData()
        UpdateView()
        btn_ok.Enabled = GetUserRights(eRights.Right_CustomerExclusivityManager).R_Modify
    End Sub


    Private Sub init()
        ' With this off, only the columns added here and in initOutlet appear. The hidden IDTIERS
        ' column keeps each row's customer id, which later steps read by name.
        grid.AutoGenerateColumns = False

        ' Configuration des colonnes
        Dim colIdTiers As New DataGridViewTextBoxColumn
        colIdTiers.Name = "IDTIERS"
        colIdTiers.DataPropertyName = "IDTIERS"
        colIdTiers.Visible = False
        Dim colCode As New DataGridViewTextBoxColumn
        colCode.HeaderText = GetLocalStr("Header_Code")
        colCode.Width = 80
        colCode.DataPropertyName = "CODE"
        colCode.SortMode = DataGridViewColumnSortMode.NotSortable
        Dim colName As New DataGridViewTextBoxColumn
        colName.HeaderText = GetLocalStr("Header_Name")
        colName.MinimumWidth = 120
        colName.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        colName.DataPropertyName = "NOM"
        colName.SortMode = DataGridViewColumnSortMode.NotSortable

        grid.Columns.Add(colIdTiers)
        grid.Columns.Add(colCode)
        grid.Columns.Add(colName)

        colCode.ReadOnly = True
        colName.ReadOnly = True
    End Sub

    Private Sub loadData()
        DebutAttente()

        Dim dtsClients As DataSet = rs_Customer.getListe("LIST_CUSTOMER", Nothing, User.IDUser, True)
        grid.DataSource = dtsClients.Tables(0)

        m_dtsExclu = rs_Site.getExclusiviteClientList()
        Dim dtsOutlet As DataSet = rs_Site.getListe(Nothing, Nothing, User.IDUser, True)
        initOutlet(dtsOutlet)

        FinAttente(False)
    End Sub

    Private Sub initOutlet(ByVal dtsOutlet As DataSet)
        For Each r As DataRow In dtsOutlet.Tables(0).Rows
            Dim col As New DataGridViewCheckBoxColumn
            col.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            col.HeaderText = r("CODE").ToString
            ' Cells are later found by this name, so the outlet code acts as the column key.
            col.Name = col.HeaderText
            col.Width = 60
            m_cols.Add(New Map_ColID(CInt(r("IDTIERS")), col))

            grid.Columns.Add(col)
        Next
    End Sub

    Private Sub UpdateView()

        ' Parcourrir toutes les lignes client
        For Each row As DataGridViewRow In Me.grid.Rows
            ' For example, customer 42 gives the filter "IDTIERS_CUSTOMER = 42". Each matching
            ' pair then ticks the box in its outlet's column.
            Dim drExclu() As DataRow = m_dtsExclu.Tables(0).Select("IDTIERS_CUSTOMER = " & row.Cells("IDTIERS").Value)
            For Each rExclu As DataRow In drExclu
                Dim m_c As Map_ColID = getCol(CInt(rExclu("IDTIERS_OUTLET")))
                ' Pairs whose outlet has no column are skipped here. getDataFromView carries them
                ' over unchanged.
                If m_c IsNot Nothing Then row.Cells(m_c.Col.Name).Value = True
            Next
        Next

    End Sub

    ''' <summary>
    ''' Does a linear search of m_cols and returns the first match, or Nothing when no column shows
    ''' that outlet.
    ''' </summary>
    Private Function getCol(ByVal idOutlet As Integer) As Map_ColID

        For Each m_c As Map_ColID In m_cols
            If m_c.IdOutlet = idOutlet Then
                Return m_c
            End If
        Next

        Return Nothing

    End Function

    Private Function getDataFromView() As DataSet

        Dim dts As New DataSet
        Dim dtb As New DataTable("exclu")
        Dim colCustomer As New DataColumn("IDTIERS_CUSTOMER", GetType(System.Int32))
        Dim colOutlet As New DataColumn("IDTIERS_OUTLET", GetType(System.Int32))
        dtb.Columns.Add(colCustomer)
        dtb.Columns.Add(colOutlet)

        For Each row As DataGridViewRow In Me.grid.Rows
            For Each m_c As Map_ColID In m_cols
                Dim col As DataGridViewCheckBoxColumn = m_c.Col

                ' Unticked cells, including ones never set, do not compare equal to True, so they
                ' add no row.
                If row.Cells(col.Name).Value = True Then
                    Dim dr As DataRow = dtb.NewRow
                    dr("IDTIERS_CUSTOMER") = row.Cells("IDTIERS").Value
                    dr("IDTIERS_OUTLET") = m_c.IdOutlet
                    dtb.Rows.Add(dr)
                End If
            Next

        Next row
        ' Pairs of outlets without a column are not shown, and are kept as they are.
        For Each rExclu As DataRow In m_dtsExclu.Tables(0).Rows
            ' The new row takes its values in column order, customer first and then outlet.
            If getCol(CInt(rExclu("IDTIERS_OUTLET"))) Is Nothing Then dtb.Rows.Add(rExclu("IDTIERS_CUSTOMER"), rExclu("IDTIERS_OUTLET"))
        Next

        dts.Tables.Add(dtb)

        Return dts

    End Function

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        DebutAttente()
        ' The saved set is built from the grid as it stands, plus the pairs that have no column,
        ' before the dialog closes with OK.
        rs_Site.saveCustomerExclusivite(getDataFromView())
        FinAttente(False)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
