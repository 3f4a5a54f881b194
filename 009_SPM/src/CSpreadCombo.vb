' Supplies a FarPoint Spread combo cell type whose editor is one drop-down-only WinForms ComboBox
' filled with ListItem entries, each pairing a label with a numeric value. The constructors build
' the list from a DataSet, an ArrayList of ListItem or a ComboItem array, or from any of these
' held as Object and converted through ComboItemsDe. The grid stores the numeric value:
' GetEditorValue and SetEditorValue translate between it and the selected entry, and PaintCell
' draws the matching label for cells not being edited. A choice the user commits is reported
' through one of two events, chosen by UseEvent2.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Public Class CSpreadCombo
    Inherits FarPoint.Win.Spread.CellType.ComboBoxCellType
    Private WithEvents cbo As ComboBox
    ''' <summary>
    ''' Set by the DataSet constructor when any row has a negative id; it decides whether
    ''' GetEditorValue reports an empty selection as -1 or 0.
    ''' </summary>
    Private m_AsNegativeId As Boolean = False

    ''' <summary>
    ''' When True, a committed selection raises SelectedIndexChanged2 with the value and text
    ''' instead of SelectedIndexChanged.
    ''' </summary>
    Public UseEvent2 As Boolean = False

    Public Event SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Public Event SelectedIndexChanged2(ByVal sender As System.Object, ByVal e As System.EventArgs, ByVal value As Integer, ByVal text As String)

    ''' <summary>
    ''' Reads the first table in row order, taking column 0 as the value and column 1 as the label.
    ''' </summary>
    Sub New(ByVal ds As DataSet, ByVal nlDisplayID As Long)
        MyBase.new()
        Dim r As DataRow
        Dim index As Long
        Dim lst As ListItem
        Try
            cbo = New ComboBox
            cbo.DropDownStyle = ComboBoxStyle.DropDownList

            For Each r In ds.Tables(0).Rows
                ' Rows without a value are skipped, and a null label becomes an empty string, so a
                ' row (5, null) shows as a blank entry with value 5.
                If r.IsNull(0) Then Continue For
                lst = New ListItem(If(r.IsNull(1), "", CStr(r.Item(1))), r.Item(0))
                index = cbo.Items.Add(lst)
                ' Once a negative id is seen, the flag stays True for the rest of the loop.
                If Not m_AsNegativeId And (r.Item(0) < 0) Then m_AsNegativeId = True

            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds the ArrayList's elements in order; DirectCast succeeds only if each element is a
    ''' ListItem.
    ''' </summary>
    Sub New(ByVal al As ArrayList, ByVal nlDisplayID As Long)
        MyBase.New()
        Dim index As Long
        Dim lst As ListItem
        Try
            cbo = New ComboBox
            cbo.DropDownStyle = ComboBoxStyle.DropDownList

            For i As Integer = 0 To al.Count - 1
                lst = DirectCast(al.Item(i), ListItem)
                index = cbo.Items.Add(lst)
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' For a list held as Object, such as a ComboBox DataSource: the list is handed to the
    ''' constructor that matches its run-time type (ComboItem(), DataSet or ArrayList).
    ''' </summary>
    Friend Sub New(ByVal source As Object, ByVal nlDisplayID As Long)
        Me.New(ComboItemsDe(source), nlDisplayID)
    End Sub

    ''' <summary>
    ''' Turns a ComboItem array, a DataSet (first table, column 0 as integer id, column 1 as label)
    ''' or any enumerable of ListItem or ComboItem into a ComboItem array; elements of other types
    ''' are dropped, and any other source gives an empty array.
    ''' </summary>
    Private Shared Function ComboItemsDe(ByVal source As Object) As ComboItem()
        If TypeOf source Is ComboItem() Then Return DirectCast(source, ComboItem())
        Dim res As New List(Of ComboItem)
        If TypeOf source Is DataSet Then
            For Each r As DataRow In DirectCast(source, DataSet).Tables(0).Rows
                res.Add(New ComboItem(CInt(r.Item(0)), CStr(ConvertDBNull(r.Item(1), ""))))
            Next
        ElseIf TypeOf source Is IEnumerable Then
            For Each o As Object In DirectCast(source, IEnumerable)
                If TypeOf o Is ListItem Then
                    Dim li As ListItem = DirectCast(o, ListItem)
                    res.Add(New ComboItem(CInt(li.Value), li.Text))
                ElseIf TypeOf o Is ComboItem Then
                    res.Add(DirectCast(o, ComboItem))
                End If
            Next
        End If
        Return res.ToArray
    End Function

    ''' <summary>
    ''' Copies each ComboItem's m_Libelle as the label and its m_ID as the value.
    ''' </summary>
    Friend Sub New(ByVal cb() As ComboItem, ByVal nlDisplayID As Long)
        MyBase.New()
        Dim index As Long
        Dim lst As ListItem
        Try
            cbo = New ComboBox
            cbo.DropDownStyle = ComboBoxStyle.DropDownList

            For i As Integer = 0 To cb.GetUpperBound(0)
                lst = New ListItem(cb(i).m_Libelle, cb(i).m_ID)
                index = cbo.Items.Add(lst)
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The same ComboBox instance serves as the editor every time, so its items and selection carry
    ''' over between edits.
    ''' </summary>
    Public Overrides Function GetEditorControl(ByVal appr As FarPoint.Win.Spread.Appearance, ByVal zoom As Single) As System.Windows.Forms.Control
        Return cbo
    End Function

    ''' <summary>
    ''' Finds the entry whose displayed label equals Text, matched without regard to case by
    ''' FindStringExact, and returns its value, or -1 when no label matches.
    ''' </summary>
    Public Function SearchText(ByVal Text As String) As Integer
        Dim index As Integer
        Dim ci As ListItem
        index = cbo.FindStringExact(Text)
        If Index = -1 Then
            Return Index
        Else
            ci = cbo.Items(Index)
            Return ci.Value
        End If
    End Function

    ''' <summary>
    ''' Returns the label of the first entry whose value equals Valeur, or an empty string if none
    ''' does.
    ''' </summary>
    Public Function SearchValue(ByVal Valeur As Integer) As String
        Dim ci As ListItem
        Dim i As Integer
        Dim trouve As Boolean = False
        For i = 0 To cbo.Items.Count - 1
            ci = cbo.Items.Item(i)
            If ci.Value = Valeur Then
                SearchValue = ci.Text
                trouve = True
                Exit For
            End If
        Next
        If Not trouve Then SearchValue = ""
    End Function

    ''' <summary>
    ''' Returns the zero-based position of the first entry holding Valeur, or -1; for entries valued
    ''' 10, 20 and 30, Valeur 20 gives 1.
    ''' </summary>
    Public Function getIndexFromValue(ByVal Valeur As Integer) As String
        Dim retour As Integer
        Dim ci As ListItem
        Dim i As Integer
        Dim trouve As Boolean = False
        For i = 0 To cbo.Items.Count - 1
            ci = cbo.Items.Item(i)
            If ci.Value = Valeur Then
                retour = i
                trouve = True
                Exit For
            End If
        Next
        If Not trouve Then retour = -1
        Return retour
    End Function

    ''' <summary>
    ''' Appends at the end of the list without checking whether the value already exists.
    ''' </summary>
    Public Sub AjouteItem(Valeur As Integer, Libelle As String)
        Dim li As New ListItem(Libelle, Valeur)
        Me.cbo.Items.Add(li)
    End Sub

    ''' <summary>
    ''' Returns a new ArrayList holding the same ListItem objects, which the ArrayList constructor
    ''' accepts to build another combo with the same entries.
    ''' </summary>
    Public Function GetItemCollection() As ArrayList
        Dim a As New ArrayList
        For i As Integer = 0 To cbo.Items.Count - 1
            a.Add(cbo.Items.Item(i))
        Next
        Return a
    End Function

    ''' <summary>
    ''' With nothing selected, the result is -1 when the list holds a negative id and 0 otherwise; a
    ''' list with ids -1, 1 and 2 and no selection gives -1.
    ''' </summary>
    Public Overrides Function GetEditorValue() As Object
        If cbo.SelectedIndex = -1 Then
            If m_AsNegativeId Then
                Return -1
            Else
                Return 0
            End If
        Else
            Return DirectCast(cbo.SelectedItem, ListItem).Value
        End If
    End Function

    Public ReadOnly Property Text As String
        Get
            Return cbo.Text
        End Get
    End Property

    Public Overrides Sub PaintCell(ByVal g As System.Drawing.Graphics, ByVal r As System.Drawing.Rectangle, ByVal appearance As FarPoint.Win.Spread.Appearance, ByVal value As Object, ByVal isSelected As Boolean, ByVal isLocked As Boolean, ByVal zoomFactor As Single)
        Dim i As Integer = 0
        Dim lstCb As ListItem
        If Not IsNothing(value) Then
            Dim val As String = value
            Dim v As Integer = 0
            ' Numeric values of zero or more are replaced by the label of the first matching
            ' entry, while a number with no match is drawn as the number itself, a negative number
            ' is drawn blank, and non-numeric text is drawn unchanged.
            If Integer.TryParse(val, v) Then
                If value >= 0 Then
                    For Each lstCb In cbo.Items
                        If lstCb.Value = value Then
                            value = lstCb.Text
                            Exit For
                        End If
                        i += 1
                    Next
                Else
                    value = ""
                End If
            End If
        Else
            ' A missing value paints as an empty cell.
            value = ""
        End If
        Dim b As Brush
        If isSelected Then
            b = New SolidBrush(appearance.SelectionBackColor)
        Else
            b = New SolidBrush(appearance.BackColor)
        End If

        g.FillRectangle(b, r)
        b.Dispose()
        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Near
        sf.LineAlignment = StringAlignment.Center
        Dim s As Drawing.SizeF = g.MeasureString(value.ToString, appearance.Font)
        ' Text starts 2 pixels in from the left edge, left-aligned and vertically centered.
        Dim rf As New Drawing.RectangleF(r.X + 2, r.Y, s.Width, r.Height)
        If isLocked Then
            ' This overwrites the ForeColor of the passed appearance: gray for locked cells, black
            ' otherwise.
            appearance.ForeColor = Color.Gray
            Dim br As New SolidBrush(appearance.ForeColor)

            g.DrawString(value.ToString, appearance.Font, br, rf, sf)
            br.Dispose()
            sf.Dispose()
            ' The drop-down button is drawn 17 pixels wide against the right edge, inactive for
            ' locked cells and normal otherwise.
            ControlPaint.DrawComboButton(g, New Rectangle(r.Right - 17, r.Y, 17, r.Height), ButtonState.Inactive)
        Else
            appearance.ForeColor = Color.Black
            Dim br As New SolidBrush(appearance.ForeColor)
            g.DrawString(value.ToString, appearance.Font, br, rf, sf)
            br.Dispose()
            sf.Dispose()
            ControlPaint.DrawComboButton(g, New Rectangle(r.Right - 17, r.Y, 17, r.Height), ButtonState.Normal)
        End If


    End Sub

    ''' <summary>
    ''' Selects the first entry whose value equals the stored value; a value matching no entry
    ''' leaves the previous selection in place.
    ''' </summary>
    Public Overrides Sub SetEditorValue(ByVal value As Object)
        Dim i As Integer = 0
        If value Is Nothing Then Return

        For Each lstCb As ListItem In cbo.Items
            If lstCb.Value = value Then
                cbo.SelectedIndex = i
                Exit For
            End If
            i += 1
        Next

    End Sub

    ''' <summary>
    ''' Fires only when the user commits a choice, not when code sets SelectedIndex.
    ''' </summary>
    Private Sub cbo_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo.SelectionChangeCommitted
        If UseEvent2 Then
            Dim text As String = cbo.Text
            ' The value is looked up again from the displayed text, so of two entries with the
            ' same label, both report the first one's value.
            Dim v As Integer = SearchText(text)
            RaiseEvent SelectedIndexChanged2(sender, e, v, text)
        Else
            RaiseEvent SelectedIndexChanged(sender, e)
        End If


    End Sub

    Public Property SelectedIndex() As Integer
        Get
            Return cbo.SelectedIndex
        End Get
        Set(ByVal value As Integer)
            cbo.SelectedIndex = value
            ' Setting the index raises SelectedIndexChanged with the combo as sender and no event
            ' arguments, whatever UseEvent2 says.
            RaiseEvent SelectedIndexChanged(cbo, Nothing)
        End Set
    End Property


End Class

''' <summary>
''' ToString returns Text, which is what the ComboBox displays and what SearchText matches against.
''' </summary>
Friend Class ListItem

    Public Text As String
    Public Value As Long
    Public Sub New(ByVal Text As String, ByVal Value As Long)
        Me.Text = Text
        Me.Value = Value
    End Sub

    Public Overrides Function ToString() As String
        Return Text
    End Function
End Class
