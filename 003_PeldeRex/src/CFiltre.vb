' Turns the values typed into the grid's first row into a BindingSource filter. The first call
' keeps a copy of that row as the reference. Each call adds one condition for each filled cell
' whose value equals or extends the reference value, sets Bind.Filter, and reapplies the marker
' row heights through the data source's CRow. Rows whose filter marker is at least the secondary
' value always stay visible.
Imports System
Imports System.Linq
Imports System.Windows.Forms
#If MYSPREAD <> 1 Then
Public Class CFiltre

    Private m_gb As CGridBinder2
    Private m_rowLoaded As DataGridViewRow

    Public Sub New(gb As CGridBinder2)
        m_gb = gb
    End Sub

    'applique le filtre
    Public Sub applyFiltre(row As DataGridViewRow)
        Dim flagUseFilterOrEqual As Boolean = True
        ' AND binds tighter than OR, so rows with colFiltre 20 or 19 always pass, while data rows
        ' must match every appended condition; 1=1 gives the first appended AND a left operand.
        Dim filtre As String = CConst.colFiltre + " >= " + CType(CConst.rowSecondaireValue, String) + " or 1=1 "

        'verification du premier remplissage de la ligne 
        If (m_rowLoaded Is Nothing) Then
            ' A copy of the first row seen becomes the reference that later values are compared with.
            m_rowLoaded = CType(row.Clone(), DataGridViewRow)
            For Each rc As DataGridViewCell In row.Cells
                m_rowLoaded.Cells(rc.ColumnIndex).Value = rc.Value
            Next
            setRefreshNeeded()
        End If
        For Each c As DataGridViewCell In row.Cells

            'si aucune cellule remplie , pas de filtre
            If (Not c.Value Is Nothing AndAlso Not TypeOf (c.Value) Is DBNull) Then
                'si pas de filtre sur 1 colonne , pas ajouté dans le filtre
                Try
                    ' A missing reference value becomes an empty string, which every value starts
                    ' with, so that column is always filtered.
                    If (m_rowLoaded.Cells(c.ColumnIndex).Value Is Nothing) Then m_rowLoaded.Cells(c.ColumnIndex).Value = ""
                    ' A value that neither equals nor starts with the reference, such as "Du"
                    ' against "Dup", adds no condition for that column.
                    If (c.Value.ToString() = m_rowLoaded.Cells(c.ColumnIndex).Value.ToString OrElse c.Value.ToString().StartsWith(m_rowLoaded.Cells(c.ColumnIndex).Value.ToString)) Then
                        applyLocalFilter(c, filtre)
                    Else
                        flagUseFilterOrEqual = False
                        setRefreshNeeded()
                    End If
                Catch e As Exception

                End Try

            End If

        Next
        Debug.WriteLine("Bind.filtre = '" + filtre + "'")
        m_gb.Bind.Filter = filtre
        ' A new filter makes the grid rebuild its rows, so the marker row heights are set again.
        m_gb.DataSource.Row.initGrid()
        Exit Sub
    End Sub

    Private Sub applyLocalFilter(c As DataGridViewCell, ByRef filtre As String)
        Dim colName As String = m_gb.Grid.Columns(c.ColumnIndex).Name
        ' String columns match by prefix with LIKE, DateTime columns use #...# literals, and other
        ' types compare with =; values use the invariant culture, so 1.5 stays "1.5".
        If m_gb.Grid.Columns(c.ColumnIndex).ValueType.ToString = Type.GetType("System.String").ToString Then
            filtre += " and " + colName + " like '" + escapeLikeValue(c.Value.ToString) + "%' "
        ElseIf m_gb.Grid.Columns(c.ColumnIndex).ValueType Is GetType(DateTime) Then
            filtre += " and " + colName + " = #" + Convert.ToString(c.Value, System.Globalization.CultureInfo.InvariantCulture) + "# "
        Else
            filtre += " and " + colName + " = " + Convert.ToString(c.Value, System.Globalization.CultureInfo.InvariantCulture) + " "
        End If
    End Sub

    'protège les apostrophes et les caractères spéciaux du like
    Private Function escapeLikeValue(value As String) As String
        Dim sb As New System.Text.StringBuilder()
        For Each ch As Char In value
            Select Case ch
                ' For example, 50% becomes 50[%] and l'a becomes l''a.
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(ch).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(ch)
            End Select
        Next
        Return sb.ToString()
    End Function

    Private Sub setRefreshNeeded()
        System.Windows.Forms.MessageBox.Show("refresh needed")
    End Sub

End Class
#End If
