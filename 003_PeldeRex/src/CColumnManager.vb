' Builds the grid's DataGridView columns from the descriptor's column rows and writes the user's
' layout back into the descriptor. addCols removes the columns added earlier and creates one
' column per descriptor row with default settings. It then overlays any stored preferences, hides
' private columns, sorts the columns with CSpreadColonneComparerByDefault and adds them to the
' grid. Finally it applies the grid style and hooks cell formatting for image columns. Later,
' updateDescriptor compares the grid layout with the descriptor and, if it has changed, sends each
' column's width, visibility, display index and back color to the descriptor through updatePref.
Imports System.Collections.Generic
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Linq

#If MYSPREAD <> 1 Then

Public Class CColumnManager

    Private m_cols As List(Of DataGridViewColumn)
    Private m_gb As CGridBinder2

    Public Sub New(gb As CGridBinder2)
        m_gb = gb
    End Sub

    'Génération de la liste des colonnes à partir du gridDescriptor
    'On renseigne un certain nombre de valeurs par défaut
    Private Sub createCols()
        ' The list is reused across calls and emptied first, so repeated addCols calls never
        ' accumulate columns.
        If m_cols Is Nothing Then m_cols = New List(Of DataGridViewColumn)
        m_cols.Clear()

        For Each r As DTS_SpreadColonnes.TBL_SpreadColonneRow In m_gb.GD.SpreadColonne.Rows
            Dim col As DataGridViewColumn = getDataGridViewColumnInstance(r)

            ' Order matters: preferences override the defaults, then private columns are hidden
            ' last, so a stored visible preference cannot reveal them.
            setDefaultValues(col, r)
            tryReplaceByPref(col, r)
            setPrivate(col, r)

            m_cols.Add(col)
        Next

        sortByDisplayIndex()
    End Sub

    Private Sub sortByDisplayIndex()
        Dim comparer As IComparer(Of DataGridViewColumn) = New CSpreadColonneComparerByDefault
        m_cols.Sort(comparer)
    End Sub

    Private Sub setPrivate(col As DataGridViewColumn, r As DTS_SpreadColonnes.TBL_SpreadColonneRow)
        If (r._PRIVATE) Then
            r.LOCK = 1
            col.Visible = False
        End If
    End Sub

    Private Sub setDefaultValues(col As DataGridViewColumn, l As DTS_SpreadColonnes.TBL_SpreadColonneRow)
        col.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        col.HeaderText = getHeader(l)
        col.Name = l.NOMCHAMPS
        col.ReadOnly = l._READONLY
        col.Width = l.WIDTHDEFAUT
        ' Any non-zero LOCK freezes the column, but addCols may unfreeze it again depending on the
        ' columns before it.
        col.Frozen = (l.LOCK <> 0)
        col.DisplayIndex = l.RANGDEFAUT
        col.Visible = l.VISIBLEDEFAUT
        col.DataPropertyName = l.NOMCHAMPS
        col.DefaultCellStyle.Alignment = getAlignement(l)
    End Sub

    Private Sub tryReplaceByPref(col As DataGridViewColumn, l As DTS_SpreadColonnes.TBL_SpreadColonneRow)
        If (isPrefAvailaible(l)) Then
            col.DisplayIndex = l.rang
            col.Visible = l.visible
            col.Width = l.width
        End If
    End Sub

    ''' <summary>
    ''' Preferences are used only when rang, visible and width are all non-null; a partial
    ''' preference falls back entirely to the defaults.
    ''' </summary>
    Private Function isPrefAvailaible(l As DTS_SpreadColonnes.TBL_SpreadColonneRow) As Boolean
        If (l Is Nothing) Then Return False
        If (l.IsrangNull()) Then Return False
        If (l.IsvisibleNull()) Then Return False
        If (l.IswidthNull()) Then Return False
        Return True
    End Function

    Private Function getAlignement(l As DTS_SpreadColonnes.TBL_SpreadColonneRow) As DataGridViewContentAlignment
        ' HALIGN is matched case-sensitively; any value other than L, R or C throws, and the
        ' exception leaves createCols, so that column build stops.
        Select Case l.HALIGN
            Case "L"
                Return DataGridViewContentAlignment.MiddleLeft
            Case "R"
                Return DataGridViewContentAlignment.MiddleRight
            Case "C"
                Return DataGridViewContentAlignment.MiddleCenter
            Case Else
                Throw New Exception("CColumnManager.getAlignement: type '" + l.HALIGN + "' non géré.")
        End Select
    End Function

    Private Function getDataGridViewColumnInstance(r As DTS_SpreadColonnes.TBL_SpreadColonneRow) As DataGridViewColumn
        Dim col As DataGridViewColumn
        If (r.IsCOLUMNTYPENull()) Then Throw New Exception("CColumnManager.createCols : ColumnType null")

        ' COLUMNTYPE is upper-cased first, so 't' and 'T' both give a text column; D is a text
        ' column that shows dates as day, abbreviated month and year.
        Select Case r.COLUMNTYPE.ToUpper()
            Case "T"
                col = New DataGridViewTextBoxColumn
            Case "K"
                col = New DataGridViewCheckBoxColumn
            Case "D"
                col = New DataGridViewTextBoxColumn
                col.DefaultCellStyle.Format = "dd MMM yyyy"
            Case "I"
                col = New DataGridViewImageColumn
            Case Else
                Throw New Exception("CColumnManager.createCols : type '" + r.COLUMNTYPE.ToUpper() + "' non géré.")
        End Select

        Return col
    End Function

    Private Function getHeader(l As DTS_SpreadColonnes.TBL_SpreadColonneRow) As String
        Dim Header As String = ""
        ' If translation throws, the raw HEADER is used, or an empty header when HEADER is null.
        Try
            Header = m_gb.TextTranslator.getLocalStr(l.HEADER)
        Catch e As Exception
            If Not l.IsHEADERNull() Then Header = l.HEADER
        End Try
        Return Header
    End Function


    'supprime les colonnes qui ont été ajoutées dynamiquement au grid
    Public Sub delCols()
        m_gb.Bind.Sort = ""

        'suppression des colonnes
        If (m_gb.Grid.Columns.Count <> 0) Then
            ' Only columns named in the descriptor are removed, by name; Remove throws for a name
            ' that is not in the grid, and that exception is swallowed, so missing columns are
            ' skipped.
            For Each r As DTS_SpreadColonnes.TBL_SpreadColonneRow In m_gb.GD.SpreadColonne.Rows
                Try
                    m_gb.Grid.Columns.Remove(r.NOMCHAMPS)
                Catch e As Exception

                End Try
            Next
        End If

    End Sub

    'Ajoute les colonnes du gridLoader au grid
    Public Sub addCols()
        delCols()
        createCols()
        Dim isVisible As Boolean = True
        ' Once a hidden column is met in sorted order, it and every later column lose Frozen. For
        ' example, A visible and frozen, B hidden and frozen, then C frozen leaves only A frozen.
        For i As Integer = 0 To m_cols.Count - 1
            If (Not m_cols(i).Visible) Then isVisible = False
            If (Not isVisible And m_cols(i).Frozen) Then m_cols(i).Frozen = False
            m_gb.Grid.Columns.Add(m_cols(i))
        Next
        ' A fixed layout makes the last column fill the remaining width and stops the user from
        ' reordering or resizing columns.
        If m_gb.GD.Fixe Then
            m_gb.Grid.Columns(m_gb.Grid.ColumnCount - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            m_gb.Grid.AllowUserToOrderColumns = False
            m_gb.Grid.AllowUserToResizeColumns = False
        End If
        If m_gb.GD.ReadOnly Then m_gb.Grid.ReadOnly = True
        m_gb.Style.apply()
        ' addCols runs more than once per binding, so the handler is removed before it is added to
        ' keep a single subscription.
        RemoveHandler m_gb.Grid.CellFormatting, AddressOf Me.onGridCellFormatting
        AddHandler m_gb.Grid.CellFormatting, AddressOf Me.onGridCellFormatting
    End Sub

    'si la cellule est de type image , on passe par imageTranslator pour récupérer l'image
    Private Sub onGridCellFormatting(ByVal sender As Object, _
                                     ByVal e As DataGridViewCellFormattingEventArgs)

        'les images sont chargées par l'imageTranslator
        Dim ColumnName As String = m_gb.Grid.Columns(e.ColumnIndex).Name
        ' Only columns whose descriptor row has COLUMNTYPE "I" are handled; grid columns without a
        ' descriptor row keep their value unchanged.
        If Not m_gb.GD.getRow(ColumnName) Is Nothing AndAlso m_gb.GD.getRow(ColumnName).COLUMNTYPE = "I" Then
            Dim img As Image = m_gb.ImageTranslator.getImage(m_gb.GD.idSpread, ColumnName, e.Value, m_gb.Grid.Rows(e.RowIndex).Cells(e.ColumnIndex))
            If Not img Is Nothing Then
                e.Value = img
            Else
                ' When the translator returns no image, a blank 1x1 bitmap is used so the image
                ' cell still gets an Image value.
                e.Value = New System.Drawing.Bitmap(1, 1)
            End If
        End If
    End Sub

    'colle le layout actuel des colonnes du grid
    Public Sub updateDescriptor()
        ' Nothing is written unless isChangementPreferences reports a difference.
        If (Not isChangementPreferences()) Then Exit Sub
        updateColDescriptor()
    End Sub

    'met à jour les préférences du descripteur avec les colonnes du grid
    Private Sub updateColDescriptor()
        For Each col As DataGridViewColumn In m_gb.Grid.Columns
            ' The back color is passed as an ARGB integer.
            m_gb.GD.updatePref(col.Name, col.Width, col.Visible, col.DisplayIndex, col.DefaultCellStyle.BackColor.ToArgb())
        Next
    End Sub

    'sert à savoir si l'utilisateur a changé le layout des colonnes
    Private Function isChangementPreferences() As Boolean
        For Each col As DataGridViewColumn In m_gb.Grid.Columns
            Dim r As DTS_SpreadColonnes.TBL_SpreadColonneRow = m_gb.GD.getRow(col.Name)
            ' Grid columns with no descriptor row are ignored.
            If (r Is Nothing) Then
            Else
                ' A column that already has a stored preference counts as a change, so once
                ' preferences exist every call rewrites them; otherwise a change means visibility,
                ' width or display index differs from the defaults.
                If (isPrefAvailaible(r)) Then Return True
                If (r.VISIBLEDEFAUT <> col.Visible) OrElse (r.WIDTHDEFAUT <> col.Width) OrElse (r.RANGDEFAUT <> col.DisplayIndex) Then Return True
            End If
        Next
        Return False
    End Function
End Class
#End If
