' Describes spreadsheet columns by rank and applies them to a FarPoint SheetView, with optional
' groups whose first column's header button collapses or expands the rest. The caller adds
' CSpreadColumn objects to a CSpreadColumnsDescriptor, optionally calls CreateGroup and then
' addToCurrentGroup for ranks already added, and calls Apply with a CSpreadStyle. Apply sizes the
' sheet, applies the style, configures each column, hides unused ranks and then applies the
' groups, which rely on the header button cells set just before. Header clicks are passed to
' ColumnHeaderClicked, which lets the first group containing the rank toggle itself.
Imports DRADEREX.GridTools
Imports System.Collections.Generic
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Namespace SpreadTools.Internal
Public Class CSpreadColumnGroup
    ''' <summary>
    ''' Sorted by rank, so the first enumerated entry is always the group's lowest rank, which acts
    ''' as the leader column carrying the toggle button.
    ''' </summary>
    Private m_columnList As New SortedDictionary(Of Integer, CSpreadColumn)

    Public Sub AddColumn(ByVal rang As Integer, ByRef column As CSpreadColumn)
        If m_columnList.ContainsKey(rang) Then
            Throw New Exception("CSpreadColumnGroup.AddColumn : rang '" & rang & "' déjà présent")
        End If

        m_columnList.Add(rang, column)
    End Sub

    Public Sub ApplyGroup(ByRef s As SheetView)
        ' A group of fewer than two columns has nothing to collapse and is rejected when the sheet
        ' is built, not when the group is filled.
        If m_columnList.Count <= 1 Then
            Throw New Exception("CSpreadColumnGroup.ApplyGroup : il y a moins de 2 colonnes dans ce groupe")
        End If

        ' On prend le premier élement de la liste
        Dim e As SortedDictionary(Of Integer, CSpreadColumn).Enumerator = m_columnList.GetEnumerator
        e.MoveNext()

        Dim rang As Integer = e.Current.Key

        ' On ajoute le bouton permettant de dérouler/cacher les colonnes
        ' qui composent le groupe
        ' Par defaut on affiche la premier colonne

        s.ColumnHeader.Cells(0, rang).Tag = EtatColonne.Ferme ' IMPORTANT, ne pas changer cette ligne
        ' The cast requires the header cell to already be a ButtonCellType, which Apply sets for
        ' every described column before calling GroupColumns.
        CType(s.ColumnHeader.Cells(0, rang).CellType, ButtonCellType).Picture = images.GetObject("Collapse")

        ' The first MoveNext already consumed the leader, so this loop visits only the other
        ' members.
        While e.MoveNext = True
            If e.Current.Key <> rang Then ' on cache toutes les colonnes qui ne sont pas la première
                s.Columns(e.Current.Key).Visible = False
            End If
        End While

        ' On étend la première ColumnHeader
        s.ColumnHeader.Cells(0, rang).ColumnSpan = m_columnList.Count

        ' On enleve le visible a FALSE or c'est le ColumnHeader estensible qui
        ' déguise les colonnes
        s.Columns(rang).Visible = m_columnList(rang).Visible
    End Sub

    Public Function ColumnHeaderClicked(ByVal rang As Integer, ByRef s As SheetView) As Boolean
        ' On teste si ce rang font partie du groupe et si la colonne un colonne
        ' expansible
        If m_columnList.ContainsKey(rang) = False Then Return False

        If s.ColumnHeader.Cells(0, rang).Tag = EtatColonne.Ouvert Then
            ' On referme toutes les colonnes, SAUF la première, qui servira 
            ' de bouton pour ré afficher les colonnes cachés

            ' On prend le premier élement de la liste
            Dim e As SortedDictionary(Of Integer, CSpreadColumn).Enumerator = m_columnList.GetEnumerator
            e.MoveNext()

            ' After skipping the leader, every other member is hidden, whatever its descriptor
            ' visibility.
            While e.MoveNext = True
                s.Columns(e.Current.Key).Visible = False
            End While
            s.ColumnHeader.Cells(0, rang).Tag = EtatColonne.Ferme
            CType(s.ColumnHeader.Cells(0, rang).CellType, ButtonCellType).Picture = images.GetObject("Collapse")
            s.ColumnHeader.Cells(0, rang).Invalidate()
        Else
            ' On etalle toutes les colonnes
            ' On prend le premier élement de la liste
            Dim e As SortedDictionary(Of Integer, CSpreadColumn).Enumerator = m_columnList.GetEnumerator
            e.MoveNext()

            While e.MoveNext = True
                ' Expanding restores each member's descriptor visibility, so a member described as
                ' hidden stays hidden.
                s.Columns(e.Current.Key).Visible = e.Current.Value.Visible
            End While
            s.ColumnHeader.Cells(0, rang).Tag = EtatColonne.Ouvert
            CType(s.ColumnHeader.Cells(0, rang).CellType, ButtonCellType).Picture = images.GetObject("Expand")
        End If
        s.ColumnHeader.Cells(0, rang).Invalidate()

        ' True tells the descriptor the click was handled, so no further group is consulted.
        Return True
    End Function
End Class
End Namespace

Namespace SpreadTools
Public Class CSpreadColumnsDescriptor
    Private m_columnList As New SortedDictionary(Of Integer, CSpreadColumn)
    ''' <summary>
    ''' The last entry is the current group that addToCurrentGroup fills.
    ''' </summary>
    Private m_columnGroup As New List(Of Internal.CSpreadColumnGroup)

    Public Function getLastRang() As Integer
        ' Returns the highest rank, or 0 when no column is described.
        Dim MaxRang As Integer = 0
        Dim e As SortedDictionary(Of Integer, CSpreadColumn).Enumerator = m_columnList.GetEnumerator
        While e.MoveNext = True
            If e.Current.Key > MaxRang Then MaxRang = e.Current.Key
        End While

        Return MaxRang
    End Function

    Public Sub AddColumn(ByVal rang As Integer, ByRef column As CSpreadColumn)
        If m_columnList.ContainsKey(rang) Then
            Throw New Exception("CSpreadColumnsDescriptor.AddColumn : impossible d'ajouter la colonne de rang '" & rang & "' (" & GetLocalStr(column.Header) & ") : ce rang est déjà présent (" & GetLocalStr(m_columnList(rang).Header) & ")")
        End If

        m_columnList.Add(rang, column)
    End Sub

    Public Sub Apply(ByRef s As SheetView, ByVal style As CSpreadStyle)
        ' Existing rows are cleared before the column layout is rebuilt.
        s.RowCount = 0
        ' Ranks are used directly as column indices, so ranks 0, 2 and 5 give 6 columns.
        s.ColumnCount = getLastRang() + 1

        ' The style runs first so header row and column counts exist before header cells are
        ' addressed below.
        style.ApplyStyle(s)

        Dim e As SortedDictionary(Of Integer, CSpreadColumn).Enumerator = m_columnList.GetEnumerator
        While e.MoveNext = True
            With s.Columns(e.Current.Key)
                .AllowAutoSort = True

                ' column header button
                Dim cell As New FarPoint.Win.Spread.CellType.ButtonCellType
                cell.ButtonColor = K_COLOR_SPREAD_HEADERBACKCOLOR
                cell.TextColor = K_COLOR_SPREAD_HEADERFORECOLOR
                ' Every described column gets a button in header row 0. This is what lets group
                ' leaders later have their Picture set.
                s.ColumnHeader.Cells(0, e.Current.Key).CellType = cell

                ' An empty header or empty data field leaves the sheet's existing label or binding
                ' untouched.
                If e.Current.Value.Header <> "" Then .Label = GetLocalStr(e.Current.Value.Header)
                .Width = e.Current.Value.Width
                .Visible = e.Current.Value.Visible
                If e.Current.Value.Champs <> "" Then .DataField = e.Current.Value.Champs

                .HorizontalAlignment = e.Current.Value.AlignH
                ' A column already holding a CSpreadCombo keeps it. Any other cell type is
                ' replaced from the descriptor.
                If TypeOf (.CellType) Is CSpreadCombo = False Then .CellType = CSpreadColumn.getCellType(e.Current.Value.CellType)
                .Locked = e.Current.Value.Locked
            End With
        End While

        ' Gap hiding and grouping come after the per-column loop, so group collapsing overrides
        ' each member's own Visible setting.
        setUnknownColumnToNotVisible(s)
        GroupColumns(s)
    End Sub

    Private Sub setUnknownColumnToNotVisible(ByRef s As SheetView)
        ' Runs to last rank minus one because the last rank always exists. With ranks 0, 2 and 5,
        ' columns 1, 3 and 4 are hidden.
        For i As Integer = 0 To getLastRang() - 1
            If m_columnList.ContainsKey(i) = False Then s.Columns(i).Visible = False
        Next
    End Sub

    Public Sub CreateGroup()
        ' Must be called before addToCurrentGroup. With no group, the index Count - 1 is -1 and
        ' the list access throws.
        m_columnGroup.Add(New Internal.CSpreadColumnGroup)
    End Sub

    Public Sub addToCurrentGroup(ByVal rang As Integer)
        If m_columnList.ContainsKey(rang) = False Then
            Throw New System.Exception("CSpreadColumnsDescriptor.addToCurrentGroup : rang non présent dans la liste de colonne")
        End If
        ' The group stores the same CSpreadColumn object as the descriptor, so later Visible
        ' changes on it affect expansion.
        m_columnGroup(m_columnGroup.Count - 1).AddColumn(rang, m_columnList(rang))
    End Sub

    Private Sub GroupColumns(ByRef s As SheetView)
        For Each group As Internal.CSpreadColumnGroup In m_columnGroup
            group.ApplyGroup(s)
        Next
    End Sub

    Public Sub ColumnHeaderClicked(ByVal rang As Integer, ByVal s As SheetView)
        For Each group As Internal.CSpreadColumnGroup In m_columnGroup
            ' Only the first group containing the rank reacts. A rank in no group does nothing.
            If group.ColumnHeaderClicked(rang, s) = True Then
                Exit For
            End If
        Next
    End Sub
End Class

Public Class CSpreadColumn
    Public Enum SpreadCellType
        TextCellType
        IntCellType
        NumberCellType
        ButtonCellType
        CheckBoxCellType
        DateTimeCellType
        PriceCellType
    End Enum

    ''' <summary>
    ''' Builds a new FarPoint cell type for each call, except PriceCellType, which returns PriceCell
    ''' as is. An unlisted enum value throws.
    ''' </summary>
    Public Shared Function getCellType(ByVal celltype As SpreadCellType) As ICellType
        Select Case celltype
            Case SpreadCellType.ButtonCellType
                Dim cell As New ButtonCellType
                cell.Text = "..."
                Return cell
            Case SpreadCellType.CheckBoxCellType
                Return New CheckBoxCellType
            Case SpreadCellType.DateTimeCellType
                Dim cell As New DateTimeCellType
                cell.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
                ' Dates use a user-defined pattern taken from DateCell rather than a built-in
                ' format.
                cell.UserDefinedFormat = DateCell.UserDefinedFormat
                Return cell
            Case SpreadCellType.NumberCellType
                Return New NumberCellType
            Case SpreadCellType.IntCellType
                ' Integers are number cells with zero decimal places.
                Dim cell As New NumberCellType
                cell.DecimalPlaces = 0
                Return cell
            Case SpreadCellType.TextCellType
                Return New TextCellType
            Case SpreadCellType.PriceCellType
                Return PriceCell
            Case Else
                Throw New Exception("CSpreadColumn.getCellType : type '" & celltype & "' non géré.")
        End Select
    End Function

    Private m_header As String
    Private m_width As Integer
    Private m_visible As Boolean
    Private m_cellType As SpreadCellType
    Private m_alignH As CellHorizontalAlignment
    Private m_champs As String
    Private m_locked As Boolean

    ''' <summary>
    ''' The constructor stores the width unchecked, unlike the Width setter, which rejects values of
    ''' zero or less.
    ''' </summary>
    Public Sub New(ByVal header As String, ByVal width As Integer, ByVal visible As Boolean, ByVal cellType As SpreadCellType, ByVal alignH As CellHorizontalAlignment, Optional ByVal champs As String = "", Optional ByVal locked As Boolean = False)
        m_header = header
        m_width = width
        m_visible = visible
        m_cellType = cellType
        m_alignH = alignH
        m_champs = champs
        m_locked = locked
    End Sub

    Public Property Header() As String
        Get
            Return m_header
        End Get
        Set(ByVal value As String)
            m_header = value
        End Set
    End Property

    Public Property Width() As Integer
        Get
            Return m_width
        End Get
        Set(ByVal value As Integer)
            If value <= 0 Then
                Throw New Exception("CSpreadColonne.Width : la taille doit être > 0")
            End If
            m_width = value
        End Set
    End Property

    Public Property Visible() As Boolean
        Get
            Return m_visible
        End Get
        Set(ByVal value As Boolean)
            m_visible = value
        End Set
    End Property

    ''' <summary>
    ''' The cell type and data field are read-only, fixed by the constructor.
    ''' </summary>
    Public ReadOnly Property CellType() As SpreadCellType
        Get
            Return m_cellType
        End Get
    End Property

    Public Property AlignH() As CellHorizontalAlignment
        Get
            Return m_alignH
        End Get
        Set(ByVal value As CellHorizontalAlignment)
            m_alignH = value
        End Set
    End Property

    Public ReadOnly Property Champs() As String
        Get
            Return m_champs
        End Get
    End Property

    Public Property Locked() As Boolean
        Get
            Return m_locked
        End Get
        Set(ByVal value As Boolean)
            m_locked = value
        End Set
    End Property
End Class

Public Class CSpreadColumn_ID
    Inherits CSpreadColumn
    Public Sub New(ByVal header As String)
        ' Width 1, hidden, right-aligned number column with no data field, so Apply leaves its
        ' DataField unbound.
        MyBase.New(header, 1, False, SpreadCellType.NumberCellType, CellHorizontalAlignment.Right, , False)
    End Sub
End Class

Public Class CSpreadColumn_Date
    Inherits CSpreadColumn
    Public Sub New(ByVal header As String, ByVal visible As Boolean, Optional ByVal champs As String = "")
        ' Date columns are always locked and use the shared date width.
        MyBase.New(header, FPS_COLWIDTH_DATE, visible, SpreadCellType.DateTimeCellType, CellHorizontalAlignment.Left, champs, True)
    End Sub
End Class

Public Class CSpreadColumn_Txt
    Inherits CSpreadColumn
    Public Sub New(ByVal header As String, ByVal width As Integer, ByVal visible As Boolean, Optional ByVal champs As String = "", Optional ByVal locked As Boolean = False)
        MyBase.New(header, width, visible, SpreadCellType.TextCellType, CellHorizontalAlignment.Left, champs, locked)
    End Sub
End Class

Public Class CSpreadColumn_Int
    Inherits CSpreadColumn
    Public Sub New(ByVal header As String, ByVal width As Integer, ByVal visible As Boolean, Optional ByVal champs As String = "", Optional ByVal locked As Boolean = False)
        MyBase.New(header, width, visible, SpreadCellType.IntCellType, CellHorizontalAlignment.Right, champs, locked)
    End Sub
End Class

Public Class CSpreadColumn_Price
    Inherits CSpreadColumn
    Public Sub New(ByVal header As String, ByVal visible As Boolean, Optional ByVal champs As String = "", Optional ByVal locked As Boolean = False)
        MyBase.New(header, FPS_COLWIDTH_PRICE, visible, SpreadCellType.PriceCellType, CellHorizontalAlignment.Right, champs, locked)
    End Sub
End Class

Public Class CSpreadColumn_Btn
    Inherits CSpreadColumn
    Public Sub New(ByVal visible As Boolean)
        ' Empty header, so Apply leaves the column label unset. No data field is bound.
        MyBase.New("", FPS_COLWIDTH_BUTTON, visible, SpreadCellType.ButtonCellType, CellHorizontalAlignment.Center)
    End Sub
End Class

Public Class CSpreadColumn_Chk
    Inherits CSpreadColumn
    Public Sub New(ByVal header As String, ByVal visible As Boolean, Optional ByVal champs As String = "", Optional ByVal locked As Boolean = False)
        ' Checkbox columns use a fixed width of 25 pixels.
        MyBase.New(header, 25, visible, SpreadCellType.CheckBoxCellType, CellHorizontalAlignment.Center, champs, locked)
    End Sub
End Class

Public MustInherit Class CSpreadStyle
    Protected m_bordureMoyenneTop As FarPoint.Win.LineBorder
    Protected m_bordureFineTop As FarPoint.Win.LineBorder

    Protected m_skin As SheetSkin
    Protected m_selectionStyle As SelectionStyles
    Protected m_dataAutoCellTypes As Boolean
    Protected m_dataAutoHeadings As Boolean
    Protected m_dataAutoSizeColumns As Boolean
    Protected m_operationMode As OperationMode
    Protected m_rowHeight As Integer
    Protected m_rowHeaderAutoText As HeaderAutoText
    Protected m_columnHeaderAutoText As HeaderAutoText
    Protected m_autoGenerateColumns As Boolean
    Protected m_rowHeaderWidth As Integer
    Protected m_columnHeaderRowCount As Integer
    Protected m_rowHeaderColumnCount As Integer
    Protected m_RowAllowResize As Boolean

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Copies the protected settings onto the sheet, then calls initRowHeaders last so subclasses
    ''' can address the header rows and columns whose counts were just set.
    ''' </summary>
    Public Sub ApplyStyle(ByRef s As SheetView)
        s.ActiveSkin = m_skin
        s.SelectionStyle = m_selectionStyle

        s.DataAutoCellTypes = m_dataAutoCellTypes
        s.DataAutoHeadings = m_dataAutoHeadings
        s.DataAutoSizeColumns = m_dataAutoSizeColumns

        s.OperationMode = m_operationMode
        s.Rows.Default.Height = m_rowHeight

        s.RowHeaderAutoText = m_rowHeaderAutoText
        s.ColumnHeaderAutoText = m_columnHeaderAutoText
        s.AutoGenerateColumns = m_autoGenerateColumns

        s.RowHeader.Columns(0).Width = m_rowHeaderWidth
        s.ColumnHeader.RowCount = m_columnHeaderRowCount
        s.RowHeader.ColumnCount = m_rowHeaderColumnCount

        s.Rows.Default.Resizable = m_RowAllowResize
        s.Rows.Default.Border = m_bordureFineTop
        initRowHeaders(s)
    End Sub

    Protected MustOverride Sub initRowHeaders(ByRef s As SheetView)
End Class

Public MustInherit Class CSpreadStyle_Standard
    Inherits CSpreadStyle
    ''' <summary>
    ''' Sets the settings shared by standard styles. Skin, selection style and header counts are
    ''' left to subclasses.
    ''' </summary>
    Public Sub New()
        m_bordureMoyenneTop = New FarPoint.Win.LineBorder(Color.Black, 2, False, True, False, False)
        m_bordureFineTop = New FarPoint.Win.LineBorder(Color.Black, 1, False, True, False, False)
        m_dataAutoCellTypes = False
        m_dataAutoHeadings = False
        m_dataAutoSizeColumns = False
        m_operationMode = OperationMode.ExtendedSelect
        m_rowHeight = 18
        m_rowHeaderAutoText = HeaderAutoText.Blank
        m_columnHeaderAutoText = HeaderAutoText.Blank
        m_autoGenerateColumns = False
        m_rowHeaderWidth = 60
        m_RowAllowResize = False
    End Sub
End Class

Public Class CSpreadStyle_Standard_Receipt
    Inherits CSpreadStyle_Standard

    Public Sub New()
        m_skin = New SheetSkin("Altetra", K_COLOR_SPREAD_BACKCOLOR, K_COLOR_SPREAD_CELLBACKCOLOR, K_COLOR_SPREAD_CELLFORECOLOR, K_COLOR_SPREAD_GRIDLINECOLOR, GridLines.Vertical, K_COLOR_SPREAD_HEADERBACKCOLOR, K_COLOR_SPREAD_HEADERFORECOLOR, K_COLOR_SPREAD_SELECTIONBACKCOLOR, K_COLOR_SPREAD_SELECTIONFORECOLOR, K_COLOR_SPREAD_EVENROWBACKCOLOR, K_COLOR_SPREAD_ODDROWBACKCOLOR, False, False, True, True, True)
        m_selectionStyle = SelectionStyles.SelectionColors
        ' Two row header columns and two column header rows are required, because initRowHeaders
        ' indexes column 1 and row 1.
        m_rowHeaderColumnCount = 2
        m_columnHeaderRowCount = 2
    End Sub

    Protected Overrides Sub initRowHeaders(ByRef s As SheetView)
        s.RowHeader.Columns(1).Width = 20
        s.RowHeader.Columns(1).Visible = False
        s.ColumnHeader.Rows(1).Height = 30

        Dim cell As New FarPoint.Win.Spread.CellType.ButtonCellType
        cell.ButtonColor = K_COLOR_SPREAD_HEADERBACKCOLOR
        cell.TextColor = K_COLOR_SPREAD_HEADERFORECOLOR
        ' Row headers become buttons by default. Column 1 is then switched to a general cell type
        ' and hidden, so only column 0 shows buttons.
        s.RowHeader.DefaultStyle.CellType = cell

        s.RowHeader.Columns(1).CellType = New GeneralCellType
    End Sub
End Class
End Namespace
