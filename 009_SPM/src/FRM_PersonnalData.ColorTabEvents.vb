' Lets the user choose personal colours for the spread grids, the menu and the form modes, using a
' colour sheet driven by a tree of categories. Selecting a tree node loads that category's colour
' rows from the web service for the current user. Each row's name is translated, and its colour
' cell is painted from the matching Constantes value. Clicking a colour cell opens the colour
' dialog, writes the choice into Constantes and the RGB columns, and re-skins the form's sheets
' and the MDI menu at once. The ChangementCouleur flag links the handlers: BeforeSelect saves
' pending changes before AfterSelect rebinds the sheet.
Partial Public Class FRM_PersonnalData
    Inherits System.Windows.Forms.Form

#Region "Attributs"

    'Indicateurs des colonnes du Spread des couleurs

#End Region

#Region "Méthodes"

    ''' <summary>
    ''' Changes one colour. It opens the colour dialog for the clicked row, then records the result
    ''' in the sheet and in Constantes, applies it on screen and flags it for saving.
    ''' </summary>
    Private Sub FPS_COLOR_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_COLOR.CellClick
        ' Only data cells of the colour column react; header clicks and clicks on the name or RGB
        ' columns do nothing.
        If e.Column = FPS_COL_PERSONNALDATA_COLOR_COLOR And Not e.ColumnHeader Then
            ' The dialog opens on the colour the cell currently shows, which is the value painted
            ' from Constantes when the node was loaded.
            ColorDialog.Color = FPS_COLOR_Sheet1.Cells(e.Row, e.Column).BackColor
            ' Cancelling the dialog leaves the cell, Constantes and ChangementCouleur as they
            ' were.
            If ColorDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The colour column shows each colour as the cell's back colour, and the branches
                ' below read that back colour into Constantes.
                FPS_COLOR_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor = ColorDialog.Color

                ' The node tag (SPREAD, MENU or FORM) selects which group of Constantes fields may
                ' change. Any other tag, or a row name that matches no case, still updates the
                ' cell, the RGB columns and the change flag, but leaves Constantes unchanged.
                Select Case TRV_COLOR.SelectedNode.Tag
                    Case "SPREAD"
                        ' The element column holds the translated name written by
                        ' TRV_COLOR_AfterSelect, so each case compares against ressource.GetString
                        ' of the key rather than the raw key. For example, a row loaded with NOM
                        ' Color_GridLineColor now shows that key's translation and lands on the
                        ' grid line case.
                        Select Case FPS_COLOR_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_COLOR_ELEMENT).Value
                            Case ressource.GetString("Color_SpreadBackColor")
                                Constantes.K_COLOR_SPREAD_BACKCOLOR = FPS_COLOR_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor
                            Case ressource.GetString("Color_CellBackColor")
                                Constantes.K_COLOR_SPREAD_CELLBACKCOLOR = FPS_COLOR_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor
                            Case ressource.GetString("Color_CellForeColor")
                                Constantes.K_COLOR_SPREAD_CELLFORECOLOR = FPS_COLOR_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor
                            Case ressource.GetString("Color_GridLineColor")
                                Constantes.K_COLOR_SPREAD_GRIDLINECOLOR = FPS_COLOR_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor
                            Case ressource.GetString("Color_HeaderBackColor")
                                Constantes.K_COLOR_SPREAD_HEADERBACKCOLOR = FPS_COLOR_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor
                            Case ressource.GetString("Color_HeaderForeColor")
                                Constantes.K_COLOR_SPREAD_HEADERFORECOLOR = FPS_COLOR_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor
                            Case ressource.GetString("Color_SelectionBackColor")
                                Constantes.K_COLOR_SPREAD_SELECTIONBACKCOLOR = FPS_COLOR_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor
                            Case ressource.GetString("Color_SelectionForeColor")
                                Constantes.K_COLOR_SPREAD_SELECTIONFORECOLOR = FPS_COLOR_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor
                            Case ressource.GetString("Color_EvenRowBackColor")
                                Constantes.K_COLOR_SPREAD_EVENROWBACKCOLOR = FPS_COLOR_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor
                            Case ressource.GetString("Color_OddRowBackColor")
                                Constantes.K_COLOR_SPREAD_ODDROWBACKCOLOR = FPS_COLOR_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor
                            ' The main, main PN and alternate row colours are stored here, but
                            ' they are not among the arguments of the SheetSkin built below. They
                            ' therefore do not alter the skins this handler applies.
                            Case ressource.GetString("Color_MainRowBackColor")
                                Constantes.K_COLOR_SPREAD_MAINROWBACKCOLOR = FPS_COLOR_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor
                            Case ressource.GetString("Color_MainPNRowBackColor")
                                Constantes.K_COLOR_SPREAD_MAINPNROWBACKCOLOR = FPS_COLOR_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor
                            Case ressource.GetString("Color_AlternateRowBackColor")
                                Constantes.K_COLOR_SPREAD_ALTERNATEROWBACKCOLOR = FPS_COLOR_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor
                        End Select

                    ' Menu colours only reach the screen through the InitMenuExtender call further
                    ' down.
                    Case "MENU"
                        Select Case FPS_COLOR_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_COLOR_ELEMENT).Value
                            Case ressource.GetString("Color_FocusColor1")
                                Constantes.K_COLOR_MENU_FOCUSCOLOR1 = FPS_COLOR_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor
                            Case ressource.GetString("Color_FocusColor2")
                                Constantes.K_COLOR_MENU_FOCUSCOLOR2 = FPS_COLOR_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor
                            Case ressource.GetString("Color_BackColor1")
                                Constantes.K_COLOR_MENU_BACKCOLOR1 = FPS_COLOR_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor
                            Case ressource.GetString("Color_BackColor2")
                                Constantes.K_COLOR_MENU_BACKCOLOR2 = FPS_COLOR_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor
                            Case ressource.GetString("Color_SideBarColor1")
                                Constantes.K_COLOR_MENU_SIDEBARCOLOR1 = FPS_COLOR_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor
                            Case ressource.GetString("Color_SideBarColor2")
                                Constantes.K_COLOR_MENU_SIDEBARCOLOR2 = FPS_COLOR_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor
                            Case ressource.GetString("Color_FocusBorderColor")
                                Constantes.K_COLOR_MENU_FOCUSBORDERCOLOR = FPS_COLOR_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor
                            Case ressource.GetString("Color_FontColorOnSelected")
                                Constantes.K_COLOR_MENU_FONTCOLORONSELECTED = FPS_COLOR_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor
                            Case ressource.GetString("Color_FontColor")
                                Constantes.K_COLOR_MENU_FONTCOLOR = FPS_COLOR_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor
                        End Select

                    ' Form mode colours are only stored in Constantes here; the refresh below
                    ' re-skins sheets and the menu.
                    Case "FORM"
                        Select Case FPS_COLOR_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_COLOR_ELEMENT).Value
                            Case ressource.GetString("Color_ViewMode")
                                Constantes.K_COLOR_FORM_VIEWMODE = FPS_COLOR_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor
                            Case ressource.GetString("Color_ModificationMode")
                                Constantes.K_COLOR_FORM_MODIFICATIONMODE = FPS_COLOR_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor
                            Case ressource.GetString("Color_CreationMode")
                                Constantes.K_COLOR_FORM_CREATIONMODE = FPS_COLOR_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor
                            Case ressource.GetString("Color_CompulsoryField")
                                Constantes.K_COLOR_FORM_COMPULSORYFIELD = FPS_COLOR_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor
                        End Select
                End Select

                ' Columns R, V and B mirror the chosen colour's components as numbers, with V
                ' taking the green part. Picking a colour with R=255, G=128, B=0 writes 255, 128
                ' and 0 into those three cells.
                FPS_COLOR_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_COLOR_R).Value = ColorDialog.Color.R
                FPS_COLOR_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_COLOR_V).Value = ColorDialog.Color.G
                FPS_COLOR_Sheet1.Cells(e.Row, FPS_COL_PERSONNALDATA_COLOR_B).Value = ColorDialog.Color.B

                ' ChargementEnCours is raised only for the span of the restyling below. It is
                ' lowered before ChangementCouleur is set, so the refresh is marked as loading
                ' work for any code of the form that reads the flag.
                ChargementEnCours = True

                'Mets en forme le spread des couleurs
                FPS_COLOR_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("Altetra", Constantes.K_COLOR_SPREAD_BACKCOLOR, Constantes.K_COLOR_SPREAD_CELLBACKCOLOR, Constantes.K_COLOR_SPREAD_CELLFORECOLOR, Constantes.K_COLOR_SPREAD_GRIDLINECOLOR, FarPoint.Win.Spread.GridLines.Vertical, Constantes.K_COLOR_SPREAD_HEADERBACKCOLOR, Constantes.K_COLOR_SPREAD_HEADERFORECOLOR, Constantes.K_COLOR_SPREAD_SELECTIONBACKCOLOR, Constantes.K_COLOR_SPREAD_SELECTIONFORECOLOR, Constantes.K_COLOR_SPREAD_EVENROWBACKCOLOR, Constantes.K_COLOR_SPREAD_ODDROWBACKCOLOR, False, False, True, True, True)
                ' Every skin is rebuilt from the Constantes fields just updated, so the new colour
                ' shows at once on the colour sheet, the personal data sheet and the preferences
                ' sheet. A personal data sheet without child relations takes the same flat skin;
                ' one with child relations is styled by MiseEnFormeSpreadHierarchique instead.
                If FPS_PERSONNAL_DATA_Sheet1.ChildRelationCount = 0 Then
                    FPS_PERSONNAL_DATA_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("Altetra", Constantes.K_COLOR_SPREAD_BACKCOLOR, Constantes.K_COLOR_SPREAD_CELLBACKCOLOR, Constantes.K_COLOR_SPREAD_CELLFORECOLOR, Constantes.K_COLOR_SPREAD_GRIDLINECOLOR, FarPoint.Win.Spread.GridLines.Vertical, Constantes.K_COLOR_SPREAD_HEADERBACKCOLOR, Constantes.K_COLOR_SPREAD_HEADERFORECOLOR, Constantes.K_COLOR_SPREAD_SELECTIONBACKCOLOR, Constantes.K_COLOR_SPREAD_SELECTIONFORECOLOR, Constantes.K_COLOR_SPREAD_EVENROWBACKCOLOR, Constantes.K_COLOR_SPREAD_ODDROWBACKCOLOR, False, False, True, True, True)
                Else : MiseEnFormeSpreadHierarchique()
                End If
                ' The preferences sheet always gets the flat skin, whatever the shape of the
                ' personal data sheet.
                FPS_PREFVARIOUS_Sheet1.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("Altetra", Constantes.K_COLOR_SPREAD_BACKCOLOR, Constantes.K_COLOR_SPREAD_CELLBACKCOLOR, Constantes.K_COLOR_SPREAD_CELLFORECOLOR, Constantes.K_COLOR_SPREAD_GRIDLINECOLOR, FarPoint.Win.Spread.GridLines.Vertical, Constantes.K_COLOR_SPREAD_HEADERBACKCOLOR, Constantes.K_COLOR_SPREAD_HEADERFORECOLOR, Constantes.K_COLOR_SPREAD_SELECTIONBACKCOLOR, Constantes.K_COLOR_SPREAD_SELECTIONFORECOLOR, Constantes.K_COLOR_SPREAD_EVENROWBACKCOLOR, Constantes.K_COLOR_SPREAD_ODDROWBACKCOLOR, False, False, True, True, True)

                ' This runs on every accepted colour, not only for the MENU node. The form must be
                ' an MDI child whose MdiParent is the MDI form; otherwise the cast or the read of
                ' MenuExtender1 throws.
                InitMenuExtender(CType(Me.MdiParent, MDI).MenuExtender1)

                ChargementEnCours = False

                ' Marks unsaved colour changes. TRV_COLOR_BeforeSelect saves them and clears the
                ' flag when the user moves to another node.
                ChangementCouleur = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs after a tree node is chosen and reloads the colour sheet for that node's category.
    ''' DebutAttente and FinAttente bracket the load, and the Catch takes every exception, so
    ''' FinAttente is reached whether the load succeeds or fails.
    ''' </summary>
    Private Sub TRV_COLOR_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TRV_COLOR.AfterSelect
        DebutAttente()

        ' Shows the colour sheet in place of the message label; the sheet stays visible even if
        ' the load below fails.
        FPS_COLOR.Visible = True
        LBL_COLOR_MESSAGE.Visible = False

        Try
            'Récupère la liste des couleurs de l'élément selectionné
            Dim dsColors As DataSet = webPersonnalData.getListeColors(TRV_COLOR.SelectedNode.Tag, User.IDUser)
            ' Rows come from the web service for the node tag and the current user. NOM arrives as
            ' a resource key and is overwritten in place with its translated text before binding.
            ' This is why every comparison below, and in FPS_COLOR_CellClick, uses
            ' ressource.GetString. An empty table binds an empty sheet and skips every loop.
            For cpt0 As Integer = 0 To dsColors.Tables(0).Rows.Count - 1
                dsColors.Tables(0).Rows(cpt0).Item("NOM") = ressource.GetString(dsColors.Tables(0).Rows(cpt0).Item("NOM"))
            Next
            ' Binding fills the sheet rows in table order, and the loops below rely on that:
            ' dataset row cpt is painted at sheet row cpt.
            FPS_COLOR_Sheet1.DataSource = dsColors

            ' Colours are not read from the dataset. Each row's colour cell is painted from the
            ' Constantes field matching its translated name, so the sheet shows the values
            ' currently in use, including ones changed earlier without saving. Rows whose name
            ' matches no case get no back colour from this code.
            Select Case TRV_COLOR.SelectedNode.Tag
                Case "SPREAD"
                    For cpt As Integer = 0 To dsColors.Tables(0).Rows.Count - 1
                        Select Case dsColors.Tables(0).Rows(cpt).Item("NOM")
                            Case ressource.GetString("Color_SpreadBackColor")
                                FPS_COLOR_Sheet1.Cells(cpt, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor = Constantes.K_COLOR_SPREAD_BACKCOLOR
                            Case ressource.GetString("Color_CellBackColor")
                                FPS_COLOR_Sheet1.Cells(cpt, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor = Constantes.K_COLOR_SPREAD_CELLBACKCOLOR
                            Case ressource.GetString("Color_CellForeColor")
                                FPS_COLOR_Sheet1.Cells(cpt, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor = Constantes.K_COLOR_SPREAD_CELLFORECOLOR
                            Case ressource.GetString("Color_GridLineColor")
                                FPS_COLOR_Sheet1.Cells(cpt, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor = Constantes.K_COLOR_SPREAD_GRIDLINECOLOR
                            Case ressource.GetString("Color_HeaderBackColor")
                                FPS_COLOR_Sheet1.Cells(cpt, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor = Constantes.K_COLOR_SPREAD_HEADERBACKCOLOR
                            Case ressource.GetString("Color_HeaderForeColor")
                                FPS_COLOR_Sheet1.Cells(cpt, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor = Constantes.K_COLOR_SPREAD_HEADERFORECOLOR
                            Case ressource.GetString("Color_SelectionBackColor")
                                FPS_COLOR_Sheet1.Cells(cpt, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor = Constantes.K_COLOR_SPREAD_SELECTIONBACKCOLOR
                            Case ressource.GetString("Color_SelectionForeColor")
                                FPS_COLOR_Sheet1.Cells(cpt, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor = Constantes.K_COLOR_SPREAD_SELECTIONFORECOLOR
                            Case ressource.GetString("Color_EvenRowBackColor")
                                FPS_COLOR_Sheet1.Cells(cpt, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor = Constantes.K_COLOR_SPREAD_EVENROWBACKCOLOR
                            Case ressource.GetString("Color_OddRowBackColor")
                                FPS_COLOR_Sheet1.Cells(cpt, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor = Constantes.K_COLOR_SPREAD_ODDROWBACKCOLOR
                            Case ressource.GetString("Color_MainRowBackColor")
                                FPS_COLOR_Sheet1.Cells(cpt, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor = Constantes.K_COLOR_SPREAD_MAINROWBACKCOLOR
                            Case ressource.GetString("Color_MainPNRowBackColor")
                                FPS_COLOR_Sheet1.Cells(cpt, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor = Constantes.K_COLOR_SPREAD_MAINPNROWBACKCOLOR
                            Case ressource.GetString("Color_AlternateRowBackColor")
                                FPS_COLOR_Sheet1.Cells(cpt, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor = Constantes.K_COLOR_SPREAD_ALTERNATEROWBACKCOLOR
                        End Select
                    Next

                ' Same mapping for the nine menu colours, each painted from its Constantes menu
                ' field.
                Case "MENU"
                    For cpt As Integer = 0 To dsColors.Tables(0).Rows.Count - 1
                        Select Case dsColors.Tables(0).Rows(cpt).Item("NOM")
                            Case ressource.GetString("Color_FocusColor1")
                                FPS_COLOR_Sheet1.Cells(cpt, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor = Constantes.K_COLOR_MENU_FOCUSCOLOR1
                            Case ressource.GetString("Color_FocusColor2")
                                FPS_COLOR_Sheet1.Cells(cpt, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor = Constantes.K_COLOR_MENU_FOCUSCOLOR2
                            Case ressource.GetString("Color_BackColor1")
                                FPS_COLOR_Sheet1.Cells(cpt, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor = Constantes.K_COLOR_MENU_BACKCOLOR1
                            Case ressource.GetString("Color_BackColor2")
                                FPS_COLOR_Sheet1.Cells(cpt, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor = Constantes.K_COLOR_MENU_BACKCOLOR2
                            Case ressource.GetString("Color_SideBarColor1")
                                FPS_COLOR_Sheet1.Cells(cpt, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor = Constantes.K_COLOR_MENU_SIDEBARCOLOR1
                            Case ressource.GetString("Color_SideBarColor2")
                                FPS_COLOR_Sheet1.Cells(cpt, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor = Constantes.K_COLOR_MENU_SIDEBARCOLOR2
                            Case ressource.GetString("Color_FocusBorderColor")
                                FPS_COLOR_Sheet1.Cells(cpt, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor = Constantes.K_COLOR_MENU_FOCUSBORDERCOLOR
                            Case ressource.GetString("Color_FontColorOnSelected")
                                FPS_COLOR_Sheet1.Cells(cpt, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor = Constantes.K_COLOR_MENU_FONTCOLORONSELECTED
                            Case ressource.GetString("Color_FontColor")
                                FPS_COLOR_Sheet1.Cells(cpt, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor = Constantes.K_COLOR_MENU_FONTCOLOR
                        End Select
                    Next

                ' Same mapping for the four form mode colours.
                Case "FORM"
                    For cpt As Integer = 0 To dsColors.Tables(0).Rows.Count - 1
                        Select Case dsColors.Tables(0).Rows(cpt).Item("NOM")
                            Case ressource.GetString("Color_ViewMode")
                                FPS_COLOR_Sheet1.Cells(cpt, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor = Constantes.K_COLOR_FORM_VIEWMODE
                            Case ressource.GetString("Color_ModificationMode")
                                FPS_COLOR_Sheet1.Cells(cpt, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor = Constantes.K_COLOR_FORM_MODIFICATIONMODE
                            Case ressource.GetString("Color_CreationMode")
                                FPS_COLOR_Sheet1.Cells(cpt, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor = Constantes.K_COLOR_FORM_CREATIONMODE
                            Case ressource.GetString("Color_CompulsoryField")
                                FPS_COLOR_Sheet1.Cells(cpt, FPS_COL_PERSONNALDATA_COLOR_COLOR).BackColor = Constantes.K_COLOR_FORM_COMPULSORYFIELD
                        End Select
                    Next
            End Select

        Catch ex As Exception
            ' Any failure, from the web service call through the painting, is shown in FRM_Erreur
            ' with the message and stack trace. The dialog is modal and is disposed as soon as it
            ' closes. Rows painted before the failure keep their colours.
            Dim FenErreur As New FRM_Erreur(ressource.GetString("Error_GettingPersonnalData"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PersonnalData"), FRM_Erreur.MessageErreurIcone.Error)
            FenErreur.ShowDialog()
            FenErreur.Dispose()
        End Try

        ' Ends the wait state started at the top of the handler, after either the successful load
        ' or the error dialog.
        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Fires before the selection moves, so pending changes are saved while FPS_COLOR still holds
    ''' the rows of the node being left. TRV_COLOR_AfterSelect then rebinds the sheet to the new
    ''' node.
    ''' </summary>
    Private Sub TRV_COLOR_BeforeSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TRV_COLOR.BeforeSelect
        ' Ends any cell edit in progress before the sheet is saved and then rebound by the
        ' selection change.
        FPS_COLOR.EditMode = False

        ' Saving happens only when FPS_COLOR_CellClick has recorded an accepted colour. Clearing
        ' the flag afterwards stops the next node switch from saving again unless a new colour is
        ' picked.
        If ChangementCouleur Then
            DebutAttente()
            ' The save runs inside its own wait state, separate from the one TRV_COLOR_AfterSelect
            ' opens for the reload that follows.
            EnregistreChangementCouleurs()
            ChangementCouleur = False
            FinAttente(False)
        End If
    End Sub

#End Region
End Class
