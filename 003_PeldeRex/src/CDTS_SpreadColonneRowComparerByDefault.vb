''' <summary>
''' Orders grid column description rows by their RANGDEFAUT value, smallest first, for use in a
''' List.Sort or similar call. Equal ranks compare as 0, so their relative order is left to the
''' sorting routine.
''' </summary>
Public Class CDTS_SpreadColonneRowComparerByDefault
    Implements System.Collections.Generic.IComparer(Of DTS_SpreadColonnes.TBL_SpreadColonneRow)
    Public Function Compare(ByVal x As DTS_SpreadColonnes.TBL_SpreadColonneRow, ByVal y As DTS_SpreadColonnes.TBL_SpreadColonneRow) As Integer Implements System.Collections.Generic.IComparer(Of DTS_SpreadColonnes.TBL_SpreadColonneRow).Compare
        If x.RANGDEFAUT < y.RANGDEFAUT Then
            Return -1
        ElseIf x.RANGDEFAUT > y.RANGDEFAUT Then
            Return 1
        Else
            Return 0
        End If
    End Function
End Class
