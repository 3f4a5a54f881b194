' Lets the user choose which grid columns are shown, using a checked list built from the grid
' binder's column rows. Loading fills the list in a fixed order and keeps m_dico, which maps each
' list index back to its column row. When a box is ticked, the new visibility is written to that
' row and the binder refreshes the grid.
Imports PeldeRex

Public Class FRM_ColumnChooser
    Private m_gb As CGridBinder
    ''' <summary>
    ''' True only while the Load handler fills the list, so that ItemCheck events raised by adding
    ''' pre-checked items are ignored.
    ''' </summary>
    Private m_chargementEnCours As Boolean
    ''' <summary>
    ''' Keys are the Integer list indexes returned by Items.Count - 1, and values are the column
    ''' rows, filled in the same order as chk_Columns.Items.
    ''' </summary>
    Private m_dico As Hashtable
    Private m_textTranslator As ITextTranslator
    Public Sub New(ByVal gb As CGridBinder, ByVal textTranslator As ITextTranslator)
        m_dico = New Hashtable
        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        m_gb = gb
        m_textTranslator = textTranslator
        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().

    End Sub
    Private Sub afficheCols()
        ' Only the index map is cleared here; the checked list's items are left as they are.
        m_dico.Clear()
        Dim title As String
        Dim show As Boolean

        'phase 1 on élimine les colonnes non gérables :(colonnes compulsory et private
        Dim cols As New List(Of DTS_SpreadColonnes.TBL_SpreadColonneRow)
        ' Private and compulsory columns are never offered, so the user cannot hide them.
        For Each row As DTS_SpreadColonnes.TBL_SpreadColonneRow In m_gb.Rows
            If row._PRIVATE Then Continue For
            If row.COMPULSORY Then Continue For
            cols.Add(row)
        Next
        'phase 2 on trie en fonction des prefs
        If m_gb.isPrefAvailaible() Then
            Dim comparer As CDTS_SpreadColonneRowComparerByPrefSpread
            comparer = New CDTS_SpreadColonneRowComparerByPrefSpread
            cols.Sort(comparer)
        Else
            Dim comparer As CDTS_SpreadColonneRowComparerByDefault
            comparer = New CDTS_SpreadColonneRowComparerByDefault
            cols.Sort(comparer)
        End If

        For Each row As DTS_SpreadColonnes.TBL_SpreadColonneRow In cols
            ' If translation throws, the raw HEADER text becomes the label.
            Try
                title = m_textTranslator.getLocalStr(row.HEADER)
            Catch ex As Exception
                title = row.HEADER
            End Try

            ' A column with its own stored preference uses its current visible flag; otherwise it
            ' falls back to its default visibility.
            If m_gb.isPrefAvailaible(row) Then
                show = row.visible
            Else
                show = row.VISIBLEDEFAUT
            End If

            chk_Columns.Items.Add(title, show)
            ' The key equals the new item's index, so the map stays in step with the list's order.
            m_dico.Add(chk_Columns.Items.Count - 1, row)
        Next

    End Sub

    Private Sub chk_Columns_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles chk_Columns.ItemCheck
        If m_chargementEnCours Then Exit Sub
        Dim column As DTS_SpreadColonnes.TBL_SpreadColonneRow
        column = m_dico(chk_Columns.SelectedIndex)

        ' ItemCheck fires before the check state changes, so negating the current state gives the
        ' state the user is moving to.
        column.visible = Not chk_Columns.GetItemChecked(e.Index)
        m_gb.updateGridVisibility(column.NOMCHAMPS)

    End Sub

    Private Sub FRM_ColumnChooser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The flag is set around afficheCols so that adding pre-checked items triggers no
        ' visibility updates.
        m_chargementEnCours = True
        afficheCols()
        m_chargementEnCours = False
    End Sub
End Class
