Imports WelreRex
Imports PeldeRex
Public Class usr_SIIN

    Private m_row As Integer
    Private m_col As Integer
    Private m_obj As CWiz_StockImportObject
    Private m_chargement As Boolean = False
    Private m_bind As New CBindingSourceNotSortable
    Private Sub usr_SIIN_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.grid.Visible = False
        Me.LBL.Enabled = False
        Me.LBL.Visible = False
        ' Checking this raises CheckedChanged, which hides the column picker.
        Me.RB_FamilyConstant.Checked = True

        ' Expects the file page to have loaded DtsRaw with at least one table.
        Me.m_obj = CType(Me.m_process.DataObject, CWiz_StockImportObject)

        Me.m_bind.DataSource = Me.m_obj.DtsRaw
        Me.m_bind.DataMember = Me.m_obj.DtsRaw.Tables(0).TableName

        Me.grid.DataSource = Me.m_bind

        Me.TBX_CondColonne.ReadOnly = True
    End Sub
    Public Overrides Sub EnterFromNext()
        'Si l'index de la colonne du numéro interne a déjà été trouvé, on le sélectionne automatiquement
        If Me.m_obj.INCol > 0 Then
            grid.ClearSelection()
            ' Needs the grid to have rows up to rowIndex and columns up to INCol.
            grid.Rows(Me.m_obj.rowIndex).Cells(Me.m_obj.INCol).Selected = True
        End If

    End Sub
    'Désactive le choix de la colonne du numéro interne
    Private Sub RB_FamilyConstant_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_FamilyConstant.CheckedChanged
        Me.grid.Visible = False
        Me.LBL.Enabled = False
        Me.LBL.Visible = False
        Me.TBX_CondColonne.Enabled = False
    End Sub
    'Active le choix de la colonne du numéro interne
    Private Sub RB_FamilyAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_FamilyAuto.CheckedChanged
        Me.grid.Visible = True
        Me.LBL.Enabled = True
        Me.LBL.Visible = True
        Me.TBX_CondColonne.Enabled = True
        Me.grid.Rows(Me.m_obj.rowIndex).DefaultCellStyle.BackColor = Color.LightSteelBlue

    End Sub

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Internal Number"
        End Get
    End Property
    Private Sub grid_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grid.CellMouseClick
        Dim colName As String

        ' Reads the column of the clicked cell or header.
        If e.ColumnIndex < 0 Then Exit Sub
        colName = grid.Columns(e.ColumnIndex).Name
        Me.TBX_CondColonne.Text = colName

    End Sub

    'Vérifie la colonne du numéro interne choisie
    Public Overloads Overrides Function AllowNext() As Boolean
        Dim pay As String
        Dim dts As DataSet
        Dim rowIndex As Integer
        Dim col As String
        Dim Out As Boolean = True
        Me.EP.Clear()

        If Me.RB_FamilyConstant.Checked = True Then
            Me.m_obj.INCol = 0
            dts = CType(Me.Process.DataObject, CWiz_StockImportObject).DtsRawFiltre
            For rowIndex = 0 To dts.Tables(0).Rows.Count - 1
                Me.m_obj.Result(rowIndex).IN = Nothing
            Next
        End If

        If Me.RB_FamilyAuto.Checked = True Then

            If grid.SelectedCells.Count = 0 Then
                EP.SetError(Me.TBX_CondColonne, "Please select the internal number column")
                Return False
            End If
            col = grid.Columns(grid.SelectedCells(0).ColumnIndex).Name

            ' The column index comes from the grid, which shows DtsRaw, but is applied to
            ' DtsRawFiltre, so both tables must keep the same column order.
            dts = CType(Me.Process.DataObject, CWiz_StockImportObject).DtsRawFiltre
            Me.m_obj.INCol = grid.SelectedCells(0).ColumnIndex      'met à jour dans le processObject l'index de la colonne du numéro interne

            For rowIndex = 0 To dts.Tables(0).Rows.Count - 1            'Pour chaque ligne du tableau
                pay = dts.Tables(0).Rows(rowIndex).Item(Me.m_obj.INCol).ToString    'donne le numéro interne à la ligne courante
                ' Result must hold at least one entry per filtered row.
                Me.m_obj.Result(rowIndex).IN = pay                             'met à jour dans le processObject le numéro interne
            Next

            If Not Out = True Then 'on vÃ©rifie si la famille a bien Ã©tÃ© trouvÃ© et sinon on affiche une erreur
                EP.SetError(Me.TBX_CondColonne, "This family column contains unknown family(ies)")
                Out = False
            End If
        End If
        Return Out
    End Function
    Public Overrides Sub EnterFromBack()
        If Me.m_obj.INCol > 0 Then
            Me.grid.ClearSelection()
            Me.grid.Rows(Me.m_obj.rowIndex).Cells(Me.m_obj.INCol).Selected = True

        End If
        ' The highlight is applied even when no internal number is chosen.
        grid.Rows(Me.m_obj.rowIndex).DefaultCellStyle.BackColor = Color.LightSteelBlue
    End Sub

    Public Overrides Sub onGoNext()

    End Sub
End Class
