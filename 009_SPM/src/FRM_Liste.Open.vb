' Keeps at most one list window per list kind, selection mode and owner window among the MDI
' parent's children. Open compares this form with each other FRM_Liste, reactivates a matching
' twin instead of showing a duplicate, and closes matches that belong to another owner.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports AMS.DataBase
Imports AMS.Excel
Imports TalvoVia.PlanningHoraire
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Windows.Forms
Imports SPM.Fenetres.Base
Imports Volve

Partial Public Class FRM_Liste

    ''' <summary>
    ''' Compared across open lists by its TypeListe when both sides are Liste, otherwise by runtime
    ''' type.
    ''' </summary>
    Dim TypeDeListe As Object

    Private Sub FRM_LISTE_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
    End Sub


    Public Function Open() As Boolean

        Dim OneChild As Form

        For Each OneChild In MdiParent.MdiChildren

            If TypeOf (OneChild) Is FRM_Liste And (OneChild IsNot Me) Then
                Dim Child As FRM_Liste = CType(OneChild, FRM_Liste)

                If TypeOf Child.TypeDeListe Is Liste AndAlso _
                   TypeOf TypeDeListe Is Liste AndAlso _
                   ModeSelection = Child.ModeSelection Then

                    If Child.TypeDeListe.TypeListe = TypeDeListe.TypeListe Then

                        ' Same owner: the existing window is reused and this new instance
                        ' discarded.
                        If Child.FenParent Is FenParent Then
                            OneChild = Nothing
                            Me.Dispose()
                            Child.Activate()
                            ' Exit Function leaves the default False, telling the caller this form
                            ' was disposed, not shown.
                            Exit Function
                        Else
                            ' Different owner: the older window closes and the scan continues.
                            Child.Close()
                        End If

                    End If
                Else
                    ' When either side is not a Liste, sameness falls back to equal runtime types.
                    If Child.TypeDeListe.GetType Is TypeDeListe.GetType AndAlso ModeSelection = Child.ModeSelection Then
                        If Child.FenParent Is FenParent Then
                            OneChild = Nothing
                            Me.Dispose()
                            Child.Activate()
                            Exit Function
                        Else
                            Child.Close()
                        End If
                    End If

                End If
            End If
        Next

        OneChild = Nothing
        ' Reached only when no twin with the same owner exists.
        Me.Show()
        Return True

    End Function


End Class
