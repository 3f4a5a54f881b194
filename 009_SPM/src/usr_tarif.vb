Public Class usr_tarif
    Inherits AMS_Wizard.USR_Wizard
    Private m_man As CBreakManager
    Private m_obj As CWiz_importObject
    ''' <summary>
    ''' Stays True while Load binds the grid, so SelectionChanged events raised by the binding leave
    ''' tbx_column empty.
    ''' </summary>
    Private m_chargement As Boolean = True

    Private Sub usr_tarif_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' on fait le binding pour le grid et pour la liste des types de prix (à gauche)

        m_obj = CType(m_process.DataObject, CWiz_importObject)
        Bind.DataSource = m_obj.DtsRaw
        Bind.DataMember = m_obj.DtsRaw.Tables(0).TableName
        grid.DataSource = Bind

        m_man = m_obj.BreakManager
        Bind_breaks.DataSource = m_man.Breaks
        lb.DataSource = Bind_breaks

        m_chargement = False
    End Sub

    Public Overrides Sub EnterFromNext()
        grid.Rows(m_obj.rowIndex).DefaultCellStyle.BackColor = Color.LightSteelBlue
    End Sub
    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Price breaks"
        End Get
    End Property
    Private Sub grid_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grid.SelectionChanged
        'on fixe le nom de la colonne sélectionnée dans la zone de texte
        If m_chargement = True Then
            Exit Sub
        End If
        Try
            ' Throws when no cell is selected; the text box then keeps its previous column name.
            Dim name As String = grid.Columns(grid.SelectedCells(0).ColumnIndex).Name
            tbx_column.Text = name
        Catch ex As Exception
            ' on est pas dans une bonne colonne
        End Try
    End Sub

    Private Sub btn_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_add.Click
        Try
            'on vérifie que tout est ok
            If Me.validate = False Then
                Exit Sub
            End If

            'on ajoute le viceversa

            Dim name As String = grid.Columns(grid.SelectedCells(0).ColumnIndex).Name
            m_man.NewBreak(name, CInt(tbx_minqty.Text))
            ' Clearing forces a new quantity for the next break, since an empty value fails
            ' validation.
            tbx_minqty.Text = ""
        Catch ex As Exception
            'on signale l'erreur sur le bouton
            EP.SetError(btn_add, ex.Message)
        End Try
    End Sub
    Private Sub updateTarifs()
        ' on update tous les tarifs ( pr le break en cours en fait)
        For Each brk As CBreak In m_man.Breaks
            Dim tar As New ArrayList
            ' Only rows from the import object's rowIndex to the last grid row are read, so every
            ' break gets the same number of prices, in row order.
            Dim start As Integer = CType(m_process.DataObject, CWiz_importObject).rowIndex
            ' Direction le table !!
            For i As Integer = start To grid.RowCount - 1
                ' Cells are read by column name, so a break stays tied to its column even if the
                ' user reorders grid columns.
                tar.Add(grid.Rows(i).Cells(brk.ColumnName).Value)
            Next
            m_man.setPrices(tar, brk)
        Next
    End Sub


    Public Overrides Sub onGoNext()
        DebutAttente()
        updateTarifs()
        FinAttente(False)
    End Sub
    Private Function validate() As Boolean
        Dim valid As Boolean = True
        ' Errors from the previous attempt are cleared; all checks still run so both fields can be
        ' flagged at once.
        EP.Clear()

        ' on vérifie que la colonne n'est pas la colonne de PN
        If grid.SelectedCells(0).ColumnIndex = m_obj.ColIndex Then
            EP.SetError(Me.tbx_column, "Price columns cannot be the PN's column")
            valid = False
        Else
            ' on vérifie que la colonne n'a pas déjà été ajoutée 
            For Each brk As CBreak In m_man.Breaks
                If tbx_column.Text = brk.ColumnName Then
                    EP.SetError(Me.tbx_column, "This column is already in the list")
                    valid = False
                End If
            Next
        End If
        ' la minqty ne doit pas vide et doit être numérique

        If Not (tbx_minqty.Text <> "" AndAlso Integer.TryParse(tbx_minqty.Text, 0) = True AndAlso CInt(tbx_minqty.Text) > 0) Then
            EP.SetError(Me.tbx_minqty, "The minimum qty must be a numeric value greater than 0")
            valid = False
        Else
            For Each brk As CBreak In m_man.Breaks
                If CInt(tbx_minqty.Text) = brk.MinValue Then

                    EP.SetError(Me.tbx_minqty, "This minimum qty is already in the list")

                    valid = False
                End If
            Next
        End If
        Return valid
    End Function

    Private Sub btn_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_delete.Click
        Try
            ' With no break in the list Current is Nothing and the error is ignored.
            m_man.removeBreak(CType(Bind_breaks.Current, CBreak))
        Catch ex As Exception
            'on diffuse pas le message d'erreur
        End Try
    End Sub

    Public Overrides Function AllowNext() As Boolean
        If lb.Items.Count = 0 Then
            EP.SetError(btn_add, "The price list must have a price column added to it")
            Return False
        Else
            EP.SetError(btn_add, "")
            Return True
        End If
    End Function
End Class
