Imports System.Reflection

''' <summary>
''' What the tests reach in the program's windows as a user's action reaches it: their members (controls and
''' components are Friend) and the cells of their FarPoint grids.
''' </summary>
Friend Module FormMembers

    ''' <summary>A member of the program's classes (its controls and components are Friend).</summary>
    Function Membre(ByVal o As Object, ByVal nom As String) As Object
        Const B As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.IgnoreCase
        Dim p As PropertyInfo = o.GetType().GetProperty(nom, B)
        If p IsNot Nothing Then Return p.GetValue(o, Nothing)
        Return o.GetType().GetField(nom, B).GetValue(o)
    End Function

    ''' <summary>A ticked check box (or a clicked button) of a document's grid, as FarPoint hands it to the form.</summary>
    Sub Clic(ByVal frm As Form, ByVal grille As String, ByVal ligne As Integer, ByVal colonne As Integer, ByVal ctl As Control)
        Dim feuille = CType(Membre(frm, grille & "_Sheet1"), FarPoint.Win.Spread.SheetView)
        If TypeOf ctl Is FarPoint.Win.FpCheckBox Then feuille.Cells(ligne, colonne).Value = True
        feuille.SetActiveCell(ligne, colonne)
        frm.GetType().GetMethod(grille & "_ButtonClicked", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(frm, {Membre(frm, grille), New FarPoint.Win.Spread.EditorNotifyEventArgs(Nothing, ctl, ligne, colonne)})
    End Sub

End Module
