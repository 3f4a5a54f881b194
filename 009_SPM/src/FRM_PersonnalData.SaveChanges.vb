' Saves the personal-data form's preferences to the webPersonnalData service and prepares its
' grids. Colour, column and various preferences are each saved by their own method. Each one reads
' the DataSource of its own spread sheet and shows any service error in an FRM_Erreur dialog
' instead of letting it propagate. Before sending the whole DataSet, the column save writes
' SELECTTOP and ASCDESC from the order controls into the header rows, unless the selected tree
' node's Tag is one of the listed grids. ModifieConstantes keeps parent and child VISIBLE flags in
' step in that same DataSet, and AfficheInfosDivers gives the timer rows a slider editor.
Imports FarPoint.Win
Imports System.Web.Services.Protocols


Partial Public Class FRM_PersonnalData
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Matches each row's parameter text against the two localized timer names. Matching rows get a
    ''' slider on their value cell, so the value is picked between 100 and 10000 with ticks every
    ''' 255, and other rows keep their cell type.
    ''' </summary>
    Private Sub AfficheInfosDivers()
        For i As Integer = 0 To FPS_PREFVARIOUS_Sheet1.RowCount - 1
            Select Case FPS_PREFVARIOUS_Sheet1.Cells(i, FPS_COL_PERSONNALDATA_VARIOUS_PARAM).Text
                Case ressource.GetString("Params_TimerWait"), ressource.GetString("Params_TimerFilter")
                    Dim CellType As New FarPoint.Win.Spread.CellType.SliderCellType
                    With CellType
                        .TrackColor = Color.Blue
                        .ChangeOnFocus = True
                        .TickSpacing = 255
                        .TrackWidth = 4
                        .Minimum = 100
                        .Maximum = 10000
                    End With
                    FPS_PREFVARIOUS_Sheet1.Cells(i, FPS_COL_PERSONNALDATA_VARIOUS_VALUE).CellType = CellType
            End Select
        Next
    End Sub

    Private Sub EnregistreChangementCouleurs()
        'On enregistre les couleurs du spread "COLOR"
        Try
            ' Only rows changed since the last AcceptChanges are sent. GetChanges returns Nothing
            ' when nothing changed, and that Nothing is passed to the service as is.
            webPersonnalData.saveColorsPref(User.IDUser, DirectCast(FPS_COLOR_Sheet1.DataSource, DataSet).GetChanges)
        Catch ex As Exception
            Dim myError As New FRM_Erreur(ressource.GetString("Error_SavingPersonnalData"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_PersonnalData"), FRM_Erreur.MessageErreurIcone.Error)
            myError.ShowDialog()
            myError.Dispose()
        End Try
    End Sub

    Private Sub EnregistreChangementSpread()
        ' The first table of this DataSet holds one row per header. The whole DataSet, not just
        ' its changes, is what gets saved below.
        Dim myDataSet As DataSet = FPS_PERSONNAL_DATA_Sheet1.DataSource
        'On enregistre les changements operes sur le spread 
        If TRV_SPREAD.SelectedNode.Tag <> "QUOTATION_CONTACT" And
            TRV_SPREAD.SelectedNode.Tag <> "QUOTATION_PN" And
            TRV_SPREAD.SelectedNode.Tag <> "QUOTINFOS_VENDOR" And
            TRV_SPREAD.SelectedNode.Tag <> "QUOTINFOS_STOCK" And
            TRV_SPREAD.SelectedNode.Tag <> "PN_STORES" And
            TRV_SPREAD.SelectedNode.Tag <> "PN_UOM" And
            TRV_SPREAD.SelectedNode.Tag <> "REQUISITION_CONTACT" And
            TRV_SPREAD.SelectedNode.Tag <> "REQUISITION_PN" And
            TRV_SPREAD.SelectedNode.Tag <> "REQINFOS_VENDOR" And
            TRV_SPREAD.SelectedNode.Tag <> "REQINFOS_STOCK" And
            TRV_SPREAD.SelectedNode.Tag <> "RFQ_PN" And
            TRV_SPREAD.SelectedNode.Tag <> "PO_PN" And
            TRV_SPREAD.SelectedNode.Tag <> "RECEIPT_PN" And
            TRV_SPREAD.SelectedNode.Tag <> "RECEIPT_PACKAGE" And
            TRV_SPREAD.SelectedNode.Tag <> "DELIVERY_PN" And
            TRV_SPREAD.SelectedNode.Tag <> "DELIVERY_PACKAGE" And
            TRV_SPREAD.SelectedNode.Tag <> "REPAIRQUOTATION_PN" And
            TRV_SPREAD.SelectedNode.Tag <> "REPAIRQUOTATION_KIT" And
            TRV_SPREAD.SelectedNode.Tag <> "REPAIRQUOTINFOS_VENDOR" And
            TRV_SPREAD.SelectedNode.Tag <> "REPAIRREQUISITION_PN" And
            TRV_SPREAD.SelectedNode.Tag <> "REPAIRREQUISITION_KIT" And
            TRV_SPREAD.SelectedNode.Tag <> "REPAIRREQUISITIONINFOS_VENDOR" And
            TRV_SPREAD.SelectedNode.Tag <> "VENDORINVOICE_PN" And
            TRV_SPREAD.SelectedNode.Tag <> "VENDORINVOICE_COSTS" And
            TRV_SPREAD.SelectedNode.Tag <> "VENDORINVOICE_PAYMENT" And
            TRV_SPREAD.SelectedNode.Tag <> "REQUISITION_INVOICE" Then

            ' This is reached only when the selected node's Tag is none of the listed grids. For
            ' those grids the rows are still saved below, but SELECTTOP and ASCDESC are left
            ' untouched.
            myDataSet.AcceptChanges()
            Dim strQuery As String

            Try
                'Pour toutes les tables, on met a jour le champ select top et ascdesc
                For i As Integer = 0 To myDataSet.Tables(0).Rows.Count - 1
                    ' Only rows whose HEADER equals the text chosen in CBX_ORDER get a row limit
                    ' and sort direction. Every other row has SELECTTOP cleared to DBNull.
                    If CBX_ORDER.Text = myDataSet.Tables(0).Rows(i).Item("HEADER") Then
                        strQuery = TBX_NBELEMENT.Text
                        ' An empty box is stored as -1. Otherwise the text goes through CInt, so
                        ' "50" gives 50, while non-numeric text throws into the Catch below, which
                        ' rethrows it to the caller before anything is saved.
                        If strQuery = "" Then
                            myDataSet.Tables(0).Rows(i).Item("SELECTTOP") = -1
                        Else
                            myDataSet.Tables(0).Rows(i).Item("SELECTTOP") = CInt(TBX_NBELEMENT.Text)
                        End If
                        ' Index 0 stores ASC and index 1 stores DESC. With no selection (-1),
                        ' ASCDESC keeps its previous value.
                        Select Case CBX_FIRSTLAST.SelectedIndex
                            Case 0
                                myDataSet.Tables(0).Rows(i).Item("ASCDESC") = "ASC"
                            Case 1
                                myDataSet.Tables(0).Rows(i).Item("ASCDESC") = "DESC"
                        End Select
                    Else
                        myDataSet.Tables(0).Rows(i).Item("SELECTTOP") = DBNull.Value
                    End If
                Next
            Catch ex As Exception
                Throw ex
            End Try
        End If

        ' Accepting here marks every row unchanged. Because the full DataSet is passed to
        ' saveColumnsPref, row states don't limit what is sent.
        myDataSet.AcceptChanges()
        Try
            webPersonnalData.saveColumnsPref(User.IDUser, TRV_SPREAD.SelectedNode.Tag, myDataSet)
        Catch ex As Exception
            Dim myError As New FRM_Erreur(ressource.GetString("Error_SavingPersonnalData"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_PersonnalData"), FRM_Erreur.MessageErreurIcone.Error)
            myError.ShowDialog()
            myError.Dispose()
        End Try

        'on change l'ordre des données, le nombre d'éléments
    End Sub

    ''' <summary>
    ''' Garde en phase les cases VISIBLE des colonnes groupées (tables PARENT et FILS de
    ''' getListeHeaders, liées par IDCOLPARENT) : une colonne parent que l'utilisateur vient de
    ''' cocher ou décocher entraîne ses filles ; sinon le parent est visible dès qu'une de ses
    ''' filles l'est, comme les en-têtes de groupe des grilles. Tout le DataSet est envoyé à
    ''' l'enregistrement, les changements sont donc acceptés ici.
    ''' </summary>
    Private Sub ModifieConstantes()
        Dim DS As DataSet = TryCast(FPS_PERSONNAL_DATA_Sheet1.DataSource, DataSet)
        If DS Is Nothing OrElse Not DS.Tables.Contains("FILS") Then Exit Sub
        For Each Parent As DataRow In DS.Tables("PARENT").Rows
            ' Children are found by filtering FILS on IDCOLPARENT equal to this parent's
            ' IDCOLONNE. Parents with no children are left untouched.
            Dim Filles() As DataRow = DS.Tables("FILS").Select("IDCOLPARENT = " & Parent("IDCOLONNE"))
            If Filles.Length = 0 Then Continue For
            ' A Modified parent means the user changed its own box, so its value is pushed down to
            ' the children. Otherwise the parent is recomputed: children True and False give True,
            ' and all False gives False.
            If Parent.RowState = DataRowState.Modified Then
                For Each Fille As DataRow In Filles
                    Fille("VISIBLE") = Parent("VISIBLE")
                Next
            Else
                Parent("VISIBLE") = Filles.Any(Function(Fille) CBool(Fille("VISIBLE")))
            End If
        Next
        ' Accepting resets every RowState, so a parent edited now counts as unmodified on the next
        ' call. Invalidate redraws the grid with the new values.
        DS.AcceptChanges()
        FPS_PERSONNAL_DATA.Invalidate()
    End Sub

    Private Sub EnregistreChangementDivers()
        Dim myDataSet As New DataSet
        ' GetChanges returns Nothing when no row changed, and the save is then skipped. The
        ' returned table is a copy that belongs to no DataSet, which lets it be added to the new
        ' one.
        Dim dt As DataTable = DirectCast(FPS_PREFVARIOUS_Sheet1.DataSource, DataTable).GetChanges()
        If Not dt Is Nothing Then
            myDataSet.Tables.Add(dt)
            Try
                webPersonnalData.saveVariousPref(User.IDUser, myDataSet)
            Catch ex As Exception
                Dim myError As New FRM_Erreur(ressource.GetString("Error_SavingPersonnalData"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_PersonnalData"), FRM_Erreur.MessageErreurIcone.Error)
                myError.ShowDialog()
                myError.Dispose()
            End Try
        End If
    End Sub


    Private Sub AfficheIcones()
        AjouteIcones(CTX_PERSONNAL_DATA, MenuExtender1)
    End Sub

End Class
