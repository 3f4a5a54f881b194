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
        Dim NbLigneCom As Integer = 0


        Dim LigneGroupee As Boolean = False
        Dim IsLigneDeadlinePO As Boolean = False
        Dim IsLigneSynchroPO As Boolean = False


        Dim i, j, k, l, Ind, r As Integer
        Dim FPS As FpSpread
        Dim FPSheet As SheetView
        Dim Mode As SPM_Core.Module1.ModeOuverture

        ' A FarPoint range with RowCount -1 means every row is selected, for example after a
        ' column header click. It is swapped for an explicit range over all rows so that the sum
        ' below adds real row counts instead of adding -1.
        If (e.Range Is Nothing = False) AndAlso (e.Range.RowCount = -1) Then
            FPS_REQUISITION.ActiveSheet.ClearSelection()
            FPS_REQUISITION.ActiveSheet.AddSelection(0, 0, FPS_REQUISITION.ActiveSheet.Rows.Count, FPS_REQUISITION.ActiveSheet.ColumnCount)
        End If

        'Calcul du nombre de lignes sélectionnées
        For r = 0 To FPS_REQUISITION.ActiveSheet.GetSelections.GetUpperBound(0)
            ' Row counts of all selection ranges are added as they are. Rows 2 to 4 plus row 7
            ' give 3 + 1 = 4. A row that falls in two ranges is counted twice.
            NbLigneCom = NbLigneCom + FPS_REQUISITION.ActiveSheet.GetSelections(r).RowCount
        Next

        ' The origin command applies only on the requisition tab with exactly one row. The hidden
        ' index column gives the position in Requisition.Lignes, and a tiers ID above zero means
        ' the line has an origin.
        If FPS_REQUISITION.ActiveSheetIndex = 0 And NbLigneCom = 1 Then
            l = CInt(FPS_REQUISITION.ActiveSheet.Cells(FPS_REQUISITION.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_REQUISITION_PN_IDTIERSORIGIN).Value)
            If l > 0 Then
                m_OutilsGestionMenuContextOrigin.UpdateMenuContext(CTXMNU_REQUISITION_VIEW_ORIGIN, l, CType(Requisition.Lignes(CInt(FPS_REQUISITION.ActiveSheet.Cells(FPS_REQUISITION.ActiveSheet.ActiveRowIndex, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value)), CLigneCmdClient).PNDuStock)
            Else
                CTXMNU_REQUISITION_VIEW_ORIGIN.Enabled = False

            End If
            ' This check runs after the origin test above, so it can re-enable View Origin when
            ' the line comes from a kit work order, even with no origin tiers ID.
            l = CInt(Me.GetDataIndex(FPS_REQUISITION_Sheet1.ActiveRowIndex))
            If l >= 0 Then
                If CType(Requisition.Lignes(l), CLigneCmdClient).IDKIT_WorkOrder > 0 Then
                    CTXMNU_REQUISITION_VIEW_ORIGIN.Enabled = True
                End If
            End If
        Else
            ' With several rows, no rows or another tab, the item is hidden, not just disabled. A
            ' single row with no origin keeps it visible but disabled.
            CTXMNU_REQUISITION_VIEW_ORIGIN.Enabled = False
            CTXMNU_REQUISITION_VIEW_ORIGIN.Visible = False
        End If

        ' LigneGroupee and both PO flags keep their default False unless exactly one row is
        ' selected. Every later branch that reads them relies on that.
        If NbLigneCom = 1 Then
            'L'utilisateur sélectionne une seule ligne
            'c'est le cas de la sélection par défaut

            LigneGroupee = Me.LigneGroupe(FPS_REQUISITION.ActiveSheet.ActiveRowIndex, FPS_REQUISITION.ActiveSheet)

            ' A grouped row is not looked up by GetIndex, so the PO flags stay False for it.
            If Not LigneGroupee Then
                'Récupération de l'index de l'item cliqué
                Ind = Me.GetIndex(FPS_REQUISITION.ActiveSheet.ActiveRowIndex, FPS_REQUISITION.ActiveSheet)

                'Cas d'une ligne Liées PO ==> Défauts/Manques/Synchro/Comments
                If Changement = False AndAlso CType(Requisition.Lignes(Ind), CLigneCmdClient).LienLgnPO AndAlso IsLigneFournisseur(Ind) Then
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


        ' In read-only mode every command that changes data is disabled whatever the selection.
        ' Only the view and copy commands follow the row count.
        If Mode = SPM_Core.Module1.ModeOuverture.[ReadOnly] Then

            Select Case FPS_REQUISITION.ActiveSheetIndex

                Case 0 'Onglet Requisition
                    If NbLigneCom = 1 Then
                        ' Throughout, only items that are visible are touched. A hidden item keeps
                        ' whatever Enabled state it already had.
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
                            ' A quotation can be viewed only for a row that is not grouped and
                            ' whose line has a non-zero quotation ID.
                            CTXMNU_REQUISITION_VIEW_QUOT.Enabled = (Not Me.LigneGroupe(FPS_REQUISITION_Sheet1.ActiveRowIndex, FPS_REQUISITION_Sheet1) AndAlso CType(Requisition.Lignes(CInt(FPS_REQUISITION.ActiveSheet.Cells(FPS_REQUISITION_Sheet1.ActiveRowIndex, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value)), CLigneCmdClient).IDQuotation <> 0)
                        End If
                        ' Unlike its neighbours, this item is forced to disabled even when hidden,
                        ' if the row is grouped.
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
                    ' Copying part numbers works for any non-empty selection, even in read-only
                    ' mode.
                    If NbLigneCom > 0 Then
                        If CTXMNU_REQUISITION_PNCOPY.Visible Then
                            CTXMNU_REQUISITION_PNCOPY.Enabled = True
                        End If
                    Else
                        If CTXMNU_REQUISITION_PNCOPY.Visible Then
                            CTXMNU_REQUISITION_PNCOPY.Enabled = False
                        End If
                    End If
                Case 1 'Onglet Comments
                    If CTXMNU_COMMENT_ADD.Visible Then
                        CTXMNU_COMMENT_ADD.Enabled = False
                    End If
                    If CTXMNU_COMMENT_REMOVE.Visible Then
                        CTXMNU_COMMENT_REMOVE.Enabled = False
                    End If
                ' In read-only mode the kit tab allows only the view commands, and only for a
                ' single row.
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
                            CTXMNU_REQUISITION_VIEW_QUOT.Enabled = (Not Me.LigneGroupe(FPS_REQUISITION_Sheet1.ActiveRowIndex, FPS_REQUISITION.ActiveSheet) AndAlso CType(Requisition.Lignes(CInt(FPS_REQUISITION.ActiveSheet.Cells(FPS_REQUISITION_Sheet1.ActiveRowIndex, SAVE_FPS_COL_REQUISITION_PN_INDEX).Value)), CLigneCmdClient).IDQuotation <> 0)
                        End If
                        ' In cross-site mode the kit-data item is not touched here. Otherwise it
                        ' follows the kit checkbox of the active row.
                        If Not m_InterSite AndAlso CTXMNU_REQUISITION_INSERTKITDATA.Visible Then
                            CTXMNU_REQUISITION_INSERTKITDATA.Enabled = FPS_REQUISITION_Sheet1.Cells(FPS_REQUISITION_Sheet1.ActiveRowIndex, SAVE_FPS_COL_REQUISITION_PN_KIT).Value = True
                        End If
                        If CTXMNU_REQUISITION_EXCHRATEDATE.Visible = True And Not LigneGroupee Then
                            CTXMNU_REQUISITION_EXCHRATEDATE.Enabled = True
                        Else
                            CTXMNU_REQUISITION_EXCHRATEDATE.Enabled = False
                        End If
                        If CTXMNU_REQUISITION_SYNCHRONIZE_PO.Visible = True And IsLigneSynchroPO Then
                            CTXMNU_REQUISITION_SYNCHRONIZE_PO.Enabled = True
                        Else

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
                    ' Remove is first set from the cross-site flag. The zero-row branch below must
                    ' come after it so that an empty selection still disables Remove.
                    If m_InterSite Then
                        If CTXMNU_REQUISITION_REMOVE.Visible Then
                            CTXMNU_REQUISITION_REMOVE.Enabled = False
                        End If
                    Else
                        If CTXMNU_REQUISITION_REMOVE.Visible Then
                            CTXMNU_REQUISITION_REMOVE.Enabled = True
                        End If
                    End If


                    ' In edit mode, copy and RFQ accept any number of selected rows, unlike the
                    ' view commands, which need exactly one.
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

                    ' On the comments tab, zero or one selected row allows adding. Remove also
                    ' needs a rank value in the active row, so an empty row cannot be removed.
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

                ' Case Else covers every sheet index other than 0 and 1.
                Case Else 'Onglet Kit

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

                    ' In edit mode, kit remove and RFQ are enabled whatever the row count,
                    ' including zero.
                    If CTXMNU_KIT_REMOVE.Visible Then
                        CTXMNU_KIT_REMOVE.Enabled = True
                    End If
                    If CTXMNU_KIT_RFQ.Visible Then
                        CTXMNU_KIT_RFQ.Enabled = True
                    End If
            End Select
        End If

        ' This runs last so that it overrides both modes. For a requisition built from a kit work
        ' order, Add is always disabled, whether or not the item is visible.
        If CType(Me.Requisition, CCmdClient).IDKIT_WorkOrder > 0 Then
            CTXMNU_REQUISITION_ADD.Enabled = False

        End If

    End Sub


End Class
