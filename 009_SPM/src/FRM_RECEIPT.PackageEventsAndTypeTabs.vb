' Keeps a receipt's package grid and its receipt-type tabs in step with the receipt object. Cell
' edits in the package grid are written into the matching `Reception.Colis` slot, which marks that
' slot's `EtatsColis` entry and `Changement`, and then trigger volume and density recalculation.
' The context-menu handlers add and remove packages, and each grid row finds its array slot
' through a hidden index column. Two flags share state across these handlers: `ChargementEnCours`
' stops grid writes made by code from reaching the packages, and `ModificationEnCours` stops
' recalculation from re-entering itself. `setRFType` stores the receipt type and rebuilds the tab
' strip for it.
Imports SPM.Core
Imports SPM.MultiLangue
Imports SPM.CFileTools
Imports TalvoVia
Imports System.Web.HttpUtility
Imports SPM_Core
Partial Public Class FRM_RECEIPT
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, IDoc

#Region "Déclarations"

#Region "Variables"


    ' Le type de réception

#End Region

#Region "Contrôles"
#End Region

    ''' <summary>
    ''' Works in two phases. The first copies the edited cell into the package and is skipped while
    ''' `ChargementEnCours` is True. The second recomputes derived cells and is skipped while either
    ''' flag is True. A package field is overwritten, and the slot and form marked dirty, only when
    ''' the cell value differs from what the package already holds.
    ''' </summary>
    Private Sub FPS_PACKAGES_Sheet1_CellChanged(sender As Object, e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_PACKAGES_Sheet1.CellChanged

        '   Colis
        If Not ChargementEnCours Then
            Dim IDColis As Integer
            ' Grid rows and array slots can differ, so the slot is read from the index column
            ' written when the row was created, not taken from `e.Row`.
            IDColis = FPS_PACKAGES_Sheet1.Cells(e.Row, FPS_COL_RECEIPT_PACKAGE_INDEX).Value
            Select Case e.Column
                Case FPS_COL_RECEIPT_PACKAGE_LENGTH
                    ' Every case below follows the same pattern: compare, convert with
                    ' `CDec`/`CInt`/`CStr`, store, then set `Etat.Change` and `Changement`.
                    If Reception.Colis(IDColis).Longueur <> FPS_PACKAGES_Sheet1.Cells(e.Row, e.Column).Value Then
                        Reception.Colis(IDColis).Longueur = CDec(FPS_PACKAGES_Sheet1.Cells(e.Row, e.Column).Value)
                        EtatsColis(IDColis) = Etat.Change
                        Changement = True
                    End If
                Case FPS_COL_RECEIPT_PACKAGE_WIDTH
                    If Reception.Colis(IDColis).Largeur <> FPS_PACKAGES_Sheet1.Cells(e.Row, e.Column).Value Then
                        Reception.Colis(IDColis).Largeur = CDec(FPS_PACKAGES_Sheet1.Cells(e.Row, e.Column).Value)
                        EtatsColis(IDColis) = Etat.Change
                        Changement = True
                    End If
                Case FPS_COL_RECEIPT_PACKAGE_HEIGHT
                    If Reception.Colis(IDColis).Hauteur <> FPS_PACKAGES_Sheet1.Cells(e.Row, e.Column).Value Then
                        Reception.Colis(IDColis).Hauteur = CDec(FPS_PACKAGES_Sheet1.Cells(e.Row, e.Column).Value)
                        EtatsColis(IDColis) = Etat.Change
                        Changement = True
                    End If
                Case FPS_COL_RECEIPT_PACKAGE_WEIGHT
                    If Reception.Colis(IDColis).Poids <> FPS_PACKAGES_Sheet1.Cells(e.Row, e.Column).Value Then
                        Reception.Colis(IDColis).Poids = CDec(FPS_PACKAGES_Sheet1.Cells(e.Row, e.Column).Value)
                        EtatsColis(IDColis) = Etat.Change
                        Changement = True
                    End If
                Case FPS_COL_RECEIPT_PACKAGE_DIM_UNIT
                    If Reception.Colis(IDColis).IDUniteDimension <> FPS_PACKAGES_Sheet1.Cells(e.Row, e.Column).Value Then
                        Reception.Colis(IDColis).IDUniteDimension = CInt(FPS_PACKAGES_Sheet1.Cells(e.Row, e.Column).Value)
                        EtatsColis(IDColis) = Etat.Change
                        Changement = True
                    End If
                Case FPS_COL_RECEIPT_PACKAGE_WEIGHT_UNIT
                    If Reception.Colis(IDColis).IDUnitePoids <> FPS_PACKAGES_Sheet1.Cells(e.Row, e.Column).Value Then
                        Reception.Colis(IDColis).IDUnitePoids = CInt(FPS_PACKAGES_Sheet1.Cells(e.Row, e.Column).Value)
                        EtatsColis(IDColis) = Etat.Change
                        Changement = True
                    End If
                Case FPS_COL_RECEIPT_PACKAGE_PRICE
                    If Reception.Colis(IDColis).PrixTransporteur <> FPS_PACKAGES_Sheet1.Cells(e.Row, e.Column).Value Then
                        Reception.Colis(IDColis).PrixTransporteur = CDec(FPS_PACKAGES_Sheet1.Cells(e.Row, e.Column).Value)
                        EtatsColis(IDColis) = Etat.Change
                        Changement = True
                    End If
                Case FPS_COL_RECEIPT_PACKAGE_CURRENCY
                    If Reception.Colis(IDColis).IDDevise <> FPS_PACKAGES_Sheet1.Cells(e.Row, e.Column).Value Then
                        Reception.Colis(IDColis).IDDevise = CDec(FPS_PACKAGES_Sheet1.Cells(e.Row, e.Column).Value)
                        EtatsColis(IDColis) = Etat.Change
                        Changement = True
                    End If
                Case FPS_COL_RECEIPT_PACKAGE_NOTE
                    If Reception.Colis(IDColis).Commentaire <> FPS_PACKAGES_Sheet1.Cells(e.Row, e.Column).Value Then
                        Reception.Colis(IDColis).Commentaire = CStr(FPS_PACKAGES_Sheet1.Cells(e.Row, e.Column).Value)
                        EtatsColis(IDColis) = Etat.Change
                        Changement = True
                    End If
            End Select

        End If

        ' Writes made by the calculations and the unit labels raise `CellChanged` again. Setting
        ' `ModificationEnCours` first lets those nested events still run phase one but keeps them
        ' out of this block.
        If Not ModificationEnCours And Not ChargementEnCours Then

            ModificationEnCours = True

            'Calcul
            Select Case e.Column
                ' For each dimension column, the volume is recomputed before
                ' `CalculMasseVolumique` runs for the same row.
                Case FPS_COL_RECEIPT_PACKAGE_LENGTH
                    CalculVolume(e.Row)
                    CalculMasseVolumique(e.Row)
                Case FPS_COL_RECEIPT_PACKAGE_WIDTH
                    CalculVolume(e.Row)
                    CalculMasseVolumique(e.Row)
                Case FPS_COL_RECEIPT_PACKAGE_HEIGHT
                    CalculVolume(e.Row)
                    CalculMasseVolumique(e.Row)

                ' The volume unit label is the dimension unit's text with "3" appended; for
                ' example, a lookup result of "cm" becomes "cm3".
                Case FPS_COL_RECEIPT_PACKAGE_DIM_UNIT
                    CalculMasseVolumique(e.Row)
                    FPS_PACKAGES_Sheet1.Cells(e.Row, FPS_COL_RECEIPT_PACKAGE_VOLUME_UNIT).Text = ComboUniteDimension.SearchValue(CInt(FPS_PACKAGES_Sheet1.Cells(e.Row, FPS_COL_RECEIPT_PACKAGE_DIM_UNIT).Value)) & "3"

                Case FPS_COL_RECEIPT_PACKAGE_WEIGHT_UNIT
                    CalculMasseVolumique(e.Row)
                    ' The volumetric-weight unit label copies the weight unit's text unchanged.
                    FPS_PACKAGES_Sheet1.Cells(e.Row, FPS_COL_RECEIPT_PACKAGE_VOLUMEWEIGHT_UNIT).Text = ComboUnitePoids.SearchValue(CInt(FPS_PACKAGES_Sheet1.Cells(e.Row, FPS_COL_RECEIPT_PACKAGE_WEIGHT_UNIT).Value))

            End Select


            ModificationEnCours = False

        End If

    End Sub

    ''' <summary>
    ''' `ChargementEnCours` is held while the row and its number and index cells are filled, so
    ''' `CellChanged` does not try to copy those writes into a package. It is cleared before the two
    ''' unit defaults are written, so those writes do pass through `CellChanged`: they are stored in
    ''' the new package, and the volume and volumetric-weight unit labels are filled.
    ''' </summary>
    Private Sub CTXMNU_PACKAGE_NEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_PACKAGE_NEW.Click

        Dim iMaxKey As Integer

        ChargementEnCours = True

        ' Nombre de lignes de la grille des packages
        FPS_PACKAGES_Sheet1.RowCount += 1
        ' The array length after growth is the new package's array slot plus one. With 3 slots,
        ' the package goes in slot 3. Deleted packages keep their slots, so the grid row and the
        ' package number (the row count) are taken apart from the array slot.
        iMaxKey = If(Reception.Colis Is Nothing, 1, Reception.Colis.Length + 1)

        ' The package array grows by exactly one slot, and the new package always takes that last
        ' slot.
        If Reception.Colis Is Nothing Then
            ReDim Reception.Colis(0)
        Else
            ReDim Preserve Reception.Colis(Reception.Colis.GetUpperBound(0) + 1)
        End If

        ' `EtatsColis` is resized to the same upper bound so every package slot has a state entry.
        ' `ReDim Preserve` also creates the array when it is still Nothing.
        ReDim Preserve EtatsColis(Reception.Colis.GetUpperBound(0))

        'Assign de contenus
        Reception.Colis(iMaxKey - 1) = New CPackage
        ' `Numero` is the 1-based grid row count at the time of creation; for example, the third
        ' row added gets 3.
        Reception.Colis(iMaxKey - 1).Numero = FPS_PACKAGES_Sheet1.RowCount
        EtatsColis(iMaxKey - 1) = Etat.Change

        ' The new last row receives both the displayed number and the hidden array slot. Later
        ' edits and deletions rely on that slot.
        FPS_PACKAGES_Sheet1.Cells(FPS_PACKAGES_Sheet1.RowCount - 1, FPS_COL_RECEIPT_PACKAGE_NUMBER).Value = FPS_PACKAGES_Sheet1.RowCount
        FPS_PACKAGES_Sheet1.Cells(FPS_PACKAGES_Sheet1.RowCount - 1, FPS_COL_RECEIPT_PACKAGE_INDEX).Value = iMaxKey - 1

        'On cache une colonne avec son objet
        Changement = True
        ChargementEnCours = False

        FPS_PACKAGES_Sheet1.Cells(FPS_PACKAGES_Sheet1.RowCount - 1, FPS_COL_RECEIPT_PACKAGE_DIM_UNIT).Value = 1 'Cm
        FPS_PACKAGES_Sheet1.Cells(FPS_PACKAGES_Sheet1.RowCount - 1, FPS_COL_RECEIPT_PACKAGE_WEIGHT_UNIT).Value = 2 'Kg

    End Sub

    ''' <summary>
    ''' Sums the row counts of every selection range to choose the prompt. More than one row gives
    ''' the generic question. Otherwise the prompt names the package number of the active row, which
    ''' is not necessarily the selected one.
    ''' </summary>
    Private Sub CTXMNU_PACKAGE_DELETE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_PACKAGE_DELETE.Click

        Dim sMessage As String
        Dim i As Integer
        Dim iNbRowsSelected As Integer = 0
        Dim row As Integer

        For i = 0 To FPS_PACKAGES_Sheet1.GetSelections.GetUpperBound(0)
            iNbRowsSelected += FPS_PACKAGES_Sheet1.GetSelection(i).RowCount
        Next i

        If iNbRowsSelected > 1 Then
            sMessage = ressource.GetString("Question_DeleteSelectedItems")
        Else
            sMessage = ressource.GetString("Question_DeletePackage") & " " & FPS_PACKAGES_Sheet1.Cells(FPS_PACKAGES_Sheet1.ActiveRowIndex, FPS_COL_RECEIPT_PACKAGE_NUMBER).Value & " ?"
        End If


        If MessageBox.Show(sMessage, ressource.GetString("Title_Receipt"), MessageBoxButtons.YesNo, _
                    MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = _
                    Windows.Forms.DialogResult.Yes Then

            ' Rows are collected first and removed afterwards, so removals do not shift the row
            ' positions of ranges still being walked.
            Dim liste As New ArrayList

            ' Parcours des plages
            With FPS_PACKAGES_Sheet1

                For i = 0 To FPS_PACKAGES_Sheet1.GetSelections.Length - 1
                    ' Parcours des lignes de chaque plage
                    For row = FPS_PACKAGES_Sheet1.GetSelection(i).Row To (FPS_PACKAGES_Sheet1.GetSelection(i).Row + FPS_PACKAGES_Sheet1.GetSelection(i).RowCount - 1)
                        ' `SupprimerColis` receives the array slot from the index column, while
                        ' the grid row itself is kept in `liste` for removal below.
                        SupprimerColis(FPS_PACKAGES_Sheet1.Cells(row, FPS_COL_RECEIPT_PACKAGE_INDEX).Value)
                        liste.Add(row)
                    Next row

                Next i

                ' Suppression du grid en sens inverse
                liste.Sort()
                ' After sorting, rows are removed from highest to lowest so each removal leaves
                ' the remaining lower rows in place. For example, with rows 2 and 5, row 5 goes
                ' first and row 2 is still row 2.
                For i = liste.Count - 1 To 0 Step -1
                    FPS_PACKAGES_Sheet1.Rows(CType(liste.Item(i), Integer)).Remove()
                Next i

            End With


            ' The selection is cleared, so the delete entry is disabled until a new selection is
            ' made. It is only touched when the entry is visible.
            FPS_PACKAGES_Sheet1.ClearSelection()

            If CTXMNU_PACKAGE_DELETE.Visible Then
                CTXMNU_PACKAGE_DELETE.Enabled = False
            End If

            ' The new-package entry is re-enabled, when visible, only once the grid is empty.
            If FPS_PACKAGES_Sheet1.RowCount = 0 Then
                If CTXMNU_PACKAGE_NEW.Visible Then
                    CTXMNU_PACKAGE_NEW.Enabled = True
                End If
            End If

            ' The form is marked dirty only if at least one row was collected.
            If liste.Count > 0 Then
                Changement = True
            End If
        End If

    End Sub

    Private Sub PCT_VIEW_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Switches this form to read-only. Menus are refreshed before the controls are
        ' reinitialised for the new mode.
        ModeOuverture = SPM_Core.Module1.ModeOuverture.ReadOnly
        InitMenus()
        InitModeOuverture()

    End Sub

    Private Sub PCT_MODIFY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Switches this form to modification mode, with the same menu-then-controls refresh order
        ' as the view handler.
        ModeOuverture = SPM_Core.Module1.ModeOuverture.Modif
        InitMenus()
        InitModeOuverture()

    End Sub

    Private Sub PCT_NEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Opens a separate receipt form in creation mode with `IDReception` 0, under the same MDI
        ' parent and with this form as its `FenetreParent`.
        Dim FRM_NEW As New FRM_RECEIPT

        FRM_NEW.Mode = SPM_Core.Module1.ModeOuverture.Creation
        FRM_NEW.IDReception = 0

        FRM_NEW.MdiParent = MdiParent
        FRM_NEW.FenetreParent = Me
        FRM_NEW.Show()

    End Sub

    Private Sub PCT_SAVE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Nothing is asked or saved unless `Changement` is set. Answering Yes calls
        ' `EnregistreReceipt` with True.
        If Changement Then
            If MessageBox.Show(ressource.GetString("Question_Save"), ressource.GetString("Title_Receipt"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                EnregistreReceipt(True)
            End If
        End If

    End Sub

    Private Sub setRRQ()

    End Sub

    Private Sub setRFType(ByVal type As ReceiptType, Optional flagChangeComboType As Boolean = False)

        ' The type is stored before `updateTabs` runs, because `updateTabs` reads `m_rfType`
        ' rather than a parameter. The flag is passed through so the type combo can be
        ' synchronised too.
        m_rfType = type
        updateTabs(flagChangeComboType)

    End Sub

    ''' <summary>
    ''' First detaches whichever of the six type tabs is currently attached; the `Parent` test keeps
    ''' pages that are not in the collection from being removed. It then inserts only the tab for
    ''' `m_rfType` at index 1, directly after the first page.
    ''' </summary>
    Private Sub updateTabs(Optional flagChangeComboType As Boolean = False)

        If TAB_PO.Parent IsNot Nothing Then TabControl1.TabPages.Remove(TAB_PO)
        If TAB_RRQ.Parent IsNot Nothing Then TabControl1.TabPages.Remove(TAB_RRQ)
        If TAB_RO.Parent IsNot Nothing Then TabControl1.TabPages.Remove(TAB_RO)
        If TAB_EXCCLIENT.Parent IsNot Nothing Then TabControl1.TabPages.Remove(TAB_EXCCLIENT)
        If TAB_EXCORDER.Parent IsNot Nothing Then TabControl1.TabPages.Remove(TAB_EXCORDER)
        If TAB_WORKORDER.Parent IsNot Nothing Then TabControl1.TabPages.Remove(TAB_WORKORDER)

        Select Case m_rfType


            ' ====================================================================================
            '                               *** PURCHASE ***
            ' Réception de matériel acheté
            ' --------------------------------------------------
            Case ReceiptType.Purchase

                TabControl1.TabPages.Insert(1, TAB_PO)

                ' The receipt-add menu entry is enabled only for the Standard type; every other
                ' handled type disables it.
                CTXMNU_RECEIPT_ADD.Enabled = False

                ' The type combo is moved to the id matching the type only when
                ' `flagChangeComboType` is True.
                If flagChangeComboType Then
                    CBX_RECEIPTTYPE.SelectedValue = CConstantesManager.getInstance().Receipt_Type_idPurchase
                End If


            ' ====================================================================================
            '                               *** EXCHANGE ***
            ' Réception de pièces  de remplacement 
            ' --------------------------------------------------
            Case ReceiptType.Standard

                ' Standard is the only handled type that inserts no tab of its own.
                CTXMNU_RECEIPT_ADD.Enabled = True

                If flagChangeComboType Then
                    CBX_RECEIPTTYPE.SelectedValue = 2
                End If

                ' Only the Standard case enables the site combo; the other cases leave its state
                ' as it was.
                CBX_SITE.Enabled = True


            ' ====================================================================================
            '                               *** REPAIR REQUEST ***
            ' Réception de matériel retourné pour une demande de réparation
            ' --------------------------------------------------
            Case ReceiptType.RepairReq
                TabControl1.TabPages.Insert(1, TAB_RRQ)

                CTXMNU_RECEIPT_ADD.Enabled = False

                If flagChangeComboType Then
                    CBX_RECEIPTTYPE.SelectedValue = CConstantesManager.getInstance().Receipt_Type_idRepairReq
                End If


            ' ====================================================================================
            '                               *** REPAIR ORDER ***
            ' Réception de matériel retourné pour une ordre de réparation
            ' --------------------------------------------------
            Case ReceiptType.RepairOrder
                TabControl1.TabPages.Insert(1, TAB_RO)

                CTXMNU_RECEIPT_ADD.Enabled = False

                If flagChangeComboType Then
                    CBX_RECEIPTTYPE.SelectedValue = CConstantesManager.getInstance().Receipt_Type_idRepairOrder
                End If


            Case ReceiptType.ExchangeClient
                TabControl1.TabPages.Insert(1, TAB_EXCCLIENT)

                CTXMNU_RECEIPT_ADD.Enabled = False

                If flagChangeComboType Then
                    CBX_RECEIPTTYPE.SelectedValue = CConstantesManager.getInstance().Receipt_Type_idExcClient
                End If
            Case ReceiptType.ExchangeOrder
                TabControl1.TabPages.Insert(1, TAB_EXCORDER)

                CTXMNU_RECEIPT_ADD.Enabled = False

                If flagChangeComboType Then
                    CBX_RECEIPTTYPE.SelectedValue = CConstantesManager.getInstance().Receipt_Type_idExcFour
                End If
            Case ReceiptType.WorkOrder
                TabControl1.TabPages.Insert(1, TAB_WORKORDER)

                CTXMNU_RECEIPT_ADD.Enabled = False

                If flagChangeComboType Then
                    CBX_RECEIPTTYPE.SelectedValue = CConstantesManager.getInstance().Receipt_Type_idWorkOrder
                End If
 
            Case Else

                ' Any other enum value throws, with the type name in the message. By this point
                ' every type tab has already been removed, so none is shown.
                Throw New System.Exception("FRM_RECEIPT.setRFType : type '" & m_rfType.ToString & "' non géré.")

        End Select

    End Sub

#End Region

End Class
