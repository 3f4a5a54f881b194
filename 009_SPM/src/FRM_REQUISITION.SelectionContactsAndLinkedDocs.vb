' Drives the right-click menus and the linked grids of the requisition window. A selection change
' on the main spread counts the selected rows and checks whether the active line is grouped or
' tied to a PO, then enables menu items according to the sheet and the opening mode. The contact
' grid keeps Requisition.Contact and EtatsContacts in step with its rows, each row pointing back
' to its entry through its INDEX column. The delivery, PO and invoice grids share SelectLigneDoc
' and NbLignesSelectionnees. In each of them a right-click, double-click, Enter or selection
' change routes to one View handler, which opens the linked document as a child window.
Imports System.Web
Imports System.ComponentModel

Imports System.Windows
Imports System.Windows.Controls

Imports System.Windows.Forms.Integration
Imports System.Drawing.Design
Imports System.Web.HttpUtility
Imports System.Web.HttpServerUtility
Imports System.Windows.Markup


Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Imports TalvoVia

Imports SPM_Core
Imports SPM_Core.Module1

Imports SPMStatus_Library

Partial Public Class FRM_REQUISITION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument
    Implements I_Document_InfosAble

#Region "Variables Globales"


#End Region

    Private Sub FPS_REQUISITION_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_REQUISITION.SelectionChanged
        ' NbLigneCom is the sum of RowCount over every selection range, so two ranges of 2 and 3
        ' rows give 5. Every branch below tests it against 0, 1 or more than 1 rather than looking
        ' at which rows are selected.
        Dim NbLigneCom As Integer = 0


        ' The three flags are set only when exactly one line is selected. LigneGroupee marks a
        ' grouped line, IsLigneDeadlinePO a PO-linked supplier line, and IsLigneSynchroPO such a
        ' line that is also out of sync. The two PO flags later drive Delete PO and Synchronize PO
        ' in edit mode.
        Dim LigneGroupee As Boolean = False
        Dim IsLigneDeadlinePO As Boolean = False
        Dim IsLigneSynchroPO As Boolean = False


        Dim i, j, k, l, Ind, r As Integer
        Dim FPS As FpSpread
        Dim FPSheet As SheetView
        Dim Mode As SPM_Core.Module1.ModeOuverture

        ' A range whose RowCount is -1 spans whole columns. It is replaced by an explicit
        ' selection of every row and column, so the count loop below adds a real number of rows
        ' instead of -1.
        If (e.Range Is Nothing = False) AndAlso (e.Range.RowCount = -1) Then
            FPS_REQUISITION.ActiveSheet.ClearSelection()
            FPS_REQUISITION.ActiveSheet.AddSelection(0, 0, FPS_REQUISITION.ActiveSheet.Rows.Count, FPS_REQUISITION.ActiveSheet.ColumnCount)
        End If

        'Calcul du nombre de lignes sélectionnées
        For r = 0 To FPS_REQUISITION.ActiveSheet.GetSelections.GetUpperBound(0)
            NbLigneCom = NbLigneCom + FPS_REQUISITION.ActiveSheet.GetSelections(r).RowCount
        Next

        ' The origin item applies only on the requisition sheet with one line selected. A positive
        ' IDTIERSORIGIN value on the active row lets m_OutilsGestionMenuContextOrigin rebuild the
        ' item for that id and for the stock part of the line found through the INDEX column.
        ' Otherwise the item stays shown but greyed.
        If FPS_REQUISITION.ActiveSheetIndex = 0 And NbLigneCom = 1 Then
            l = CInt(FPS_REQUISITION.ActiveSheet.Cells(FPS_REQUISITION.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_REQUISITION_PN_IDTIERSORIGIN).Value)
            If l > 0 Then
                m_OutilsGestionMenuContextOrigin.UpdateMenuContext(CTXMNU_REQUISITION_VIEW_ORIGIN, l, Requisition.Lignes(CInt(FPS_REQUISITION.ActiveSheet.Cells(FPS_REQUISITION.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value)).PNDuStock)
            Else
                CTXMNU_REQUISITION_VIEW_ORIGIN.Enabled = False
                CTXMNU_REQUISITION_VIEW_ORIGIN.Visible = True
            End If
            ' A line carrying a kit work order re-enables the item even when it has no origin id.
            ' A negative GetDataIndex result skips this check, so the item keeps the state set
            ' just above.
            l = CInt(Me.GetDataIndex(FPS_REQUISITION_Sheet1.ActiveRowIndex))
            If l >= 0 Then
                If Requisition.Lignes(l).IDKIT_WorkOrder > 0 Then
                    CTXMNU_REQUISITION_VIEW_ORIGIN.Enabled = True
                End If
            End If
        Else
            ' On other sheets, or with zero or several rows selected, the origin item is both
            ' disabled and hidden.
            CTXMNU_REQUISITION_VIEW_ORIGIN.Enabled = False
            CTXMNU_REQUISITION_VIEW_ORIGIN.Visible = False
        End If

        If NbLigneCom = 1 Then
            'L'utilisateur sélectionne une seule ligne
            'c'est le cas de la sélection par défaut

            LigneGroupee = Me.LigneGroupe(FPS_REQUISITION.ActiveSheet.ActiveRowIndex, FPS_REQUISITION.ActiveSheet)

            ' A grouped line maps to no single Lignes entry, so PO state is read only for an
            ' ungrouped one. While Changement is True, neither PO flag is set, so Delete PO and
            ' Synchronize PO stay off until the pending changes are dealt with.
            If Not LigneGroupee Then
                'Récupération de l'index de l'item cliqué
                Ind = Me.GetIndex(FPS_REQUISITION.ActiveSheet.ActiveRowIndex, FPS_REQUISITION.ActiveSheet)

                'Cas d'une ligne Liées PO ==> Défauts/Manques/Synchro/Comments
                If Changement = False AndAlso Requisition.Lignes(Ind).LienLgnPO AndAlso IsLigneFournisseur(Ind) Then
                    IsLigneDeadlinePO = True
                    If IsLigneFournisseurEtDesynchro(Ind) Then
                        IsLigneSynchroPO = True
                    End If
                End If
            End If

        End If

        '------------------------------------------
        'Gestion du composant click droit
        Mode = ModeOuverture


        ' In ReadOnly mode, single-line view items and part-number copy stay usable, and the items
        ' that alter the requisition are switched off. Most items are touched only when Visible,
        ' so hidden items keep whatever state they had.
        If Mode = SPM_Core.Module1.ModeOuverture.[ReadOnly] Then

            Select Case FPS_REQUISITION.ActiveSheetIndex

                Case 0 'Onglet Requisition
                    If NbLigneCom = 1 Then
                        If CTXMNU_REQUISITION_VIEW.Visible = True Then
                            CTXMNU_REQUISITION_VIEW.Enabled = True
                        End If
                        If CTXMNU_REQUISITION_VIEW_INFOS.Visible = True Then
                            CTXMNU_REQUISITION_VIEW_INFOS.Enabled = True
                        End If
                        If CTXMNU_REQUISITION_VIEW_PN.Visible = True Then
                            CTXMNU_REQUISITION_VIEW_PN.Enabled = True
                        End If
                        If CTXMNU_REQUISITION_VIEW_QUOT.Visible = True Then
                            ' View quotation needs an ungrouped line whose Lignes entry, reached
                            ' through the INDEX column, has a non-zero IDQuotation. The AndAlso
                            ' stops the Lignes lookup for grouped rows.
                            CTXMNU_REQUISITION_VIEW_QUOT.Enabled = (Not Me.LigneGroupe(FPS_REQUISITION_Sheet1.ActiveRowIndex, FPS_REQUISITION_Sheet1) AndAlso Requisition.Lignes(CInt(FPS_REQUISITION.ActiveSheet.Cells(FPS_REQUISITION_Sheet1.ActiveRowIndex, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value)).IDQuotation <> 0)
                        End If
                        ' The exchange-rate date item needs a single ungrouped line. In every
                        ' other case it is disabled, even when hidden, since the Else branch has
                        ' no Visible test.
                        If CTXMNU_REQUISITION_EXCHRATEDATE.Visible = True And Not LigneGroupee Then
                            CTXMNU_REQUISITION_EXCHRATEDATE.Enabled = True
                        Else
                            CTXMNU_REQUISITION_EXCHRATEDATE.Enabled = False
                        End If
                    Else
                        If CTXMNU_REQUISITION_VIEW.Visible = True Then
                            CTXMNU_REQUISITION_VIEW.Enabled = False
                        End If
                        If CTXMNU_REQUISITION_VIEW_INFOS.Visible = True Then
                            CTXMNU_REQUISITION_VIEW_INFOS.Enabled = False
                        End If
                        If CTXMNU_REQUISITION_VIEW_PN.Visible = True Then
                            CTXMNU_REQUISITION_VIEW_PN.Enabled = False
                        End If
                        If CTXMNU_REQUISITION_VIEW_QUOT.Visible = True Then
                            CTXMNU_REQUISITION_VIEW_QUOT.Enabled = False
                        End If
                        If CTXMNU_REQUISITION_EXCHRATEDATE.Visible = True Then
                            CTXMNU_REQUISITION_EXCHRATEDATE.Enabled = False
                        End If
                    End If
                    '----------------------------------------
                    If CTXMNU_REQUISITION_SYNCHRONIZE_PO.Visible Then
                        CTXMNU_REQUISITION_SYNCHRONIZE_PO.Enabled = False
                    End If

                    '----------------------------------------
                    If CTXMNU_REQUISITION_DELETE_PO.Visible Then
                        CTXMNU_REQUISITION_DELETE_PO.Enabled = False
                    End If

                    If CTXMNU_REQUISITION_ADD.Visible Then
                        CTXMNU_REQUISITION_ADD.Enabled = False
                    End If
                    If CTXMNU_REQUISITION_REMOVE.Visible Then
                        CTXMNU_REQUISITION_REMOVE.Enabled = False
                    End If
                    If CTXMNU_REQUISITION_RFQ.Visible Then
                        CTXMNU_REQUISITION_RFQ.Enabled = False
                    End If
                    ' PN copy accepts any non-empty selection, one row or many. The PO, add,
                    ' remove and RFQ items above are off whatever the count.
                    If NbLigneCom > 0 Then
                        If CTXMNU_REQUISITION_PNCOPY.Visible Then
                            CTXMNU_REQUISITION_PNCOPY.Enabled = True
                        End If
                    Else
                        If CTXMNU_REQUISITION_PNCOPY.Visible Then
                            CTXMNU_REQUISITION_PNCOPY.Enabled = False
                        End If
                    End If
                ' On the comments sheet in read-only mode, adding and removing comments are both
                ' off whatever is selected.
                Case 1 'Onglet Comments
                    If CTXMNU_COMMENT_ADD.Visible Then
                        CTXMNU_COMMENT_ADD.Enabled = False
                    End If
                    If CTXMNU_COMMENT_REMOVE.Visible Then
                        CTXMNU_COMMENT_REMOVE.Enabled = False
                    End If
                ' On the kit sheet, the view items need exactly one selected row, while kit remove
                ' and RFQ are always off in read-only mode.
                Case Else 'Onglet Kit
                    If NbLigneCom = 1 Then
                        If CTXMNU_KIT_VIEW.Visible Then
                            CTXMNU_KIT_VIEW.Enabled = True
                        End If
                        If CTXMNU_KIT_VIEW_INFOS.Visible = True Then
                            CTXMNU_KIT_VIEW_INFOS.Enabled = True
                        End If
                        If CTXMNU_KIT_VIEW_PN.Visible Then
                            CTXMNU_KIT_VIEW_PN.Enabled = True
                        End If
                    Else
                        If CTXMNU_KIT_VIEW.Visible Then
                            CTXMNU_KIT_VIEW.Enabled = False
                        End If
                        If CTXMNU_KIT_VIEW_INFOS.Visible = True Then
                            CTXMNU_KIT_VIEW_INFOS.Enabled = False
                        End If
                        If CTXMNU_KIT_VIEW_PN.Visible Then
                            CTXMNU_KIT_VIEW_PN.Enabled = False
                        End If
                    End If

                    If CTXMNU_KIT_REMOVE.Visible Then
                        CTXMNU_KIT_REMOVE.Enabled = False
                    End If
                    If CTXMNU_KIT_RFQ.Visible Then
                        CTXMNU_KIT_RFQ.Enabled = False
                    End If
            End Select
        Else 'Pour le mode Edit
            ' Edit mode repeats the read-only rules for the view items and adds the items that
            ' change data. Each one's state depends on the selection count, the line flags
            ' computed above and m_InterSite.
            Select Case FPS_REQUISITION.ActiveSheetIndex

                Case 0 'Onglet Requisition
                    If NbLigneCom = 1 Then
                        If CTXMNU_REQUISITION_VIEW.Visible = True Then
                            CTXMNU_REQUISITION_VIEW.Enabled = True
                        End If
                        If CTXMNU_REQUISITION_VIEW_INFOS.Visible = True Then
                            CTXMNU_REQUISITION_VIEW_INFOS.Enabled = True
                        End If
                        If CTXMNU_REQUISITION_VIEW_PN.Visible = True Then
                            CTXMNU_REQUISITION_VIEW_PN.Enabled = True
                        End If
                        If CTXMNU_REQUISITION_VIEW_QUOT.Visible = True Then
                            ' As in read-only mode, the quotation item needs an ungrouped line
                            ' with a non-zero IDQuotation.
                            CTXMNU_REQUISITION_VIEW_QUOT.Enabled = (Not Me.LigneGroupe(FPS_REQUISITION_Sheet1.ActiveRowIndex, FPS_REQUISITION.ActiveSheet) AndAlso Requisition.Lignes(CInt(FPS_REQUISITION.ActiveSheet.Cells(FPS_REQUISITION_Sheet1.ActiveRowIndex, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value)).IDQuotation <> 0)
                        End If
                        ' For inter-site requisitions the kit data item is not touched here.
                        ' Otherwise it follows the KIT checkbox of the active row, enabled only
                        ' when that cell holds True.
                        If Not m_InterSite AndAlso CTXMNU_REQUISITION_INSERTKITDATA.Visible Then
                            CTXMNU_REQUISITION_INSERTKITDATA.Enabled = FPS_REQUISITION_Sheet1.Cells(FPS_REQUISITION_Sheet1.ActiveRowIndex, SAVE_FPS_COL_REQUISITION_PN_KIT).Value = True
                        End If
                        If CTXMNU_REQUISITION_EXCHRATEDATE.Visible = True And Not LigneGroupee Then
                            CTXMNU_REQUISITION_EXCHRATEDATE.Enabled = True
                        Else
                            CTXMNU_REQUISITION_EXCHRATEDATE.Enabled = False
                        End If
                        ' Synchronize PO needs the out-of-sync flag and Delete PO the PO-linked
                        ' flag. Both flags are False unless a single ungrouped supplier line is
                        ' selected with no pending change.
                        If CTXMNU_REQUISITION_SYNCHRONIZE_PO.Visible = True And IsLigneSynchroPO Then
                            CTXMNU_REQUISITION_SYNCHRONIZE_PO.Enabled = True
                        Else
                            CTXMNU_REQUISITION_SYNCHRONIZE_PO.Enabled = False
                        End If
                        If CTXMNU_REQUISITION_DELETE_PO.Visible = True And IsLigneDeadlinePO Then
                            CTXMNU_REQUISITION_DELETE_PO.Enabled = True
                        Else
                            CTXMNU_REQUISITION_DELETE_PO.Enabled = False
                        End If
                    Else
                        If CTXMNU_REQUISITION_VIEW.Visible Then
                            CTXMNU_REQUISITION_VIEW.Enabled = False
                        End If
                        If CTXMNU_REQUISITION_VIEW_INFOS.Visible = True Then
                            CTXMNU_REQUISITION_VIEW_INFOS.Enabled = False
                        End If
                        If CTXMNU_REQUISITION_VIEW_PN.Visible Then
                            CTXMNU_REQUISITION_VIEW_PN.Enabled = False
                        End If
                        If CTXMNU_REQUISITION_VIEW_QUOT.Visible = True Then
                            CTXMNU_REQUISITION_VIEW_QUOT.Enabled = False
                        End If
                        If CTXMNU_REQUISITION_INSERTKITDATA.Visible = True Then
                            CTXMNU_REQUISITION_INSERTKITDATA.Enabled = False
                        End If
                        If CTXMNU_REQUISITION_EXCHRATEDATE.Visible Then
                            CTXMNU_REQUISITION_EXCHRATEDATE.Enabled = False
                        End If
                        If CTXMNU_REQUISITION_SYNCHRONIZE_PO.Visible = True Then
                            CTXMNU_REQUISITION_SYNCHRONIZE_PO.Enabled = False
                        End If
                        If CTXMNU_REQUISITION_DELETE_PO.Visible = True Then
                            CTXMNU_REQUISITION_DELETE_PO.Enabled = False
                        End If
                    End If
                    ' Remove first depends only on m_InterSite. It is turned off again a few lines
                    ' below when nothing is selected, so an empty selection never leaves it
                    ' enabled.
                    If m_InterSite Then
                        If CTXMNU_REQUISITION_REMOVE.Visible Then
                            CTXMNU_REQUISITION_REMOVE.Enabled = False
                        End If
                    Else
                        If CTXMNU_REQUISITION_REMOVE.Visible Then
                            CTXMNU_REQUISITION_REMOVE.Enabled = True
                        End If
                    End If


                    ' PN copy and RFQ accept any non-empty selection, one row or many.
                    If NbLigneCom > 0 Then
                        If CTXMNU_REQUISITION_PNCOPY.Visible Then
                            CTXMNU_REQUISITION_PNCOPY.Enabled = True
                        End If

                        If CTXMNU_REQUISITION_RFQ.Visible Then
                            CTXMNU_REQUISITION_RFQ.Enabled = True
                        End If
                    Else
                        If CTXMNU_REQUISITION_PNCOPY.Visible Then
                            CTXMNU_REQUISITION_PNCOPY.Enabled = False
                        End If
                        If CTXMNU_REQUISITION_REMOVE.Visible Then
                            CTXMNU_REQUISITION_REMOVE.Enabled = False
                        End If
                        If CTXMNU_REQUISITION_RFQ.Visible Then
                            CTXMNU_REQUISITION_RFQ.Enabled = False
                        End If
                    End If
                Case 1 'Onglet Comments

                    ' Adding a comment is allowed with zero or one selected row. Remove also needs
                    ' a non-empty RANG cell on the active row, so a row without a rank cannot be
                    ' removed.
                    If NbLigneCom > 1 Then
                        If CTXMNU_COMMENT_ADD.Visible Then
                            CTXMNU_COMMENT_ADD.Enabled = False
                        End If
                        If CTXMNU_COMMENT_REMOVE.Visible Then
                            CTXMNU_COMMENT_REMOVE.Enabled = False
                        End If
                    Else
                        If CTXMNU_COMMENT_ADD.Visible Then
                            CTXMNU_COMMENT_ADD.Enabled = True
                        End If
                        If CTXMNU_COMMENT_REMOVE.Visible Then
                            CTXMNU_COMMENT_REMOVE.Enabled = Not (FPS_REQUISITION_Sheet2.Cells(FPS_REQUISITION_Sheet2.ActiveRowIndex, Constantes.FPS_COL_REQUISITION_COMMENT_PN_RANG).Text = "")
                        End If
                    End If

                Case Else 'Onglet Kit

                    ' Kit view items need exactly one selected row. Kit remove and RFQ below are
                    ' enabled whenever visible, whatever the count.
                    If NbLigneCom = 1 Then
                        If CTXMNU_KIT_VIEW.Visible Then
                            CTXMNU_KIT_VIEW.Enabled = True
                        End If
                        If CTXMNU_KIT_VIEW_INFOS.Visible Then
                            CTXMNU_KIT_VIEW_INFOS.Enabled = True
                        End If
                        If CTXMNU_KIT_VIEW_PN.Visible Then
                            CTXMNU_KIT_VIEW_PN.Enabled = True
                        End If
                    Else
                        If CTXMNU_KIT_VIEW.Visible Then
                            CTXMNU_KIT_VIEW.Enabled = False
                        End If
                        If CTXMNU_KIT_VIEW_INFOS.Visible Then
                            CTXMNU_KIT_VIEW_INFOS.Enabled = False
                        End If
                        If CTXMNU_KIT_VIEW_PN.Visible Then
                            CTXMNU_KIT_VIEW_PN.Enabled = False
                        End If
                    End If

                    If CTXMNU_KIT_REMOVE.Visible Then
                        CTXMNU_KIT_REMOVE.Enabled = True
                    End If
                    If CTXMNU_KIT_RFQ.Visible Then
                        CTXMNU_KIT_RFQ.Enabled = True
                    End If
            End Select
        End If

        ' When the requisition itself carries a kit work order, Add is disabled after all branches
        ' above, whatever the mode or sheet. In edit mode this is the only place Add is set.
        If Me.Requisition.IDKIT_WorkOrder > 0 Then
            CTXMNU_REQUISITION_ADD.Enabled = False

        End If

    End Sub



#Region "Statut"
    ''' <summary>
    ''' Waiting for validation can be changed only until validated is ticked, and validated only
    ''' while waiting is ticked. A user tick marks the requisition as changed.
    ''' </summary>
    Private Sub CHB_VALIDATED_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CHB_VALIDATED.CheckedChanged, CHB_WAITINGVALIDATION.CheckedChanged
        ' Consultation windows keep both boxes as loaded. Elsewhere, ticking validated greys
        ' waiting, and unticking waiting greys validated, so validated can only be reached through
        ' waiting.
        If ModeOuverture <> SPM_Core.Module1.ModeOuverture.Consultation Then
            CHB_WAITINGVALIDATION.Enabled = Not CHB_VALIDATED.Checked
            CHB_VALIDATED.Enabled = CHB_WAITINGVALIDATION.Checked
        End If
        ' Ticks made while ChargementEnCours is True do not call SetChangement, so only ticks
        ' outside that phase flag the requisition as changed.
        If Not ChargementEnCours Then SetChangement(True)
    End Sub
#End Region

#Region "Requisition"
    ''' <summary>
    ''' While a comment (sheet 1) is edited, the Del shortcut is taken off so the Delete key goes
    ''' to the editor instead of removing the comment; it comes back when editing ends.
    ''' </summary>
    Private Sub FPS_REQUISITION_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs) Handles FPS_REQUISITION.EditModeOn
        If FPS_REQUISITION.ActiveSheetIndex = 1 Then
            CTXMNU_COMMENT_REMOVE.Shortcut = Shortcut.None
        End If
    End Sub

    ''' <summary>
    ''' Restores the Del shortcut removed in EditModeOn. Both handlers test sheet 1, so edits on
    ''' other sheets leave the shortcut alone.
    ''' </summary>
    Private Sub FPS_REQUISITION_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs) Handles FPS_REQUISITION.EditModeOff
        If FPS_REQUISITION.ActiveSheetIndex = 1 Then
            CTXMNU_COMMENT_REMOVE.Shortcut = Shortcut.Del
        End If
    End Sub

    ''' <summary>
    ''' Opens the information window (stock, vendors, RFQs, quotations, POs) of the part on the
    ''' active line. A split line shows the part of the line heading its block, as AjouteInfosPN
    ''' reads it back; a kit line (its KIT column, as Insert kit data reads it) also gets the work
    ''' order tab, which lists the work orders of its kit.
    ''' </summary>
    Private Sub CTXMNU_REQUISITION_VIEW_INFOS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_REQUISITION_VIEW_INFOS.Click, CTXMNU_KIT_VIEW_INFOS.Click
        Dim sv As SheetView = FPS_REQUISITION.ActiveSheet
        Dim ligne As Integer = sv.ActiveRowIndex
        ' With no active row there is no part to show.
        If ligne < 0 Then Exit Sub
        Dim rang As Integer = ligne
        ' The loop walks up while LigneSplit reports a split row and never tests row 0. If rows 3
        ' to 5 report split and row 2 does not, ligne 5 walks down to 2 and ends at rang 3. A
        ' block reaching the top ends at rang 1, and a non-split row keeps rang equal to ligne.
        While rang > 0 AndAlso LigneSplit(rang, sv)
            rang -= 1
        End While
        If rang <> ligne Then rang += 1

        Dim frmInfos As New FRM_RequisitionInfos(typeDocument.requisitionLine, sv.Cells(ligne, SAVE_FPS_COL_REQUISITION_PN_KIT).Value = True)
        ' IDPN is read from the clicked row itself, while the label comes from rang. LTrim drops
        ' the leading spaces of the PN cell.
        frmInfos.SetIDPN = CInt(sv.Cells(ligne, SAVE_FPS_COL_REQUISITION_PN_IDPN).Value)
        frmInfos.SetLibellePN = LTrim(CStr(sv.Cells(rang, SAVE_FPS_COL_REQUISITION_PN_PN).Value))
        frmInfos.SetNumberReq = TBX_NUMBER.Text
        frmInfos.SetInterSite = m_InterSite
        frmInfos.IndexLigneSpread = ligne
        frmInfos.IndexSheetView = FPS_REQUISITION.ActiveSheetIndex
        frmInfos.Mode = ModeOuverture
        frmInfos.MdiParent = Me.MdiParent
        frmInfos.FenetreParent = Me
        ' Only a window whose open returns True is kept in FenetresEnfants.
        If frmInfos.open() Then
            FenetresEnfants.Add(frmInfos)
        End If
    End Sub
#End Region

#Region "Contacts"
    Private Sub CTXMNU_CONTACT_VIEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_CONTACT_VIEW.Click
        ' The INDEX column maps the grid row to its entry in Requisition.Contact. In modification
        ' that index is passed to the editor, while consultation passes -1 and registers no
        ' Closing handler, so nothing is written back.
        Dim index As Integer = CInt(FPS_CONTACT_Sheet1.Cells(FPS_CONTACT_Sheet1.ActiveRowIndex, Constantes.FPS_COL_REQUISITION_CONTACT_INDEX).Value)
        Dim Contact As FRM_Contact
        ' Read-only windows open the contact for viewing; otherwise it can be modified and the
        ' change comes back through FRM_CONTACT_Closing.
        If ModeOuverture = SPM_Core.Module1.ModeOuverture.Consultation Then
            Contact = New FRM_Contact(SPM_Core.Module1.ModeOuverture.Consultation, Requisition.Contact(index), -1, Requisition.Client, False)
        Else
            Contact = New FRM_Contact(SPM_Core.Module1.ModeOuverture.Modification, Requisition.Contact(index), index, Requisition.Client, False)
            AddHandler Contact.Closing, AddressOf FRM_CONTACT_Closing
        End If
        Contact.MdiParent = MdiParent
        Contact.FenetreParent = Me
        If Contact.open Then
            FenetresEnfants.Add(Contact)
        End If
    End Sub

    Private Sub CTXMNU_CONTACT_ADD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_CONTACT_ADD.Click
        ' The contact list is filtered by the customer, so one must be chosen first.
        If Requisition.IDClient <> 0 Then
            Dim ListeContact As FRM_Liste
            Dim ContactTiers As FRM_Liste.ListeContactTiers

            ContactTiers.IDTiers = Requisition.IDClient
            ' The list runs in ExtendedSelect so several contacts of this customer can be picked
            ' at once. The picks come back through FRM_LISTE_CONTACT_Closing.
            ListeContact = New FRM_Liste(ContactTiers, True, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, Nothing, True, -1, True, False, False)
            ListeContact.MdiParent = MdiParent
            ListeContact.FenetreParent = Me
            AddHandler ListeContact.Closing, AddressOf FRM_LISTE_CONTACT_Closing
            If ListeContact.Open Then
                FenetresEnfants.Add(ListeContact)
            End If
        Else
            System.Windows.Forms.MessageBox.Show(ressource.GetString("Error_SelectCustomer"), ressource.GetString("Title_Requisition"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub CTXMNU_CONTACT_REMOVE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_CONTACT_REMOVE.Click
        Dim MessageQuestion As String
        Dim Compteur As Integer = 0

        ' Compteur sums rows over every range only to choose the wording. Two or more rows get the
        ' generic question, while one row names the contact by last and first name.
        For Index As Integer = 0 To FPS_CONTACT_Sheet1.GetSelections.GetUpperBound(0)
            Compteur += FPS_CONTACT_Sheet1.GetSelection(Index).RowCount
        Next
        If Compteur > 1 Then
            MessageQuestion = ressource.GetString("Question_RemoveSelectedItems")
        Else
            MessageQuestion = ressource.GetString("Question_RemoveContact") & " " & FPS_CONTACT_Sheet1.Cells(FPS_CONTACT_Sheet1.ActiveRowIndex, Constantes.FPS_COL_REQUISITION_CONTACT_LASTNAME).Value & " - " & FPS_CONTACT_Sheet1.Cells(FPS_CONTACT_Sheet1.ActiveRowIndex, Constantes.FPS_COL_REQUISITION_CONTACT_FIRSTNAME).Value & " ?"
        End If

        ' Button2 makes No the default answer, so pressing Enter removes nothing.
        If System.Windows.Forms.MessageBox.Show(MessageQuestion, ressource.GetString("Title_Contact"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            Dim ListSuppression As New ArrayList
            ' Each selected contact is removed from the data through SupprimerContact, using its
            ' INDEX value, before any grid row is removed. Removing rows first would shift the
            ' rows this loop still reads.
            For Index As Integer = 0 To FPS_CONTACT_Sheet1.GetSelections.Length - 1
                For Index2 As Integer = FPS_CONTACT_Sheet1.GetSelection(Index).Row To FPS_CONTACT_Sheet1.GetSelection(Index).Row + FPS_CONTACT_Sheet1.GetSelection(Index).RowCount - 1
                    SupprimerContact(CInt(FPS_CONTACT_Sheet1.Cells(Index2, Constantes.FPS_COL_REQUISITION_CONTACT_INDEX).Value))
                    ListSuppression.Add(Index2)
                Next
            Next
            ' Rows go from the highest index down so the indexes left in the list stay valid.
            ListSuppression.Sort()
            For Index As Integer = ListSuppression.Count - 1 To 0 Step -1
                FPS_CONTACT_Sheet1.Rows.Remove(CInt(ListSuppression(Index)), 1)
            Next
            ' With the selection cleared, View and Remove stay greyed until a new selection fires
            ' FPS_CONTACT_SelectionChanged. SetChangement marks the requisition as modified.
            FPS_CONTACT_Sheet1.ClearSelection()
            If CTXMNU_CONTACT_VIEW.Visible Then CTXMNU_CONTACT_VIEW.Enabled = False
            If CTXMNU_CONTACT_REMOVE.Visible Then CTXMNU_CONTACT_REMOVE.Enabled = False
            SetChangement(True)
        End If
    End Sub

    Private Sub FPS_CONTACT_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_CONTACT.CellDoubleClick
        ' Double-clicks on an empty grid or on the column header are ignored; otherwise a
        ' double-click behaves as View.
        If FPS_CONTACT_Sheet1.RowCount <> 0 AndAlso Not e.ColumnHeader AndAlso CTXMNU_CONTACT_VIEW.Visible Then
            CTXMNU_CONTACT_VIEW_Click(sender, e)
        End If
    End Sub

    Private Sub FPS_CONTACT_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_CONTACT.CellClick
        If e.Button = MouseButtons.Right AndAlso Not e.ColumnHeader Then
            ' A right-click on a row outside the selection makes that row the only selected one. A
            ' right-click inside the selection keeps it, so Remove still covers every selected
            ' row.
            If Not FPS_CONTACT_Sheet1.IsSelected(e.Row, -1) Then
                FPS_CONTACT_Sheet1.ClearSelection()
                FPS_CONTACT_Sheet1.ActiveRowIndex = e.Row
                ' Column -1 with a column count of -1 selects the whole row.
                FPS_CONTACT_Sheet1.AddSelection(e.Row, -1, 1, -1)
                ' The selection handler is called directly with the new range, so View and Remove
                ' match the row that was just selected.
                FPS_CONTACT_SelectionChanged(sender, New FarPoint.Win.Spread.SelectionChangedEventArgs(e.View, FPS_CONTACT_Sheet1.GetSelection(0)))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only one contact can be the default: ticking one clears the other and both are marked
    ''' changed.
    ''' </summary>
    Private Sub FPS_CONTACT_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_CONTACT.ButtonClicked
        ' Only checkbox editors count, and nothing changes in Consultation.
        If TypeOf e.EditingControl Is FarPoint.Win.FpCheckBox AndAlso ModeOuverture <> SPM_Core.Module1.ModeOuverture.Consultation Then
            Dim index As Integer = CInt(FPS_CONTACT_Sheet1.Cells(e.Row, Constantes.FPS_COL_REQUISITION_CONTACT_INDEX).Value)
            ' When a box is ticked, the loop clears the first other ticked row, sets its contact's
            ' Defaut to False and marks it Etat.Change. Stopping there relies on the
            ' single-default rule this handler keeps.
            If FPS_CONTACT_Sheet1.Cells(e.Row, e.Column).Value = True Then
                For Compteur As Integer = 0 To FPS_CONTACT_Sheet1.RowCount - 1
                    If Compteur <> e.Row AndAlso FPS_CONTACT_Sheet1.Cells(Compteur, e.Column).Value = True Then
                        FPS_CONTACT_Sheet1.Cells(Compteur, e.Column).Value = False
                        Requisition.Contact(CInt(FPS_CONTACT_Sheet1.Cells(Compteur, Constantes.FPS_COL_REQUISITION_CONTACT_INDEX).Value)).Defaut = False
                        EtatsContacts(CInt(FPS_CONTACT_Sheet1.Cells(Compteur, Constantes.FPS_COL_REQUISITION_CONTACT_INDEX).Value)) = Etat.Change
                        Exit For
                    End If
                Next
            End If
            ' The clicked row's value is copied whether it was ticked or unticked, so unticking
            ' the default leaves the requisition with no default contact.
            Requisition.Contact(index).Defaut = CBool(FPS_CONTACT_Sheet1.Cells(e.Row, e.Column).Value)
            EtatsContacts(index) = Etat.Change
            SetChangement(True)
        End If
    End Sub

    Private Sub FPS_CONTACT_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_CONTACT.SelectionChanged
        Dim nb As Integer = 0
        For y1 As Integer = 0 To FPS_CONTACT_Sheet1.GetSelections.GetUpperBound(0)
            nb += FPS_CONTACT_Sheet1.GetSelections(y1).RowCount
        Next
        ' View needs exactly one selected row. Remove needs at least one and a mode other than
        ' Consultation.
        If CTXMNU_CONTACT_VIEW.Visible Then CTXMNU_CONTACT_VIEW.Enabled = (nb = 1)
        If CTXMNU_CONTACT_REMOVE.Visible Then CTXMNU_CONTACT_REMOVE.Enabled = (nb > 0) AndAlso ModeOuverture <> SPM_Core.Module1.ModeOuverture.Consultation
    End Sub
#End Region

#Region "Documents liés"
    ''' <summary>
    ''' The delivery, PO and invoice grids list the documents made from this requisition: a
    ''' right-click selects the row, a double-click or Enter opens it, and View follows the
    ''' selection of one row.
    ''' </summary>
    Private Sub SelectLigneDoc(ByVal Sheet As SheetView, ByVal e As FarPoint.Win.Spread.CellClickEventArgs)
        ' Header clicks and right-clicks inside the current selection are ignored. Otherwise the
        ' clicked row becomes the active row and the only selection, with -1 covering every
        ' column.
        If e.Button = MouseButtons.Right AndAlso Not e.ColumnHeader AndAlso Not Sheet.IsSelected(e.Row, -1) Then
            Sheet.ClearSelection()
            Sheet.ActiveRowIndex = e.Row
            Sheet.AddSelection(e.Row, -1, 1, -1)
        End If
    End Sub

    ''' <summary>
    ''' Adds RowCount across every selection range, starting from the function's default of 0, so an
    ''' empty selection returns 0 and ranges of 1 and 2 rows return 3.
    ''' </summary>
    Private Function NbLignesSelectionnees(ByVal Sheet As SheetView) As Integer
        For i As Integer = 0 To Sheet.GetSelections.GetUpperBound(0)
            NbLignesSelectionnees += Sheet.GetSelections(i).RowCount
        Next
    End Function

    Private Sub CTXMNU_DELIVERY_VIEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_DELIVERY_VIEW.Click
        If FPS_DELIVERY_Sheet1.ActiveRowIndex < 0 Then Exit Sub
        ' The delivery id comes from the IDDELIVERY column of the active row. Unlike the PO and
        ' invoice views, no instance is created here and nothing is added to FenetresEnfants.
        FRM_DELIVERY.open(CInt(FPS_DELIVERY_Sheet1.Cells(FPS_DELIVERY_Sheet1.ActiveRowIndex, Constantes.FPS_COL_REQUISITION_DELIVERY_IDDELIVERY).Value))
    End Sub

    Private Sub FPS_DELIVERY_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_DELIVERY.CellClick
        SelectLigneDoc(FPS_DELIVERY_Sheet1, e)
    End Sub

    Private Sub FPS_DELIVERY_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_DELIVERY.CellDoubleClick
        ' Double-click checks only Visible, so with several rows selected it still opens the
        ' active row even though View is greyed.
        If Not e.ColumnHeader AndAlso CTXMNU_DELIVERY_VIEW.Visible Then CTXMNU_DELIVERY_VIEW_Click(sender, New EventArgs)
    End Sub

    Private Sub FPS_DELIVERY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FPS_DELIVERY.KeyPress
        ' Enter opens the delivery only when View is visible and enabled, which the selection
        ' handler allows for exactly one row.
        If e.KeyChar = ControlChars.Cr AndAlso CTXMNU_DELIVERY_VIEW.Visible AndAlso CTXMNU_DELIVERY_VIEW.Enabled Then CTXMNU_DELIVERY_VIEW_Click(sender, New EventArgs)
    End Sub

    Private Sub FPS_DELIVERY_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_DELIVERY.SelectionChanged
        ' View is enabled only for a single selected row.
        If CTXMNU_DELIVERY_VIEW.Visible Then CTXMNU_DELIVERY_VIEW.Enabled = (NbLignesSelectionnees(FPS_DELIVERY_Sheet1) = 1)
    End Sub

    Private Sub CTXMNU_PO_VIEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_PO_VIEW.Click
        If FPS_PO_GEN_Sheet1.ActiveRowIndex < 0 Then Exit Sub
        ' The PO always opens in Modification mode, whatever this window's mode, and is registered
        ' as a child only if open succeeds.
        Dim _Frm As New FRM_PO(SPM_Core.Module1.ModeOuverture.Modification, CInt(FPS_PO_GEN_Sheet1.Cells(FPS_PO_GEN_Sheet1.ActiveRowIndex, Constantes.FPS_COL_REQUISITION_GENPO_IDPO).Value))
        _Frm.MdiParent = Me.MdiParent
        If _Frm.open() Then FenetresEnfants.Add(_Frm)
    End Sub

    Private Sub FPS_PO_GEN_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_PO_GEN.CellClick
        SelectLigneDoc(FPS_PO_GEN_Sheet1, e)
    End Sub

    Private Sub FPS_PO_GEN_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_PO_GEN.CellDoubleClick
        ' As for deliveries, double-click tests only Visible, so it opens the active row whatever
        ' the selection count.
        If Not e.ColumnHeader AndAlso CTXMNU_PO_VIEW.Visible Then CTXMNU_PO_VIEW_Click(sender, New EventArgs)
    End Sub

    Private Sub FPS_PO_GEN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FPS_PO_GEN.KeyPress
        ' Enter also requires View to be enabled, so it opens a PO only when exactly one row is
        ' selected.
        If e.KeyChar = ControlChars.Cr AndAlso CTXMNU_PO_VIEW.Visible AndAlso CTXMNU_PO_VIEW.Enabled Then CTXMNU_PO_VIEW_Click(sender, New EventArgs)
    End Sub

    Private Sub FPS_PO_GEN_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_PO_GEN.SelectionChanged
        ' View is enabled only for a single selected row.
        If CTXMNU_PO_VIEW.Visible Then CTXMNU_PO_VIEW.Enabled = (NbLignesSelectionnees(FPS_PO_GEN_Sheet1) = 1)
    End Sub

    Private Sub CTXMNU_INVOICE_VIEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_INVOICE_VIEW.Click
        If FPS_Invoice_Sheet1.ActiveRowIndex < 0 Then Exit Sub
        ' The invoice form is created empty and given its mode and its IDFACTURE from the active
        ' row before open is called. It is registered as a child only when open succeeds.
        Dim fm As New frm_customerInvoice
        fm.Mode = SPM_Core.Module1.ModeOuverture.Modification
        fm.IDFacture = CInt(FPS_Invoice_Sheet1.Cells(FPS_Invoice_Sheet1.ActiveRowIndex, Constantes.FPS_COL_REQUISITION_INVOICE_IDFACTURE).Value)
        fm.MdiParent = Me.MdiParent
        If fm.open() Then FenetresEnfants.Add(fm)
    End Sub

    Private Sub FPS_Invoice_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_Invoice.CellClick
        SelectLigneDoc(FPS_Invoice_Sheet1, e)
    End Sub

    Private Sub FPS_Invoice_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_Invoice.CellDoubleClick
        ' Double-click tests only Visible, so it opens the active row even with several rows
        ' selected.
        If Not e.ColumnHeader AndAlso CTXMNU_INVOICE_VIEW.Visible Then CTXMNU_INVOICE_VIEW_Click(sender, New EventArgs)
    End Sub

    Private Sub FPS_Invoice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FPS_Invoice.KeyPress
        ' Enter requires View to be enabled as well, so it opens an invoice only with exactly one
        ' row selected.
        If e.KeyChar = ControlChars.Cr AndAlso CTXMNU_INVOICE_VIEW.Visible AndAlso CTXMNU_INVOICE_VIEW.Enabled Then CTXMNU_INVOICE_VIEW_Click(sender, New EventArgs)
    End Sub

    Private Sub FPS_Invoice_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FPS_Invoice.SelectionChanged
        ' View is enabled only for a single selected row.
        If CTXMNU_INVOICE_VIEW.Visible Then CTXMNU_INVOICE_VIEW.Enabled = (NbLignesSelectionnees(FPS_Invoice_Sheet1) = 1)
    End Sub
#End Region
End Class
