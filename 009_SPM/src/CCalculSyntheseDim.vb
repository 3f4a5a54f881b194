''' <summary>
''' Which end of a column makes a row more important.
''' </summary>
Public Enum Importance
    PLUS_PETIT_EST_PLUS_IMPORTANT
    PLUS_GRAND_EST_PLUS_IMPORTANT
End Enum

''' <summary>
''' How the weighted columns are brought together before they are summed.
''' </summary>
Public Enum ListOptionsCalcul
    ''' <summary>Each column is scaled to 0..1 between its smallest and its largest value.</summary>
    ALL_TO_01
End Enum

''' <summary>
''' Synthesis of several columns of a table into one score per row (FRM_Stat_Reappro: the
''' priority of a part from its orders, issues, stock and lead time). Each column added with its
''' weight is scaled to 0..1 (1 for the most important end), multiplied by its weight, and the sum
''' is written into the target column.
''' </summary>
Public Class CCalculSyntheseDim

    Private Class CColonneCalcul
        Public Nom As String
        Public Poids As Double
        Public Sens As Importance
    End Class

    Private m_table As DataTable
    Private m_colonnes As New List(Of CColonneCalcul)

    Public Sub SetTable(ByVal table As DataTable)
        m_table = table
    End Sub

    ''' <summary>
    ''' A column with weight 0 does not change the result. Null cells count as 0.
    ''' </summary>
    Public Sub AddComputeColumn(ByVal nomColonne As String, ByVal poids As Double, Optional ByVal sens As Importance = Importance.PLUS_PETIT_EST_PLUS_IMPORTANT)
        m_colonnes.Add(New CColonneCalcul With {.Nom = nomColonne, .Poids = poids, .Sens = sens})
    End Sub

    ''' <summary>
    ''' Writes the score of each row into nomColonne. A column whose values are all equal adds
    ''' nothing (it tells no row apart).
    ''' </summary>
    Public Sub ComputeSyntheseInColumn(ByVal nomColonne As String, ByVal options As ListOptionsCalcul)
        Dim scores(m_table.Rows.Count - 1) As Double
        For Each c As CColonneCalcul In m_colonnes
            Dim valeurs(m_table.Rows.Count - 1) As Double
            For i As Integer = 0 To m_table.Rows.Count - 1
                valeurs(i) = If(IsDBNull(m_table.Rows(i)(c.Nom)), 0, CDbl(m_table.Rows(i)(c.Nom)))
            Next
            If valeurs.Length = 0 Then Exit For
            Dim min As Double = valeurs.Min()
            Dim ecart As Double = valeurs.Max() - min
            If ecart = 0 Then Continue For
            For i As Integer = 0 To valeurs.Length - 1
                Dim v As Double = (valeurs(i) - min) / ecart
                If c.Sens = Importance.PLUS_PETIT_EST_PLUS_IMPORTANT Then v = 1 - v
                scores(i) += v * c.Poids
            Next
        Next
        For i As Integer = 0 To m_table.Rows.Count - 1
            m_table.Rows(i)(nomColonne) = scores(i)
        Next
    End Sub

End Class
