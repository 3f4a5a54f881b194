' Handles user actions on the quotation form's grid: checkbox and button clicks on part-number
' rows, sheet-tab switches, context-menu commands and edits on the comment sheet. Each part row
' finds its quotation line through a hidden index column that is used as the key into
' Quotation.Lignes. Changes are written onto that CLigneDevisClient, its entry in EtatsLignes or
' EtatsCommentaires is set to Etat.Change, and SetChangement is called. On the comment sheet, a
' row whose line-index cell is empty belongs to the nearest row above it that has one. Child
' windows are added to FenetresEnfants only when their open call returns true.
Imports TalvoVia
Imports SPM_Core
Imports System.Data

Partial Public Class FRM_QUOTATION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument
    Implements I_Document_InfosAble


#Region "Attributs"

#End Region

#Region "Evenements"
    ''' <summary>
    ''' There are three independent parts: the selection checkbox on the "PN" sheet, the cost and
    ''' certification buttons, and a Ctrl-click fill that applies only to the comment sheet.
    ''' </summary>
    Private Sub FPS_PN_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_PN.ButtonClicked

        ' The sheet-name test makes sure only the part sheet's selection column updates the line's
        ' Selection flag; checkboxes on other sheets skip this.
        If TypeOf e.EditingControl Is FarPoint.Win.FpCheckBox And FPS_PN.ActiveSheet.SheetName = "PN" Then 'Mise à jour de la base pour ce qui est de la sélection
            If e.Column = SAVE_FPS_COL_QUOTATION_PN_SELECTION Then

                CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Selection = FPS_PN.ActiveSheet.Cells(e.Row, e.Column).Value
                EtatsLignes(FPS_PN.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value) = Module1.Etat.Change
                SetChangement()

            End If

        ElseIf TypeOf e.EditingControl Is FarPoint.Win.FpButton Then

            Select Case e.Column

                Case SAVE_FPS_COL_QUOTATION_PN_COSTS_BUTTON 'Frais
                    ' The cost form gets exchange rates taken at the rate date stored on the line.
                    Dim cDevise As Date = CType(Me.Quotation.Lignes(Me.FPS_PN.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).m_ExchangeRateDate
                    Dim tableCurrencies As DataTable = SPM.Module1.getExchangeRates(cDevise.ToShortDateString)
                    Dim FRM As FRM_Cost = New FRM_Cost(CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).IDDeviseAchat, FPS_PN.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_QUOTATION_PN_PURCHASEUNITPRICE_CURRENCY).Text, tableCurrencies)
                    FRM.FenetreParent = Me
                    FRM.MdiParent = Me.MdiParent
                    ' The row and sheet index are given to the cost form so it knows which grid
                    ' row it was opened from.
                    FRM.GetSetIndexLigne = e.Row
                    FRM.GetSetIndexSheetView = Me.FPS_PN.ActiveSheetIndex
                    FRM.Mode = ModeOuverture
                    ' Existing costs are passed only when the line already has some, so a line
                    ' with no costs opens the form without them.
                    If CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Frais IsNot Nothing Then
                        FRM.GetSetFrais = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Frais
                    End If
                    ' The cost form is not modal, so its result comes back through the Closing
                    ' handler and not through a return value.
                    AddHandler FRM.Closing, AddressOf FRM_Cost_Closing
                    If FRM.open Then FenetresEnfants.Add(FRM)

                Case SAVE_FPS_COL_QUOTATION_PN_CERTIFICATION_BUTTON 'Certification
                    Dim listeCertif As CCertGroupe = CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Certif
                    ' When a line has no certification group, a new one is built with a single
                    ' CCert flagged isFromOtherTable, so the dialog always has an entry to edit.
                    If listeCertif Is Nothing Then
                        listeCertif = New CCertGroupe
                        Dim monCertifClient As CCert = New CCert
                        monCertifClient.isFromOtherTable = True
                        listeCertif.addCertifVendor(monCertifClient)
                    End If


                    ' The same index -1 is used to read here and to write back in replaceCertif,
                    ' so the edited certificate replaces the entry it was read from.
                    Dim monCert As CCert = listeCertif.certif(-1)
                    Dim monFrmCert As New frm_certifs(monCert, ModeOuverture, False)

                    ' On OK, a copy of the dialog's certificate is stored, the group is attached
                    ' to the line and the line is marked changed. On cancel, nothing is attached,
                    ' including a group that was just built above.
                    If monFrmCert.ShowDialog = DialogResult.OK Then
                        listeCertif.replaceCertif(-1, monFrmCert.Certif.Copy)
                        CType(Quotation.Lignes(FPS_PN.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value), CLigneDevisClient).Certif = listeCertif
                        EtatsLignes(FPS_PN.ActiveSheet.Cells(e.Row, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value) = Module1.Etat.Change
                        SetChangement()
                    End If
                    monFrmCert.Dispose()
                    ' The certification display is refreshed whether the dialog was accepted or
                    ' cancelled.
                    AfficheCertifications(FPS_PN.ActiveSheetIndex, e.Row)
            End Select


        End If

        ' Ctrl-clicking a checkbox on the comment sheet sets that column to True on every row.
        If Me.FPS_PN.ActiveSheet Is Me.FPS_PN_Sheet2 AndAlso My.Computer.Keyboard.CtrlKeyDown AndAlso TypeOf e.EditingControl Is FarPoint.Win.FpCheckBox Then

            ' m_already blocks a nested call from starting the fill again while the loop is still
            ' writing cells.
            If m_already Then Return
            m_already = True
            For i As Integer = 0 To FPS_PN_Sheet2.RowCount - 1
                FPS_PN_Sheet2.Cells(i, e.Column).Value = True
            Next
            m_already = False

        End If

    End Sub
    Private Sub CTXMNU_QUOTATION_VIEW_PN_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CTXMNU_QUOTATION_VIEW_PN.Click, CTXMNU_KIT_VIEW_PN.Click

        Dim FRM As New FRM_PN
        ' The part ID comes from the active row of whichever sheet is active, and the part form
        ' opens read-only.
        FRM.IDPN = FPS_PN.ActiveSheet.Cells(FPS_PN.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_QUOTATION_PN_IDPN).Value
        FRM.Mode = SPM_Core.Module1.ModeOuverture.Consultation
        FRM.MdiParent = Me.MdiParent
        FRM.FenetreParent = Me
        If FRM.open Then FenetresEnfants.Add(FRM)

    End Sub
    ''' <summary>
    ''' The list allows extended selection and receives the site chosen in CBX_SITE. The chosen
    ''' parts are handled by FRM_LISTE_PN_Select through BoutonSelectClick.
    ''' </summary>
    Private Sub CTXMNU_QUOTATION_ADD_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CTXMNU_QUOTATION_SEARCH_ADDPN.Click

        Dim listePN As FRM_Liste

        'Appel de la liste des PN depuis le contextMenu 28/01/2015
        listePN = New FRM_Liste(New SPM.FRM_Liste.Liste With {.TypeListe = SPM.FRM_Liste.TypeListe.ListePN}, True, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, CBX_SITE.SelectedValue, True, False, False)

        listePN.MdiParent = Me.MdiParent
        listePN.FenetreParent = Me
        AddHandler listePN.BoutonSelectClick, AddressOf FRM_LISTE_PN_Select
        If listePN.Open Then Me.FenetresEnfants.Add(listePN)

    End Sub
    ''' <summary>
    ''' Three menu items share this handler. Removal always acts on the sheet that is active.
    ''' </summary>
    Private Sub CTXMNU_QUOTATION_REMOVE_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CTXMNU_QUOTATION_REMOVE.Click, CTXMNU_KIT_REMOVE.Click, CTXMNU_QUOTATION_UNKNOWNPN_REMOVE.Click

        RemovePNQuotation(FPS_PN.ActiveSheet, True)

    End Sub
    ''' <summary>
    ''' Tab 0 rebuilds the part menu from the current selection, with -1 meaning no specific row.
    ''' Tab 1 switches to the comment menu. Any other tab uses the kit menu.
    ''' </summary>
    Private Sub FPS_PN_SheetTabClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetTabClickEventArgs) Handles FPS_PN.SheetTabClick

        Select Case e.SheetTabIndex
            Case 0
                UpdateContextMenuFromSelection(e.SheetTabIndex, -1)
            Case 1
                FPS_PN.ContextMenu = CTXMNU_COMMENT
                If RefreshComment Then
                    ' ChargementEnCours stays set during the reload so FPS_PN_Sheet2_CellChanged
                    ' ignores the cells the reload writes. Print settings are saved before the
                    ' comments are redrawn and shown again afterwards.
                    ChargementEnCours = True
                    EnregistrementParametresImpression()
                    AfficheCommentaires(False)
                    AfficheParametresImpression()
                    ChargementEnCours = False
                End If
            Case Else
                FPS_PN.ContextMenu = CTXMNU_KIT
        End Select

    End Sub
#End Region

#Region "Menus Commentaires"
    Private Sub CTXMNU_COMMENT_ADD_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CTXMNU_COMMENT_ADD.Click

        ' The flag is set so that cells filled in by the insertion are not taken as user edits.
        ChargementEnCours = True
        AjouterCommentaire(Me.FPS_PN_Sheet2.ActiveRowIndex)
        ChargementEnCours = False

    End Sub
    Private Sub CTXMNU_COMMENT_REMOVE_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CTXMNU_COMMENT_REMOVE.Click

        Dim indexLigne As Integer
        Dim i As Integer = Me.FPS_PN_Sheet2.ActiveRowIndex
        ' The search walks upward to the head row of the comment block, which holds the quotation
        ' line index.
        While Me.FPS_PN_Sheet2.Cells(i, Constantes.FPS_COL_QUOTATION_COMMENT_PN_INDEXLIGNE).Text = ""
            i -= 1
        End While
        indexLigne = Me.FPS_PN_Sheet2.Cells(i, Constantes.FPS_COL_QUOTATION_COMMENT_PN_INDEXLIGNE).Value
        ' When the deleted row is not the last one, the ranks of the rows that follow are shifted
        ' down in both the grid and the model. For example, deleting rank 2 from ranks 1–4 turns 3
        ' and 4 into 2 and 3. The loop stops at the first row with an empty rank or at the last
        ' row.
        If Me.FPS_PN_Sheet2.ActiveRowIndex <> Me.FPS_PN_Sheet2.RowCount - 1 Then
            Dim j As Integer = Me.FPS_PN_Sheet2.ActiveRowIndex + 1
            Dim rangPrecedent As Integer = Me.FPS_PN_Sheet2.Cells(Me.FPS_PN_Sheet2.ActiveRowIndex, Constantes.FPS_COL_QUOTATION_COMMENT_PN_RANG).Value
            While Me.FPS_PN_Sheet2.Cells(j, Constantes.FPS_COL_QUOTATION_COMMENT_PN_RANG).Value <> Nothing
                Me.FPS_PN_Sheet2.Cells(j, Constantes.FPS_COL_QUOTATION_COMMENT_PN_RANG).Value -= 1
                CType(Quotation.Lignes(indexLigne), CLigneDevisClient).Commentaires(FPS_PN_Sheet2.Cells(j, Constantes.FPS_COL_QUOTATION_COMMENT_PN_INDEXCOM).Value).Rang = CType(Quotation.Lignes(indexLigne), CLigneDevisClient).Commentaires(FPS_PN_Sheet2.Cells(j, Constantes.FPS_COL_QUOTATION_COMMENT_PN_INDEXCOM).Value).Rang - 1
                Me.EtatsCommentaires(indexLigne)(Me.FPS_PN_Sheet2.Cells(j, Constantes.FPS_COL_QUOTATION_COMMENT_PN_INDEXCOM).Value) = Module1.Etat.Change
                If j <> Me.FPS_PN_Sheet2.RowCount - 1 Then
                    j += 1
                Else
                    Exit While
                End If
            End While
        End If
        ' The model is updated before the grid row is removed, because the comment index is read
        ' from the active row, which would otherwise be gone.
        Me.SupprimerCommentaire(Me.FPS_PN_Sheet2.Cells(i, Constantes.FPS_COL_QUOTATION_COMMENT_PN_INDEXLIGNE).Value, Me.FPS_PN_Sheet2.Cells(Me.FPS_PN_Sheet2.ActiveRowIndex, Constantes.FPS_COL_QUOTATION_COMMENT_PN_INDEXCOM).Value)
        Me.FPS_PN_Sheet2.Rows(Me.FPS_PN_Sheet2.ActiveRowIndex).Remove()
        ' The removed row is no longer under the cursor, so the remove item is disabled until
        ' another row is chosen.
        If Me.CTXMNU_COMMENT_REMOVE.Visible Then
            Me.CTXMNU_COMMENT_REMOVE.Enabled = False
        End If

    End Sub
    Private Sub FPS_PN_Sheet2_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_PN_Sheet2.CellChanged

        ' Only user edits to the comment text column are pushed into the model. Both the comment
        ' and its line are marked changed, and ChangementQuotation is set.
        If Not ChargementEnCours And e.Column = Constantes.FPS_COL_QUOTATION_COMMENT_PN_PN Then

            Dim indexLigne As Integer
            Dim i As Integer = e.Row
            While Me.FPS_PN_Sheet2.Cells(i, Constantes.FPS_COL_QUOTATION_COMMENT_PN_INDEXLIGNE).Text = ""
                i -= 1
            End While
            indexLigne = Me.FPS_PN_Sheet2.Cells(i, Constantes.FPS_COL_QUOTATION_COMMENT_PN_INDEXLIGNE).Value
            CType(Quotation.Lignes(indexLigne), CLigneDevisClient).Commentaires(FPS_PN_Sheet2.Cells(e.Row, Constantes.FPS_COL_QUOTATION_COMMENT_PN_INDEXCOM).Value).valeur = CStr(FPS_PN_Sheet2.Cells(e.Row, Constantes.FPS_COL_QUOTATION_COMMENT_PN_PN).Value)
            Me.EtatsCommentaires(indexLigne)(Me.FPS_PN_Sheet2.Cells(e.Row, Constantes.FPS_COL_QUOTATION_COMMENT_PN_INDEXCOM).Value) = Module1.Etat.Change
            Me.EtatsLignes(indexLigne) = Module1.Etat.Change
            Me.ChangementQuotation = True
            SetChangement()

        End If

    End Sub
#End Region

#Region "Requisition"
    Private Sub CTXMNU_QUOTATION_VIEW_REQ_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CTXMNU_QUOTATION_VIEW_REQ.Click

        Dim FRM As FRM_REQUISITION
        FRM = New FRM_REQUISITION
        FRM.Mode = SPM_Core.Module1.ModeOuverture.Consultation
        ' The requisition linked to the active row's line opens read-only. It is not added to
        ' FenetresEnfants, unlike the other child windows.
        FRM.IDRequisition = CType(Quotation.Lignes(CInt(FPS_PN.ActiveSheet.Cells(FPS_PN.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)), CLigneDevisClient).IDRequisition
        FRM.MdiParent = Me.MdiParent
        FRM.open()

    End Sub
#End Region

#Region "Fonctions"

#End Region

End Class
