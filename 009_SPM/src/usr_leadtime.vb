Public Class usr_leadtime

    Private m_row, m_col As Integer

    Private m_obj As CWiz_importObject

    Private m_chargement As Boolean = False
    Private m_bind As New CBindingSourceNotSortable

    ''' <summary>
    ''' Constant mode is the default, so the grid stays hidden until the column option is chosen; it
    ''' shows the first table of the raw import data.
    ''' </summary>
    Private Sub usr_leadtime_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        grid.Visible = False
        LBL.Enabled = False
        RB_LeadtimeConstant.Checked = True

        m_obj = m_process.DataObject

        m_bind.DataSource = m_obj.DtsRaw
        m_bind.DataMember = m_obj.DtsRaw.Tables(0).TableName

        grid.DataSource = m_bind
    End Sub

    Private Sub RB_LeadtimeConstant_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_LeadtimeConstant.CheckedChanged
        grid.Visible = False
        LBL.Enabled = False
        TBX_LeadtimeConstant.Enabled = True
        TBX_NumeroColonne.Enabled = False
    End Sub

    Private Sub RB_LeadtimeAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_LeadtimeAuto.CheckedChanged
        grid.Visible = True
        LBL.Enabled = True
        TBX_LeadtimeConstant.Enabled = False
        TBX_NumeroColonne.Enabled = True
    End Sub

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Lead time"
        End Get
    End Property

    Private Sub grid_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grid.CellMouseClick
        ' Only the column name is kept; AllowNext and onGoNext read the column from this name.
        Dim str_colname As String = grid.Columns(grid.SelectedCells(0).ColumnIndex).Name
        TBX_NumeroColonne.Text = str_colname
    End Sub

    Public Overrides Function AllowNext() As Boolean
        Dim bool_ok As Boolean = True
        EP.Clear()

        'Si une valeur fixe de leadtime a été entrée, elle doit être numérique :
        If (RB_LeadtimeConstant.Checked) Then
            ' Empty text is rejected before TryParse, and TryParse keeps CInt from throwing;
            ' "3.5", "-1" and "abc" all fail, "0" passes.
            If Not (TBX_LeadtimeConstant.Text <> "" AndAlso Integer.TryParse(TBX_LeadtimeConstant.Text, Nothing) AndAlso _
                CInt(TBX_LeadtimeConstant.Text) >= 0) Then

                EP.SetError(TBX_LeadtimeConstant, "The field must be numeric, value '0' or greater")
                bool_ok = False
            End If
        End If

        'Vérification des contenus de la colonne sélectionnée par l'utilisateur
        If (RB_LeadtimeAuto.Checked) Then
            Dim str_colname As String = If(TBX_NumeroColonne.Text = "", grid.Columns(grid.SelectedCells(0).ColumnIndex).Name, TBX_NumeroColonne.Text)
            For Each brk As CBreak In m_obj.BreakManager.Breaks


                Dim arr As New ArrayList()
                ' Reading starts at the data object's rowIndex, the same for every break, and runs
                ' to the last grid row.
                Dim int_start = CType(m_process.DataObject, CWiz_importObject).rowIndex
                'Pour chaque ligne du grid, à commencer par la ligne de début du break, conserver le contenu 
                'de la cellule dans la colonne choisie par l'utilisateur 
                For i As Integer = int_start To grid.RowCount - 1
                    arr.Add(grid.Rows(i).Cells(str_colname).Value)
                Next

                'Vérifier chacune des cellules pour vérifier qu'elles contiennent bien des valeurs numériques
                Dim int_a_verifier As Integer
                For i As Integer = 0 To arr.Count - 1
                    If Not Integer.TryParse(arr.Item(i).ToString, int_a_verifier) Then
                        ' Column 0 of the grid holds the PN; apostrophes are doubled so a PN like
                        ' O'B becomes 'O''B' in the filter.
                        Dim inP() = CType(m_obj.BreakManager.DtsPreview.TBL_Price.Select("PN = '" & Convert.ToString(grid.Rows(int_start + i).Cells(0).Value).Replace("'", "''") & "'"), TalvoVia.dts_priceList.TBL_PriceRow())
                        ' A non-numeric cell is tolerated only when a preview price row exists for
                        ' that PN and its ISFOUND is false.
                        If inP.Length > 0 Then
                            If inP(0).ISFOUND Then
                                bool_ok = False
                            End If
                        Else
                            bool_ok = False
                        End If
                    End If
                Next
                If (Not bool_ok) Then
                    EP.SetError(TBX_NumeroColonne, "Cells must have a numeric value")
                End If
            Next

            ' Checked last, so for an empty selection this message replaces the numeric-cell error
            ' on the same control.
            If TBX_NumeroColonne.Text = "" Then
                EP.SetError(TBX_NumeroColonne, "Please select the lead time first cell")
                bool_ok = False
            End If
        End If
        Return bool_ok
    End Function

    Public Overrides Sub onGoNext()
        'Stockage de la valeur de leadtime saisie par l'utilisateur
        If (RB_LeadtimeConstant.Checked) Then
            ' Relies on AllowNext having accepted the text as a non-negative integer.
            Dim int_delais As Integer = CType(TBX_LeadtimeConstant.Text, Integer)
            m_obj.BreakManager.setDelais(int_delais)
        End If

        'Quand le leadtime vaut l'ensemble des cellules contenant la date de début du break, 
        ' identifiées dans la colonne choisie par l'utilisateur

        If (RB_LeadtimeAuto.Checked) Then
            Dim str_colname As String = TBX_NumeroColonne.Text
            For Each brk As CBreak In m_obj.BreakManager.Breaks

                Dim arr As New ArrayList()
                Dim int_start = CType(m_process.DataObject, CWiz_importObject).rowIndex
                'Pour chaque ligne du grid, à commencer par la ligne de début du break, conserver le contenu 
                'de la cellule dans la colonne choisie par l'utilisateur 
                For i As Integer = int_start To grid.RowCount - 1
                    arr.Add(grid.Rows(i).Cells(str_colname).Value)
                Next

                'Mise à jour de la collection de leadtimes du break
                m_obj.BreakManager.setLeadtime(arr)
            Next
        End If
    End Sub
End Class
