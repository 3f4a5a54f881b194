Public Class usr_pn
    Inherits AMS_Wizard.USR_Wizard

    Private m_row As Integer
    Private m_col As Integer
    Private m_obj As CWiz_importObject
    Private m_chargement As Boolean = False

    Private Sub usr_pn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_obj = m_process.DataObject
    End Sub

    'change l'uc lorsque l'on revient ou on n'arrive pour la 1er fois sur l'étape 
    Public Overrides Sub EnterFromNext()
        'affichage RAW data

        m_chargement = False

        ' The stored cell is captured before binding, because binding raises SelectionChanged and
        ' overwrites the indices in m_obj.
        m_row = m_obj.rowIndex
        m_col = m_obj.ColIndex

        Dim ds As DataSet = m_obj.DtsRaw

        bind.DataSource = ds
        bind.DataMember = ds.Tables(0).TableName
        grid.DataSource = bind
        grid.ClearSelection()
        ' Reselects the stored cell after binding, which restores the indices that binding
        ' overwrote.
        grid.Rows(m_row).Cells(m_col).Selected = True

        ' numerotation des lignes
        For i As Integer = 0 To grid.RowCount - 1
            ' Row headers are 1-based, to match the row number shown in TextBox1.
            Dim val As String = i + 1
            grid.Rows(i).HeaderCell.Value = val
        Next

    End Sub
    'met à jour la condition d'activation du bouton Next 
    Public Overrides Function AllowNext() As Boolean
        Return Me.grid.SelectedCells.Count > 0
    End Function

    'mise à jour de M_obj (l'objet global)
    Private Sub grid_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grid.SelectionChanged
        If m_chargement = True Then Return
        ' With no selected cell, SelectedCells(0) throws. The error is swallowed and m_obj keeps
        ' its last indices.
        Try
            m_obj.rowIndex = Me.grid.SelectedCells(0).RowIndex
            m_obj.ColIndex = Me.grid.SelectedCells(0).ColumnIndex

            Dim st As String = Me.grid.Columns(grid.SelectedCells(0).ColumnIndex).Name
            ' For example, column "F2" at row index 4 gives "[F25]".
            TextBox1.Text = "[" & st & Me.grid.SelectedCells(0).RowIndex + 1 & "]"
        Catch ex As Exception
        End Try
    End Sub
    'nom de l'uc
    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Part Number"
        End Get
    End Property

    'enregistre les changements apportés dans cet UC
    Public Overrides Sub onGoNext()
        ' Stops selection events raised while leaving from overwriting the chosen cell. Entering
        ' resets it.
        m_chargement = True
        ' Import results are cleared only when the cell differs from the one recorded on the last
        ' Next.
        If m_row <> m_obj.rowIndex OrElse m_col <> m_obj.ColIndex Then
            m_obj.BreakManager.ClearFromImport()
            m_row = m_obj.rowIndex
            m_col = m_obj.ColIndex
        End If
    End Sub


    Public Overrides Sub EnterFromBack()
        m_chargement = False
    End Sub
End Class
