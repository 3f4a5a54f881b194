' Turns the rows picked in the list grid into the SelectedID collection and announces the choice
' through the BoutonSelectClick event. ValiderSelection first refuses an empty selection. It then
' picks a branch by the runtime type of TypeDeListe and, for the plain Liste type, by its
' TypeListe value. Each branch reads fixed columns of FPS_LISTE_Sheet1 into a new ArrayList whose
' elements are Object arrays of one to five slots or, for some list types, bare cell values. For
' part number and kit lists, rows whose depot cell is 0 are gathered and, once the user confirms,
' sent to webPN.DeclarePNStore with IDSitePN before the selection is accepted. The form closes
' first when CloseWhenSelect is set and the event is raised after; every early exit skips both.
Partial Public Class FRM_Liste
    Inherits System.Windows.Forms.Form

#Region "Méthodes Privées"

    ''' <summary>
    ''' Accepts the current grid selection. It reads FPS_LISTE_Sheet1 and the list descriptor in
    ''' TypeDeListe, writes SelectedID, and for part number and kit lists may call the web service.
    ''' The four locals below start as Nothing on every call, and the part number branches use that
    ''' to tell the first unlocated row from the later ones.
    ''' </summary>
    Private Sub ValiderSelection()
        ' Reference ids of the selected part rows whose depot cell is 0, in selection order; it
        ' stays Nothing when no such row exists.
        Dim tabPN() As Integer
        ' Comma-separated part numbers of those same rows, used only to fill the warning text.
        Dim PNPasInstaure As String
        ' Kit counterparts of the two variables above, kept apart so the kit case never mixes with
        ' the part number case.
        Dim tabPNKit() As Integer
        Dim PNKitPasInstaure As String

        ' With no selection block at all, the user is asked to pick a line and the method returns
        ' before SelectedID is touched, so BoutonSelectClick handlers never see this case.
        If FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
            MsgBox("Message_SelectLine", "Title_Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Branch order matters: the plain Liste descriptor is tested first and split by its
        ' TypeListe value, then the other descriptor types are tested in turn. A descriptor that
        ' matches no branch, or a Liste whose TypeListe value has no Case, leaves SelectedID as
        ' the previous validation left it, and the event is still raised at the end.
        If TypeOf TypeDeListe Is Liste Then

            ' Inside the Liste branch, the TypeListe value picks the columns. The client,
            ' description and comment cases read only the active row; every other case reads each
            ' row of each selection block.
            Select Case TypeDeListe.TypeListe
                Case TypeListe.ListeClient
                    If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                        ' A fresh ArrayList in each case, so nothing from an earlier validation
                        ' carries over once a case runs.
                        SelectedID = New ArrayList
                        Dim objID(2) As Object
                        ' Only the active row is read, even when several rows are selected. The
                        ' element is a three-slot array: tiers id, code, name.
                        objID(0) = FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex, FPS_COL_LISTECLIENT_IDTIERS).Value
                        objID(1) = FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex, FPS_COL_LISTECLIENT_CODE).Value
                        objID(2) = FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex, FPS_COL_LISTECLIENT_NOM).Value
                        SelectedID.Add(objID)
                    End If

                Case TypeListe.ListeFournisseur
                    If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                        SelectedID = New ArrayList
                        Dim ligneDebut, ligneFin As Integer
                        ' Each selection block is a rectangle given by its first row and its row
                        ' count, and the inner loop walks every row of it. Elements follow the
                        ' order of the blocks and then of the rows, not grid order, and a row that
                        ' lies in two overlapping blocks is added twice.
                        For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                            ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                            ' Last row of the block: a block that starts at row 4 with a RowCount
                            ' of 3 covers rows 4, 5 and 6.
                            ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                            For ligne As Integer = ligneDebut To ligneFin
                                ' Same three-slot layout as the client list, but every selected
                                ' row is taken, not just the active one. The vendor list has its
                                ' approved column (CVendor.getListe) before the code and the name.
                                Dim objID(2) As Object
                                objID(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEFOUR_IDTIERS).Value
                                ' Code and name are read one column to the right of their
                                ' constants, while the distributor branches further down read the
                                ' same constants unshifted.
                                objID(1) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEFOUR_CODE + 1).Value
                                objID(2) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEFOUR_NOM + 1).Value
                                SelectedID.Add(objID)
                            Next
                        Next
                    End If

                ' Selected part numbers are split by their depot cell. Rows whose depot is 0 feed
                ' PNPasInstaure for the warning and tabPN for the web call; all other rows go
                ' straight into SelectedID. Every row, on either side, also goes into ListePN.
                Case TypeListe.ListePN
                    If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                        SelectedID = New ArrayList
                        ' Holds all selected rows in selection order. It replaces SelectedID only
                        ' after DeclarePNStore succeeds.
                        Dim ListePN As New ArrayList
                        Dim ligneDebut, ligneFin As Integer
                        For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                            ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                            ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                            For ligne As Integer = ligneDebut To ligneFin
                                Dim objID(3) As Object
                                ' Example: selected rows A (depot 0), B (depot 5) and C (depot 0)
                                ' give PNPasInstaure = "A, C", tabPN = {reference id of A,
                                ' reference id of C}, SelectedID = [B] and ListePN = [A, B, C].
                                If FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPN_DEPOT).Value = 0 Then
                                    ' An undeclared String is Nothing, so the first unlocated part
                                    ' number starts the list and each later one is appended after
                                    ' a comma and a space.
                                    If PNPasInstaure Is Nothing Then
                                        PNPasInstaure = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPN_PN).Value
                                    Else
                                        PNPasInstaure = PNPasInstaure & ", " & FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPN_PN).Value
                                    End If
                                    ' The four slots are filled the same way on both sides of the
                                    ' test: reference id, description id, part number,
                                    ' description. Only where the array goes differs.
                                    objID(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPN_IDREF).Value
                                    objID(1) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPN_IDDESCRIPTION).Value
                                    objID(2) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPN_PN).Value
                                    objID(3) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPN_DESC).Value
                                    ' tabPN grows by one slot per unlocated row. The first row
                                    ' creates a one-element array, and each later row keeps the
                                    ' existing entries through ReDim Preserve, so its order
                                    ' matches the names in PNPasInstaure.
                                    If tabPN Is Nothing Then
                                        ReDim tabPN(0)
                                    Else
                                        ReDim Preserve tabPN(UBound(tabPN) + 1)
                                    End If
                                    ' The cell value is converted to Integer on assignment,
                                    ' because tabPN is an Integer array.
                                    tabPN(UBound(tabPN)) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPN_IDREF).Value
                                Else
                                    objID(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPN_IDREF).Value
                                    objID(1) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPN_IDDESCRIPTION).Value
                                    objID(2) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPN_PN).Value
                                    objID(3) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPN_DESC).Value
                                    ' Rows with a non-zero depot are not sent to DeclarePNStore
                                    ' and are accepted at once.
                                    SelectedID.Add(objID)
                                End If
                                ' Placed after the If so that both kinds of row land in ListePN
                                ' with their four slots filled.
                                ListePN.Add(objID)
                            Next
                        Next

                        ' The user is asked only when at least one row had depot 0. Otherwise
                        ' SelectedID already holds every selected row, and the method goes on to
                        ' closing and the event.
                        If Not PNPasInstaure Is Nothing Then

                            ' Each %1 in the resource text is replaced by the comma-separated part
                            ' numbers, for instance "A, C".
                            Dim msg As String = ressource.GetString("Message_PNNotLocated").Replace("%1", PNPasInstaure)
                            Dim result As DialogResult

                            'mise à jour du dépot si un ou eux PN n'est pas installé sur le site courant

                            result = MessageBox.Show(msg, ressource.GetString("Title_PN"), MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)

                            ' OK, the default button, goes on to declare the depots. Cancel, or
                            ' closing the box, leaves through the Else below without raising the
                            ' event.
                            If result = System.Windows.Forms.DialogResult.OK Then
                                Try
                                    ' DeclarePNStore receives the reference ids of the unlocated
                                    ' rows and IDSitePN. A return of -1 shows the no-default-store
                                    ' warning and leaves. SelectedID then still holds only the
                                    ' rows with a non-zero depot, but the form stays open and no
                                    ' event is raised.
                                    If webPN.DeclarePNStore(tabPN, IDSitePN) = -1 Then
                                        MessageBox.Show(ressource.GetString("Error_NoDefaultStore"), ressource.GetString("Title_PN"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Exit Sub
                                    End If
                                    ' Any return other than -1 accepts the whole selection:
                                    ' ListePN, unlocated rows included, replaces the partial list
                                    ' in SelectedID.
                                    SelectedID.Clear() : SelectedID.AddRange(ListePN)
                                    'nettoyage
                                    For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                                        Dim ligneDebut3 As Integer
                                        Dim ligneFin3 As Integer

                                        ' Walks the same selection blocks a second time, now to
                                        ' recolour the rows rather than to read them.
                                        ligneDebut3 = FPS_LISTE_Sheet1.GetSelection(i).Row
                                        ligneFin3 = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                                        For ligne As Integer = ligneDebut3 To ligneFin3
                                            ' Every selected row gets the standard cell fore
                                            ' colour K_COLOR_SPREAD_CELLFORECOLOR, whatever its
                                            ' depot value; rows outside the selection keep their
                                            ' colour.
                                            FPS_LISTE_Sheet1.Rows(ligne).ForeColor = K_COLOR_SPREAD_CELLFORECOLOR
                                        Next
                                    Next
                                Catch ex As Exception
                                    ' After the error form is dismissed, the form stays open and
                                    ' no event is raised, as for a return of -1.
                                    Dim f As New FRM_Erreur(ressource.GetString("Error_ModifyingPN"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.Error)
                                    ' The error form is modal and is disposed as soon as it
                                    ' closes. It shows the exception message followed by its stack
                                    ' trace.
                                    f.ShowDialog() : f.Dispose()
                                    Exit Sub
                                End Try
                            Else
                                ' After Cancel, SelectedID holds only the rows whose depot is
                                ' non-zero, the form stays open and the event is not raised.
                                Exit Sub
                            End If
                        End If
                    End If

                ' Same flow as the part number case, with the same column constants and four-slot
                ' elements, but tracked in tabPNKit and PNKitPasInstaure.
                Case TypeListe.ListePNKit
                    If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                        SelectedID = New ArrayList
                        Dim ListePN As New ArrayList
                        Dim ligneDebut, ligneFin As Integer
                        For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                            ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                            ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                            For ligne As Integer = ligneDebut To ligneFin
                                Dim objID(3) As Object
                                ' A depot of 0 sends the row to the warning text and to tabPNKit.
                                ' Any other value accepts the row at once, exactly as in the part
                                ' number case.
                                If FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPN_DEPOT).Value = 0 Then
                                    If PNKitPasInstaure Is Nothing Then
                                        PNKitPasInstaure = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPN_PN).Value
                                    Else
                                        PNKitPasInstaure = PNKitPasInstaure & ", " & FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPN_PN).Value
                                    End If
                                    objID(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPN_IDREF).Value
                                    objID(1) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPN_IDDESCRIPTION).Value
                                    objID(2) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPN_PN).Value
                                    objID(3) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPN_DESC).Value
                                    If tabPNKit Is Nothing Then
                                        ReDim tabPNKit(0)
                                    Else
                                        ReDim Preserve tabPNKit(UBound(tabPNKit) + 1)
                                    End If
                                    ' Converted to Integer on assignment, as for tabPN; the
                                    ' entries follow the order of the names in PNKitPasInstaure.
                                    tabPNKit(UBound(tabPNKit)) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPN_IDREF).Value
                                Else
                                    objID(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPN_IDREF).Value
                                    objID(1) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPN_IDDESCRIPTION).Value
                                    objID(2) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPN_PN).Value
                                    objID(3) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPN_DESC).Value
                                    SelectedID.Add(objID)
                                End If
                                ListePN.Add(objID)
                            Next
                        Next

                        ' The user is asked only when some kit row had depot 0. The warning reuses
                        ' the part number resource texts, with the kit part numbers in place of
                        ' %1.
                        If Not PNKitPasInstaure Is Nothing Then

                            Dim msg As String = ressource.GetString("Message_PNNotLocated").Replace("%1", PNKitPasInstaure)
                            Dim result As DialogResult

                            'mise à jour du dépot si un ou eux PN n'est pas installé sur le site courant

                            result = MessageBox.Show(msg, ressource.GetString("Title_PN"), MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)

                            If result = System.Windows.Forms.DialogResult.OK Then
                                Try
                                    ' Same outcomes as the part number case: -1 or an exception
                                    ' keeps the form open with no event.
                                    If webPN.DeclarePNStore(tabPNKit, IDSitePN) = -1 Then
                                        ' Same warning as for part numbers. SelectedID then keeps
                                        ' only the kit rows with a non-zero depot.
                                        MessageBox.Show(ressource.GetString("Error_NoDefaultStore"), ressource.GetString("Title_PN"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Exit Sub
                                    End If
                                    ' After a successful declaration, all selected kit rows in
                                    ' selection order replace the partial list.
                                    SelectedID.Clear() : SelectedID.AddRange(ListePN)
                                    'nettoyage
                                    For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                                        Dim ligneDebut3 As Integer
                                        Dim ligneFin3 As Integer

                                        ligneDebut3 = FPS_LISTE_Sheet1.GetSelection(i).Row
                                        ligneFin3 = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                                        For ligne As Integer = ligneDebut3 To ligneFin3
                                            FPS_LISTE_Sheet1.Rows(ligne).ForeColor = K_COLOR_SPREAD_CELLFORECOLOR
                                        Next
                                    Next
                                Catch ex As Exception
                                    Dim f As New FRM_Erreur(ressource.GetString("Error_ModifyingPN"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_PN"), FRM_Erreur.MessageErreurIcone.Error)
                                    f.ShowDialog() : f.Dispose()
                                    Exit Sub
                                End Try
                            Else
                                ' Cancelling the kit warning leaves the form open with SelectedID
                                ' holding only the located rows, and no event is raised.
                                Exit Sub
                            End If
                        End If
                    End If

                ' Active row only: description id, then description text.
                Case TypeListe.ListeDescription
                    If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                        SelectedID = New ArrayList
                        Dim objID(1) As Object
                        objID(0) = FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex, FPS_COL_DESCRIPTION_IDDESCRIPTION).Value
                        objID(1) = FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex, FPS_COL_DESCRIPTION_DESCRIPTION).Value
                        SelectedID.Add(objID)
                    End If

                ' The cases from here down to ListeCommerciaux share one shape: each row of each
                ' selection block becomes a two-slot array with the row's id first and its label
                ' or code second, read from that list's own columns.
                Case TypeListe.ListeTypeCompteur
                    If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                        SelectedID = New ArrayList
                        Dim ligneDebut, ligneFin As Integer
                        For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                            ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                            ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                            For ligne As Integer = ligneDebut To ligneFin
                                Dim objID(1) As Object
                                objID(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_TYPECOMPTEUR_IDTYPECOMPTEUR).Value
                                objID(1) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_TYPECOMPTEUR_LIBELLE).Value
                                SelectedID.Add(objID)
                            Next
                        Next
                    End If

                ' Both purchase order list kinds share one element layout: purchase order id,
                ' code.
                Case TypeListe.ListePO, TypeListe.ListePOReception
                    If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                        SelectedID = New ArrayList
                        Dim ligneDebut, ligneFin As Integer
                        For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                            ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                            ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                            For ligne As Integer = ligneDebut To ligneFin
                                Dim objID(1) As Object
                                objID(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPO_IDPO).Value
                                objID(1) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPO_CODE).Value
                                SelectedID.Add(objID)
                            Next
                        Next
                    End If

                ' Both requisition list kinds share one element layout: requisition id, code.
                Case TypeListe.ListeRequisition, TypeListe.ListeRequisitionExpedition
                    If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                        SelectedID = New ArrayList
                        Dim ligneDebut, ligneFin As Integer
                        For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                            ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                            ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                            For ligne As Integer = ligneDebut To ligneFin
                                Dim objID(1) As Object
                                objID(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEREQUISITION_IDREQUISITION).Value
                                objID(1) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEREQUISITION_CODE).Value
                                SelectedID.Add(objID)
                            Next
                        Next
                    End If

                Case TypeListe.ListeEffectivite
                    If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                        SelectedID = New ArrayList
                        Dim ligneDebut, ligneFin As Integer
                        For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                            ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                            ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                            For ligne As Integer = ligneDebut To ligneFin
                                Dim objID(1) As Object
                                objID(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEEFFECTIVITY_IDEFFECTIVITY).Value
                                objID(1) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEEFFECTIVITY_LIBELLE).Value
                                SelectedID.Add(objID)
                            Next
                        Next
                    End If

                Case TypeListe.ListeFrais
                    If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                        SelectedID = New ArrayList
                        Dim ligneDebut, ligneFin As Integer
                        For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                            ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                            ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                            For ligne As Integer = ligneDebut To ligneFin
                                Dim objID(1) As Object
                                objID(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTECOSTS_IDCOST).Value
                                objID(1) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTECOSTS_LIBELLE).Value
                                SelectedID.Add(objID)
                            Next
                        Next
                    End If

                Case TypeListe.ListeCertification
                    If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                        SelectedID = New ArrayList
                        Dim ligneDebut, ligneFin As Integer
                        For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                            ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                            ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                            For ligne As Integer = ligneDebut To ligneFin
                                Dim objID(1) As Object
                                objID(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTECERTIF_IDCERTIF).Value
                                objID(1) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTECERTIF_LIBELLE).Value
                                SelectedID.Add(objID)
                            Next
                        Next
                    End If

                Case TypeListe.ListeMilSpec
                    If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                        SelectedID = New ArrayList
                        Dim ligneDebut, ligneFin As Integer
                        For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                            ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                            ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                            For ligne As Integer = ligneDebut To ligneFin
                                Dim objID(1) As Object
                                objID(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEMILSPEC_IDMILSPEC).Value
                                objID(1) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEMILSPEC_MILSPEC).Value
                                SelectedID.Add(objID)
                            Next
                        Next
                    End If

                Case TypeListe.ListeOTANSpec
                    If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                        SelectedID = New ArrayList
                        Dim ligneDebut, ligneFin As Integer
                        For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                            ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                            ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                            For ligne As Integer = ligneDebut To ligneFin
                                Dim objID(1) As Object
                                objID(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTENATOSPEC_IDNATOSPEC).Value
                                objID(1) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTENATOSPEC_NATOSPEC).Value
                                SelectedID.Add(objID)
                            Next
                        Next
                    End If

                Case TypeListe.ListeAutreSpec
                    If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                        SelectedID = New ArrayList
                        Dim ligneDebut, ligneFin As Integer
                        For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                            ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                            ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                            For ligne As Integer = ligneDebut To ligneFin
                                Dim objID(1) As Object
                                objID(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEOTHERSPEC_IDOTHERSPEC).Value
                                objID(1) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEOTHERSPEC_OTHERSPEC).Value
                                SelectedID.Add(objID)
                            Next
                        Next
                    End If

                Case TypeListe.ListeDocumentation
                    If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                        SelectedID = New ArrayList
                        Dim ligneDebut, ligneFin As Integer
                        For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                            ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                            ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                            For ligne As Integer = ligneDebut To ligneFin
                                Dim objID(1) As Object
                                objID(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEDOCUMENTATION_IDDOCUMENTATION).Value
                                objID(1) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEDOCUMENTATION_DOCUMENTATION).Value
                                SelectedID.Add(objID)
                            Next
                        Next
                    End If

                Case TypeListe.ListeTitreTarif
                    If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                        SelectedID = New ArrayList
                        Dim ligneDebut, ligneFin As Integer
                        For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                            ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                            ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                            For ligne As Integer = ligneDebut To ligneFin
                                Dim objID(1) As Object
                                objID(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTECUSTOMTARIFFHEADING_IDCUSTOMTARIFFHEADING).Value
                                objID(1) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTECUSTOMTARIFFHEADING_CUSTOMTARIFFHEADING).Value
                                SelectedID.Add(objID)
                            Next
                        Next
                    End If

                Case TypeListe.ListeLicenceImport
                    If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                        SelectedID = New ArrayList
                        Dim ligneDebut, ligneFin As Integer
                        For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                            ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                            ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                            For ligne As Integer = ligneDebut To ligneFin
                                Dim objID(1) As Object
                                objID(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEIMPORTLICENCE_IDIMPORTLICENCE).Value
                                objID(1) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEIMPORTLICENCE_IMPORTLICENCE).Value
                                SelectedID.Add(objID)
                            Next
                        Next
                    End If

                ' Reads the same id and label columns as the ListeUOMPN branch further down, which
                ' adds two more slots.
                Case TypeListe.ListeUOM
                    If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                        SelectedID = New ArrayList
                        Dim ligneDebut, ligneFin As Integer
                        For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                            ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                            ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                            For ligne As Integer = ligneDebut To ligneFin
                                Dim objID(1) As Object
                                objID(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEUOMPN_IDUOM).Value
                                objID(1) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEUOMPN_LIBELLE).Value
                                SelectedID.Add(objID)
                            Next
                        Next
                    End If

                Case TypeListe.ListeATA
                    If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                        SelectedID = New ArrayList
                        Dim ligneDebut, ligneFin As Integer
                        For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                            ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                            ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                            For ligne As Integer = ligneDebut To ligneFin
                                Dim objID(1) As Object
                                objID(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEATA_IDATA).Value
                                objID(1) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEATA_LIBELLE).Value
                                SelectedID.Add(objID)
                            Next
                        Next
                    End If

                Case TypeListe.ListeCommerciaux
                    If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                        SelectedID = New ArrayList
                        Dim ligneDebut, ligneFin As Integer
                        For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                            ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                            ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                            For ligne As Integer = ligneDebut To ligneFin
                                Dim objID(1) As Object
                                objID(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTESALESPERSON_IDSALESPERSON).Value
                                objID(1) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTESALESPERSON_SALESPERSON).Value
                                SelectedID.Add(objID)
                            Next
                        Next
                    End If

                ' Active row only. The element is a one-slot array holding the comment id, so
                ' callers index slot 0 even though there is just one value.
                Case TypeListe.ListeCommentaire
                    If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                        SelectedID = New ArrayList
                        Dim ID(0) As Object
                        ID(0) = FPS_LISTE_Sheet1.Cells(FPS_LISTE_Sheet1.ActiveRowIndex, FPS_COL_LISTECOMMENTS_IDCOMMENT).Value
                        SelectedID.Add(ID)
                    End If

            End Select

        ElseIf TypeOf TypeDeListe Is ListeContactTiers Then
            ' From here each branch is chosen by the descriptor's own type. Contacts give one-slot
            ' arrays holding the contact id, one per selected row.
            If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                SelectedID = New ArrayList
                Dim ligneDebut, ligneFin As Integer
                For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                    ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                    ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                    For ligne As Integer = ligneDebut To ligneFin
                        Dim objID(0) As Object
                        objID(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTECONTACT_IDCONTACT).Value
                        SelectedID.Add(objID)
                    Next
                Next
            End If

        ElseIf TypeOf TypeDeListe Is ListeCertifications Then
            ' Four slots: certification code id and code, then certification type id and type.
            If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                SelectedID = New ArrayList
                Dim ligneDebut, ligneFin As Integer
                For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                    ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                    ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                    For ligne As Integer = ligneDebut To ligneFin
                        Dim objID(3) As Object
                        objID(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTECERTIF_IDCERTIFCODE).Value
                        objID(1) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTECERTIF_CERTIFCODE).Value
                        objID(2) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTECERTIF_IDCERTIFTYPE).Value
                        objID(3) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTECERTIF_CERTIFTYPE).Value
                        SelectedID.Add(objID)
                    Next
                Next
            End If

        ElseIf TypeOf TypeDeListe Is ListeDepotSite Then
            ' Unlike most branches, elements here are bare id values rather than arrays, so code
            ' reading SelectedID must know the descriptor type to read them.
            If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                SelectedID = New ArrayList
                Dim ligneDebut, ligneFin As Integer
                For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                    ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                    ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                    For ligne As Integer = ligneDebut To ligneFin
                        SelectedID.Add(FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEDEPOT_IDTIERS).Value)
                    Next
                Next
            End If

        ElseIf TypeOf TypeDeListe Is ListePNInterchange Then
            ' Three slots: reference id, description id, part number.
            If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                SelectedID = New ArrayList
                Dim ligneDebut, ligneFin As Integer
                For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                    ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                    ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                    For ligne As Integer = ligneDebut To ligneFin
                        Dim objID(2) As Object
                        objID(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPN_IDREF).Value
                        objID(1) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPN_IDDESCRIPTION).Value
                        objID(2) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPN_PN).Value
                        SelectedID.Add(objID)
                    Next
                Next
            End If

        ElseIf TypeOf TypeDeListe Is ListePNKit Then
            ' Same three-slot shape as the interchange branch above, so callers can read both
            ' alike, but the third slot comes from a different column constant.
            If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                SelectedID = New ArrayList
                Dim ligneDebut, ligneFin As Integer
                For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                    ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                    ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                    For ligne As Integer = ligneDebut To ligneFin
                        Dim objID(2) As Object
                        objID(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPN_IDREF).Value
                        objID(1) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPN_IDDESCRIPTION).Value
                        ' The possible-kit list (CPN.getListeKitPossible) has IDDEPOT third, so its part number comes fourth.
                        objID(2) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPN_DESC).Value
                        SelectedID.Add(objID)
                    Next
                Next
            End If

        ElseIf TypeOf TypeDeListe Is ListeTransitairesTiers Then
            ' Forwarders give bare tiers id values, one per selected row, not arrays.
            If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                SelectedID = New ArrayList
                Dim ligneDebut, ligneFin As Integer
                For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                    ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                    ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                    For ligne As Integer = ligneDebut To ligneFin
                        SelectedID.Add(FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTETRANS_IDTIERS).Value)
                    Next
                Next
            End If

        ElseIf TypeOf TypeDeListe Is ListeCoordTiers Then
            ' Contact details give bare id values read from the coordinate id column.
            If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                SelectedID = New ArrayList
                Dim ligneDebut, ligneFin As Integer
                For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                    ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                    ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                    For ligne As Integer = ligneDebut To ligneFin
                        SelectedID.Add(FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTECOORD_IDCOORD).Value)
                    Next
                Next
            End If

        ElseIf TypeOf TypeDeListe Is ListeSitesTiers Then
            ' Reads the same column constant as the contact details branch above, so both produce
            ' bare id values from that column.
            If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                SelectedID = New ArrayList
                Dim ligneDebut, ligneFin As Integer
                For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                    ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                    ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                    For ligne As Integer = ligneDebut To ligneFin
                        SelectedID.Add(FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTECOORD_IDCOORD).Value)
                    Next
                Next
            End If

        ElseIf TypeOf TypeDeListe Is ListeUOMPN Then
            ' Units of measure for a part: one array per selected row.
            If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                SelectedID = New ArrayList
                Dim ligneDebut, ligneFin As Integer
                For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                    ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                    ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                    For ligne As Integer = ligneDebut To ligneFin
                        ' objID has five slots but only the first four are filled, so slot 4 stays
                        ' Nothing.
                        Dim objID(4) As Object
                        objID(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEUOMPN_IDUOM).Value
                        objID(1) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEUOMPN_LIBELLE).Value
                        ' Slots 2 and 3 come from grid columns 2 and 3 by index, not through named
                        ' constants.
                        objID(2) = FPS_LISTE_Sheet1.Cells(ligne, 2).Value
                        objID(3) = FPS_LISTE_Sheet1.Cells(ligne, 3).Value

                        SelectedID.Add(objID)
                    Next
                Next
            End If

        ElseIf TypeOf TypeDeListe Is ListeDepotPN Then
            ' Stores for a part: store id, code, name.
            If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                SelectedID = New ArrayList
                Dim ligneDebut, ligneFin As Integer
                For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                    ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                    ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                    For ligne As Integer = ligneDebut To ligneFin
                        Dim objID(2) As Object
                        objID(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTESTOREPN_IDSTORE).Value
                        objID(1) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTESTOREPN_CODE).Value
                        objID(2) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTESTOREPN_NAME).Value
                        SelectedID.Add(objID)
                    Next
                Next
            End If

        ElseIf TypeOf TypeDeListe Is ListeLocaVides Then
            ' Each row is checked as it is read, so the first refused bin stops the whole
            ' validation.
            If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                SelectedID = New ArrayList
                Dim ligneDebut, ligneFin As Integer
                For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                    ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                    ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                    For ligne As Integer = ligneDebut To ligneFin
                        Dim objID(1) As Object
                        ' Converted once to Integer because the value is both compared with 1 and
                        ' stored in the first slot.
                        Dim idLoca As Integer = CType(FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTELOCATION_IDLOCATION).Value, Integer)
                        ' A row marked "Y" in the used column is refused unless its id is 1.
                        ' Example: rows 2, 3 and 4 are selected, and row 3 is used with id 17. The
                        ' error is shown, SelectedID keeps only row 2's element, the form stays
                        ' open and no event is raised.
                        If FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTELOCATION_USED).Value = "Y" AndAlso idLoca <> 1 Then
                            ' The form's own caption is used as the title of this error box.
                            MsgBox("Message_BinNumberAlreadyUsed", Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                        objID(0) = idLoca
                        objID(1) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTELOCATION_LIBELLE).Value
                        SelectedID.Add(objID)
                    Next
                Next
            End If

        ElseIf TypeOf TypeDeListe Is ListeDistributeurDe Then
            ' Reads the vendor column constants without the one-column shift used in the
            ' ListeFournisseur case, giving the three-slot layout tiers id, code, name.
            If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                SelectedID = New ArrayList
                Dim ligneDebut, ligneFin As Integer
                For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                    ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                    ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                    For ligne As Integer = ligneDebut To ligneFin
                        Dim objID(2) As Object
                        objID(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEFOUR_IDTIERS).Value
                        objID(1) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEFOUR_CODE).Value
                        objID(2) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEFOUR_NOM).Value
                        SelectedID.Add(objID)
                    Next
                Next
            End If

        ElseIf TypeOf TypeDeListe Is ListeDistribuePar Then
            ' Same columns and three-slot layout as the branch just above.
            If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                SelectedID = New ArrayList
                Dim ligneDebut, ligneFin As Integer
                For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                    ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                    ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                    For ligne As Integer = ligneDebut To ligneFin
                        Dim objID(2) As Object
                        objID(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEFOUR_IDTIERS).Value
                        objID(1) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEFOUR_CODE).Value
                        objID(2) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEFOUR_NOM).Value
                        SelectedID.Add(objID)
                    Next
                Next
            End If

        ElseIf TypeOf TypeDeListe Is ListeDepotReception Then
            ' Reception stores: the two ids first (store, location), then their texts in the same
            ' order.
            If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                SelectedID = New ArrayList
                Dim ligneDebut, ligneFin As Integer
                For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                    ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                    ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                    For ligne As Integer = ligneDebut To ligneFin
                        Dim objID(3) As Object
                        objID(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTESTORERECE_IDSTORE).Value
                        objID(1) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTESTORERECE_IDLOCA).Value
                        objID(2) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTESTORERECE_STORE).Value
                        objID(3) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTESTORERECE_LOCA).Value
                        SelectedID.Add(objID)
                    Next
                Next
            End If

        ElseIf TypeOf TypeDeListe Is ListeInterchangePN OrElse TypeOf TypeDeListe Is ListeInterchangePNAndObsoletes Then
            ' Both interchange descriptor types give one-slot arrays holding the part reference
            ' id.
            If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                SelectedID = New ArrayList
                Dim ligneDebut, ligneFin As Integer
                For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                    ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                    ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                    For ligne As Integer = ligneDebut To ligneFin
                        Dim idPN(0) As Object
                        idPN(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPN_IDREF).Value
                        SelectedID.Add(idPN)
                    Next
                Next
            End If

        ElseIf TypeOf TypeDeListe Is ListePOEnAttente Then
            ' Pending purchase orders give bare purchase order id values.
            If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                SelectedID = New ArrayList
                Dim ligneDebut, ligneFin As Integer
                For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                    ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                    ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                    For ligne As Integer = ligneDebut To ligneFin
                        SelectedID.Add(FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPO_IDPO).Value)
                    Next
                Next
            End If

        ElseIf TypeOf TypeDeListe Is ListeCaracteristiquePN Then
            ' Part characteristics give bare characteristic id values.
            If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                SelectedID = New ArrayList
                Dim ligneDebut, ligneFin As Integer
                For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                    ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                    ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                    For ligne As Integer = ligneDebut To ligneFin
                        SelectedID.Add(FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTECARACT_IDCARACT).Value)
                    Next
                Next
            End If
        ElseIf TypeOf TypeDeListe Is ListeLicenceImport Then
            ' Same two-slot layout as the ListeLicenceImport case inside the Liste branch. This
            ' branch handles a descriptor of type ListeLicenceImport, while that case handles a
            ' Liste whose TypeListe has that value.
            If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                SelectedID = New ArrayList
                Dim ligneDebut, ligneFin As Integer
                For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                    ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                    ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                    For ligne As Integer = ligneDebut To ligneFin
                        Dim objID(1) As Object
                        objID(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEIMPORTLICENCE_IDIMPORTLICENCE).Value
                        objID(1) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEIMPORTLICENCE_IMPORTLICENCE).Value
                        SelectedID.Add(objID)
                    Next
                Next
            End If
        ElseIf TypeOf TypeDeListe Is ListePOFacture Then
            ' Invoiced purchase orders use the same id and code columns as the ListePO case.
            If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                SelectedID = New ArrayList
                Dim ligneDebut, ligneFin As Integer
                For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                    ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                    ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                    For ligne As Integer = ligneDebut To ligneFin
                        Dim objID(1) As Object
                        objID(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPO_IDPO).Value
                        objID(1) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEPO_CODE).Value
                        SelectedID.Add(objID)
                    Next
                Next
            End If
        ElseIf TypeOf TypeDeListe Is ListeRequisitionFacture Then
            ' Invoiced requisitions add the customer reference as a third slot, after id and code.
            If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                SelectedID = New ArrayList
                Dim ligneDebut, ligneFin As Integer
                For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                    ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                    ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                    For ligne As Integer = ligneDebut To ligneFin
                        Dim objID(2) As Object
                        objID(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEREQUISITION_IDREQUISITION).Value
                        objID(1) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEREQUISITION_CODE).Value
                        objID(2) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTEREQUISITION_CUSTOMERREF).Value
                        SelectedID.Add(objID)
                    Next
                Next
            End If
        ElseIf TypeOf TypeDeListe Is ListeBanette Then
            ' Trays: tray id, tray, description.
            If Not FPS_LISTE_Sheet1.GetSelection(0) Is Nothing Then
                SelectedID = New ArrayList
                Dim ligneDebut, ligneFin As Integer
                For i As Integer = 0 To FPS_LISTE_Sheet1.GetSelections.Length - 1
                    ligneDebut = FPS_LISTE_Sheet1.GetSelection(i).Row
                    ligneFin = FPS_LISTE_Sheet1.GetSelection(i).Row + FPS_LISTE_Sheet1.GetSelection(i).RowCount - 1
                    For ligne As Integer = ligneDebut To ligneFin
                        Dim objID(2) As Object
                        objID(0) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTETRAYS_IDTRAY).Value
                        objID(1) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTETRAYS_TRAY).Value
                        objID(2) = FPS_LISTE_Sheet1.Cells(ligne, FPS_COL_LISTETRAYS_DESCRIPTION).Value
                        SelectedID.Add(objID)
                    Next
                Next
            End If
        End If

        ' Closing comes before the event, so when CloseWhenSelect is set the BoutonSelectClick
        ' handlers run on a form already closed. When it is not set, the form stays open for
        ' another selection.
        If CloseWhenSelect Then Close()

        ' Raised on every path that reaches this line.
        ' Handlers must read SelectedID here, because the next validation replaces it.
        RaiseEvent BoutonSelectClick(Me)

    End Sub
#End Region

End Class
