' Event handlers in part of the general data form that send cell edits, tree context menu actions
' and grid layout changes to web services and keep the spread sheet in step with the results. Each
' service call is wrapped between DebutAttente and FinAttente(False), and a SoapException is shown
' in an error dialog instead of being rethrown. The key sent to the services is always read from
' column 0 of the affected row. The generator window is opened from a menu and its result is saved
' from its Closing handler, after which RempliSpread reloads the grid. The quote filter is
' attached to the editing control only while a cell is in edit mode.
Imports VB = Microsoft.VisualBasic
Imports System.ComponentModel
Imports System.Web.Services.Protocols
Imports FarPoint.Win.Spread
Imports TalvoVia

Partial Public Class FRM_GeneralData
    Inherits System.Windows.Forms.Form

#Region "DragAndDrop"

    ''' <summary>
    ''' Sends one edited inspection cell to the service, unless ChargementEnCours is set, so values
    ''' written into the grid while it is true cause no service calls. The selected tree node's Tag
    ''' picks the letter passed as the last argument: "R" for Node_Receiving and "F" for Node_Final.
    ''' The column picks the service method: column 2 goes to modifyInspectionAnswer, 3 to the
    ''' neutral variant and 4 to the actif variant. Any other tag or column is ignored. For example,
    ''' editing row 5, column 3 under Node_Final sends Cells(5,0), Cells(5,3), the user id and "F".
    ''' </summary>
    Private Sub FPS_GENERAL_DATA_Sheet1_CellChanged(sender As Object, e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_GENERAL_DATA_Sheet1.CellChanged
        If Not ChargementEnCours Then
            Select Case TREE_GENERAL_DATA.SelectedNode.Tag
                Case "Node_Receiving"
                    Select Case e.Column
                        Case 2
                            'Regle
                            DebutAttente()
                            Try
                                ' The new value is read back from the sheet at the edited row and
                                ' column, with the row key from column 0.
                                webGeneralData.modifyInspectionAnswer(FPS_GENERAL_DATA_Sheet1.Cells(e.Row, 0).Value, FPS_GENERAL_DATA_Sheet1.Cells(e.Row, 2).Value, User.IDUser, "R"c)
                            Catch ex As SoapException
                                Dim fErr As New FRM_Erreur(ressource.GetString("Error_ModifyingInspection"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_CheckList"), FRM_Erreur.MessageErreurIcone.Error)
                                fErr.ShowDialog()
                                fErr.Dispose()
                            End Try
                            ' FinAttente comes after the Try, so it also runs when a SoapException
                            ' was shown.
                            FinAttente(False)
                        Case 3
                            DebutAttente()
                            Try
                                webGeneralData.modifyInspectionNeutralAnswer(FPS_GENERAL_DATA_Sheet1.Cells(e.Row, 0).Value, FPS_GENERAL_DATA_Sheet1.Cells(e.Row, 3).Value, User.IDUser, "R"c)
                            Catch ex As SoapException
                                Dim fErr As New FRM_Erreur(ressource.GetString("Error_ModifyingInspection"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_CheckList"), FRM_Erreur.MessageErreurIcone.Error)
                                fErr.ShowDialog()
                                fErr.Dispose()
                            End Try
                            FinAttente(False)
                        Case 4
                            DebutAttente()
                            Try
                                webGeneralData.modifyInspectionActifAnswer(FPS_GENERAL_DATA_Sheet1.Cells(e.Row, 0).Value, FPS_GENERAL_DATA_Sheet1.Cells(e.Row, 4).Value, User.IDUser, "R"c)
                            Catch ex As SoapException
                                Dim fErr As New FRM_Erreur(ressource.GetString("Error_ModifyingInspection"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_CheckList"), FRM_Erreur.MessageErreurIcone.Error)
                                fErr.ShowDialog()
                                fErr.Dispose()
                            End Try
                            FinAttente(False)
                    End Select

                ' Same column mapping as Node_Receiving, differing only in the "F" letter.
                Case "Node_Final"
                    Select Case e.Column
                        Case 2
                            DebutAttente()
                            Try
                                webGeneralData.modifyInspectionAnswer(FPS_GENERAL_DATA_Sheet1.Cells(e.Row, 0).Value, FPS_GENERAL_DATA_Sheet1.Cells(e.Row, 2).Value, User.IDUser, "F"c)
                            Catch ex As SoapException
                                Dim fErr As New FRM_Erreur(ressource.GetString("Error_ModifyingInspection"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_CheckList"), FRM_Erreur.MessageErreurIcone.Error)
                                fErr.ShowDialog()
                                fErr.Dispose()
                            End Try
                            FinAttente(False)
                        Case 3
                            DebutAttente()
                            Try
                                webGeneralData.modifyInspectionNeutralAnswer(FPS_GENERAL_DATA_Sheet1.Cells(e.Row, 0).Value, FPS_GENERAL_DATA_Sheet1.Cells(e.Row, 3).Value, User.IDUser, "F"c)
                            Catch ex As SoapException
                                Dim fErr As New FRM_Erreur(ressource.GetString("Error_ModifyingInspection"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_CheckList"), FRM_Erreur.MessageErreurIcone.Error)
                                fErr.ShowDialog()
                                fErr.Dispose()
                            End Try
                            FinAttente(False)
                        Case 4
                            DebutAttente()
                            Try
                                webGeneralData.modifyInspectionActifAnswer(FPS_GENERAL_DATA_Sheet1.Cells(e.Row, 0).Value, FPS_GENERAL_DATA_Sheet1.Cells(e.Row, 4).Value, User.IDUser, "F"c)
                            Catch ex As SoapException
                                Dim fErr As New FRM_Erreur(ressource.GetString("Error_ModifyingInspection"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_CheckList"), FRM_Erreur.MessageErreurIcone.Error)
                                fErr.ShowDialog()
                                fErr.Dispose()
                            End Try
                            FinAttente(False)
                    End Select
            End Select
        End If
    End Sub

#End Region

#Region "Client Tree"

    ''' <summary>
    ''' The generator opens as a child of this form's MDI parent. The Closing handler is attached
    ''' before open() is called. The form is added to FenetresEnfants only when open() returns True.
    ''' </summary>
    Private Sub CTXMNU_GENERATOR_Click(sender As Object, e As EventArgs) Handles CTXMNU_GENERATOR.Click
        Dim FRM_Gene As New FRM_Generator(ressource.GetString("Generator_Generator"))
        FRM_Gene.MdiParent = Me.MdiParent
        AddHandler FRM_Gene.Closing, AddressOf FRM_Generator_Closing
        If FRM_Gene.open() Then
            FenetresEnfants.Add(FRM_Gene)
        End If
    End Sub

    ''' <summary>
    ''' Nothing is saved unless the generator closed with DialogResult.Yes, so closing it any other
    ''' way discards its list.
    ''' </summary>
    Private Sub FRM_Generator_Closing(sender As Object, e As CancelEventArgs)
        Dim FRM = CType(sender, FRM_Generator)

        If FRM.DialogResult = Windows.Forms.DialogResult.Yes Then
            DebutAttente()
            ' The array is sized Count - 1. With an empty list box this declares LSB(-1), which
            ' gives an empty array, so the loop does not run.
            Dim LSB(FRM.LSB_RESULTAT.Items.Count - 1) As String
            For i = 0 To FRM.LSB_RESULTAT.Items.Count - 1
                LSB(i) = FRM.LSB_RESULTAT.Items(i)
            Next

            Try
                ' A negative return from saveMulti is shown as an existing-location warning that
                ' carries the returned value. Zero or a positive value shows nothing.
                Dim ID As Long = webGeneralData.saveMulti(LSB, User.IDUser)
                If ID < 0 Then
                    Dim fi As New FRM_InfoErreur(ressource.GetString("Title_Location"), ressource.GetString("Error_ExistingLocation"), ID, FRM_InfoErreur.MessageErreurIcone.Warning, Mode.None, True)
                    fi.ShowDialog()
                    fi.Dispose()
                End If
            Catch ex As SoapException
                Dim fErr As New FRM_Erreur(ressource.GetString("Error_SavingLocation"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Location"), FRM_Erreur.MessageErreurIcone.Error)
                fErr.ShowDialog()
                fErr.Dispose()
            End Try
            FinAttente(False)
            ' The grid is reloaded after a success, a warning or a SoapException alike.
            RempliSpread()
            LSB = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Walks every selected block and every row inside it. For example, a block starting at row 3
    ''' with RowCount 4 covers rows 3 to 6.
    ''' </summary>
    Private Sub CTXMNU_VISIBLE_CHECK_Click(sender As Object, e As EventArgs) Handles CTXMNU_VISIBLE_CHECK.Click
        DebutAttente()

        For y = 0 To FPS_GENERAL_DATA_Sheet1.GetSelections.Length - 1
            Dim ligne As Integer = FPS_GENERAL_DATA_Sheet1.GetSelection(y).Row
            Dim ligneFin As Integer = FPS_GENERAL_DATA_Sheet1.GetSelection(y).Row + FPS_GENERAL_DATA_Sheet1.GetSelection(y).RowCount - 1
            For x = ligne To ligneFin
                Try
                    ' If the call throws, the assignment below is skipped, so column 2 shows 1
                    ' only for rows the service accepted. An error on one row does not stop the
                    ' remaining rows.
                    webPays.modifyVisible(FPS_GENERAL_DATA_Sheet1.Cells(x, 0).Value, True, User.IDUser)
                    FPS_GENERAL_DATA_Sheet1.Cells(x, 2).Value = 1
                Catch ex As SoapException
                    Dim fErr As New FRM_Erreur(ressource.GetString("Error_ModifyingCountry"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_Country"), FRM_Erreur.MessageErreurIcone.Error)
                    fErr.ShowDialog()
                    fErr.Dispose()
                End Try
            Next
        Next

        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Same row walk as the check menu, but a row can be refused by the service.
    ''' </summary>
    Private Sub CTXMNU_VISIBLE_UNCHECK_Click(sender As Object, e As EventArgs) Handles CTXMNU_VISIBLE_UNCHECK.Click
        DebutAttente()
        For y = 0 To FPS_GENERAL_DATA_Sheet1.GetSelections.Length - 1
            Dim ligne As Integer = FPS_GENERAL_DATA_Sheet1.GetSelection(y).Row
            Dim ligneFin As Integer = FPS_GENERAL_DATA_Sheet1.GetSelection(y).Row + FPS_GENERAL_DATA_Sheet1.GetSelection(y).RowCount - 1
            For x = ligne To ligneFin
                Try
                    Dim nbUtilisation As Integer = webPays.modifyVisible(FPS_GENERAL_DATA_Sheet1.Cells(x, 0).Value, False, User.IDUser)
                    ' Column 2 is set to 0 at once and put back to 1 when modifyVisible returns a
                    ' negative value. That value is passed to the warning dialog in Mode.NotInUse.
                    FPS_GENERAL_DATA_Sheet1.Cells(x, 2).Value = 0
                    If nbUtilisation < 0 Then
                        Dim fi As New FRM_InfoErreur(ressource.GetString("Title_Country"), ressource.GetString("Error_CountryUsedBy"), nbUtilisation, FRM_InfoErreur.MessageErreurIcone.Warning, Mode.NotInUse, True)
                        fi.ShowDialog()
                        fi.Dispose()
                        FPS_GENERAL_DATA_Sheet1.Cells(x, 2).Value = 1
                    End If
                Catch ex As SoapException
                    Dim fErr As New FRM_Erreur(ressource.GetString("Error_ModifyingCountry"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_Country"), FRM_Erreur.MessageErreurIcone.Error)
                    fErr.ShowDialog()
                    fErr.Dispose()
                End Try
            Next
        Next
        FinAttente(False)
    End Sub
#End Region

#Region "Spread"
    ''' <summary>
    ''' Copies width changes from parent columns into the first child view of every parent row that
    ''' has child rows. This runs only when the sheet has child relations.
    ''' </summary>
    Private Sub FPS_GENERAL_DATA_ColumnWidthChanged(sender As Object, e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles FPS_GENERAL_DATA.ColumnWidthChanged
        If FPS_GENERAL_DATA_Sheet1.ChildRelationCount > 0 Then
            For View As Integer = 0 To FPS_GENERAL_DATA_Sheet1.RowCount - 1
                If FPS_GENERAL_DATA_Sheet1.GetChildView(View, 0).RowCount <> 0 Then
                    ' Every column of each extent is copied to the child view.
                    For Each i As FarPoint.Win.Spread.ColumnWidthChangeExtents In e.ColumnList
                        For c As Integer = i.FirstColumn To i.LastColumn
                            ' Column 2 of the child is set to the parent width minus the child's
                            ' first row header column width. For example, a parent width of 120
                            ' and a header width of 20 give 100.
                            If c = 2 Then
                                ' La colonne du spread parent à une colonne suplementaire
                                FPS_GENERAL_DATA_Sheet1.GetChildView(View, 0).Columns(c).Width = FPS_GENERAL_DATA_Sheet1.Columns(c).Width - FPS_GENERAL_DATA_Sheet1.GetChildView(View, 0).RowHeader.Columns(0).Width
                            Else
                                FPS_GENERAL_DATA_Sheet1.GetChildView(View, 0).Columns(c).Width = FPS_GENERAL_DATA_Sheet1.Columns(c).Width
                            End If
                        Next
                    Next
                End If
            Next
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Swallows the double quote character, so it cannot be typed into a cell. It is attached to
    ''' the editing control as well as to the grid.
    ''' </summary>
    Private Sub FPS_GENERAL_DATA_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FPS_GENERAL_DATA.KeyPress
        If CStr(e.KeyChar) = """" Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Pairs with EditModeOff, so the filter is attached once per edit session.
    ''' </summary>
    Private Sub FPS_GENERAL_DATA_EditModeOn(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FPS_GENERAL_DATA.EditModeOn
        'Ajout de la fonction pour la supression de l'entré clavier dans l'editeur 
        AddHandler ss.EditingControl.KeyPress, AddressOf FPS_GENERAL_DATA_KeyPress
    End Sub

    ''' <summary>
    ''' Without this removal, each new edit would add another subscription to the same handler.
    ''' </summary>
    Private Sub FPS_GENERAL_DATA_EditModeOff(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FPS_GENERAL_DATA.EditModeOff
        'Suppression de la fonction pour la supression de l'entré clavier dans l'editeur 
        RemoveHandler ss.EditingControl.KeyPress, AddressOf FPS_GENERAL_DATA_KeyPress
    End Sub

End Class
