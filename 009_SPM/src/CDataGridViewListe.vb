''' <summary>
''' Shows a grid in which row 0 is an editable filter row and every other row is a read-only data
''' row. ProcessCmdKey handles keys typed in row 0. It copies the edited text into the cell, then
''' tells the listener whether the filter has gone stale or whether Enter should run it.
''' OnSelectionChanged switches between single-cell selection on row 0 and full-row selection on
''' data rows, and locks every row except row 0. Listener must be assigned before the user types in
''' row 0, because the key path calls it directly.
''' </summary>
Public Class CDataGridViewListe
    Inherits DataGridView

    ''' <summary>
    ''' Receives the filter-row notifications calcObsolete, isObsolete, EnterKeyPressed and
    ''' setObsolete.
    ''' </summary>
    Private m_listener As IDataGridViewFiltreListener
    ''' <summary>
    ''' Multi-select choice stored here, because OnSelectionChanged sets MultiSelect back to this
    ''' value on every move to a data row.
    ''' </summary>
    Private m_multiSelect As Boolean = False
    ''' <summary>
    ''' Stays True until the first Enter on row 0 whose filter is not obsolete. While it is True,
    ''' edits do not mark the filter obsolete. It is public, so callers can reset it before the next
    ''' load.
    ''' </summary>
    Public m_firstLoad As Boolean = True
    ''' <summary>
    ''' Reentrancy guard: changing SelectionMode and Selected inside OnSelectionChanged raises
    ''' SelectionChanged again, and this flag makes the nested call return at once.
    ''' </summary>
    Private flagRowChanged As Boolean = False

    Public Property MultiSelection() As Boolean
        Get
            Return m_multiSelect
        End Get
        Set(ByVal value As Boolean)
            m_multiSelect = value
        End Set
    End Property

    ''' <summary>
    ''' Keeps m_multiSelect in step with every MultiSelect change, including the one made in
    ''' OnSelectionChanged.
    ''' </summary>
    Protected Overrides Sub OnMultiSelectChanged(ByVal e As System.EventArgs)
        MultiSelection = MultiSelect
        MyBase.OnMultiSelectChanged(e)
    End Sub

    Public Shadows Property Listener() As IDataGridViewFiltreListener
        Get
            Return m_listener
        End Get
        Set(ByVal value As IDataGridViewFiltreListener)
            m_listener = value
        End Set
    End Property

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If Not Me.CurrentCell Is Nothing Then
            If Me.CurrentCell.RowIndex = 0 Then
                ' Enter on row 0: the text is committed and calcObsolete(False) is asked first. If
                ' the filter is obsolete, EnterKeyPressed runs. Otherwise the first Enter runs it
                ' and clears m_firstLoad, and later ones call calcObsolete(True). Both branches
                ' return True, so the base grid never moves to the next row.
                If keyData = Keys.Enter Then
                    setCurrentValue()
                    m_listener.calcObsolete(False)

                    If m_listener.isObsolete = True Then
                        setCurrentValue()
                        m_listener.EnterKeyPressed()
                        Return True
                    Else
                        setCurrentValue()
                        If m_firstLoad = True Then
                            m_firstLoad = False
                            m_listener.EnterKeyPressed()
                        Else
                            m_listener.calcObsolete(True)
                        End If
                        Return True
                    End If
                Else


                    Dim key As Boolean = Me.IsInputKey(keyData)


                    ' Other keys while a row-0 cell is being edited commit the current text, and
                    ' after the first load they mark the filter obsolete. The key then goes on to
                    ' the base handler.
                    If CurrentCell.IsInEditMode = True Then
                        setCurrentValue()
                        If m_firstLoad = False Then
                            m_listener.setObsolete()
                        End If
                    End If

                End If
            End If
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Protected Overrides Sub OnSelectionChanged(ByVal e As EventArgs)
        If flagRowChanged = True Then Return

        flagRowChanged = True
        ' Si une ligne de l'entête a le focus
        If Not CurrentRow Is Nothing Then
            ' On the filter row, cell selection lets a single cell be edited; the first selected
            ' cell is re-selected after the mode change.
            If CurrentRow.Index = 0 Then
                SelectionMode = DataGridViewSelectionMode.CellSelect
                If Not SelectedCells.Count = 0 Then SelectedCells(0).Selected = True
            Else
                SelectionMode = DataGridViewSelectionMode.FullRowSelect
                MultiSelect = m_multiSelect
                ' Setting Selected to False then True forces the current row to be highlighted in
                ' full-row mode.
                CurrentRow.Selected = False
                CurrentRow.Selected = True
            End If

            Dim sr As DataGridViewRow
            ' Every row is locked first and row 0 is reopened just after, so only the filter row
            ' stays editable.
            For Each sr In Rows
                sr.ReadOnly = True
            Next

            ' Pour ne pas avoir de message d'erreur XML 
            Rows(0).ReadOnly = False

        End If

        ' The base raises SelectionChanged while the guard is still set, so handlers that change
        ' the selection cannot recurse into this method.
        MyBase.OnSelectionChanged(e)

        flagRowChanged = False
    End Sub

    ''' <summary>
    ''' Needs a non-null CurrentCell. An image, an empty value or whitespace becomes DBNull; any
    ''' other value is stored trimmed, so "  AB " becomes "AB".
    ''' </summary>
    Private Function setCurrentValue()
        If TypeOf Me.CurrentCell.EditedFormattedValue Is Image Then
            Me.CurrentCell.Value = DBNull.Value
        ElseIf Trim(Me.CurrentCell.EditedFormattedValue) = "" Then
            Me.CurrentCell.Value = DBNull.Value
        Else

            Me.CurrentCell.Value = Trim(Me.CurrentCell.EditedFormattedValue)
        End If
    End Function
End Class
