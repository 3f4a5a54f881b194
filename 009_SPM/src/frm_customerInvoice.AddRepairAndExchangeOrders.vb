' Adds repair orders and exchange orders picked from a list to the customer invoice being edited.
' Each handler takes the selected rows and drops any order whose id is already in the orders grid.
' It then fetches the invoice lines of each remaining order from webCustomerInvoice and merges
' them into Facture.Lignes and the invoice grid. A fetched line goes right after the first
' non-group invoice row with the same IDPN, past that row's split rows; lines with no match are
' appended after the last row with increasing ranks. Each order whose lines load without an
' exception is then listed in the orders grid.
Imports System.IO.File
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms
Imports System.Drawing.Color
Imports System.Windows.Forms.Form
Imports System.Runtime.InteropServices
Imports System.Math
Imports TalvoVia.TraceCall

Partial Public Class frm_customerInvoice
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

    ''' <summary>
    ''' Merges the selected repair orders into the invoice. An order is skipped when its IDCMDCLIENT
    ''' is already in column 3 of the orders grid, so picking the same order twice adds its lines
    ''' once. If nothing new remains, the method returns without touching the invoice.
    ''' </summary>
    Private Sub frm_liste_RRQ_Closing(ByVal r As System.Collections.Generic.IList(Of TalvoVia.DTS_rep_ListeRepairReq.TBL_REP_CMDCLIENTRow))
        Dim newReq As New System.Collections.Generic.List(Of TalvoVia.DTS_rep_ListeRepairReq.TBL_REP_CMDCLIENTRow)
        Dim i, j, k, Rang As Integer
        Dim exist As Boolean

        For i = 0 To r.Count - 1
            exist = False
            For j = 0 To FPS_ORDERS_Sheet1.RowCount - 1
                ' Column 3 is the column this method fills with the repair order id further down;
                ' exchange orders use column 4 instead.
                If r(i).IDCMDCLIENT = FPS_ORDERS_Sheet1.Cells(j, 3).Value Then
                    exist = True
                    Exit For
                End If
            Next
            If Not exist Then
                newReq.Add(r(i))
            End If
        Next
        If newReq.Count <= 0 Then Exit Sub


        Dim iInfo() As TalvoVia.CLigneInvoice
        If newReq.Count > 0 Then
            For k = 0 To newReq.Count - 1
                Try
                    ' The fetch sits inside the Try, so an exception only stops this order, after
                    ' the error dialog, and the loop goes on with the next one.
                    iInfo = webCustomerInvoice.getInfosLignesRRQ(newReq(k).IDCMDCLIENT)

                    ' A Nothing result raises no exception, so the order is still listed in the
                    ' orders grid but adds no lines.
                    If Not iInfo Is Nothing Then
                        For Each ligne As TalvoVia.CLigneInvoice In iInfo
                            ligne.m_SelectionCreditNote = True
                        Next

                        ' When the invoice already has lines, each fetched line is slotted in by
                        ' IDPN. Otherwise the fetched array becomes the whole line list.
                        If Not Facture.Lignes Is Nothing Then

                            For iLigneSPM As Integer = 0 To iInfo.GetUpperBound(0)
                                'Ajout des pièces dans le tableau : 
                                Dim ligneTrouvee As Boolean = False


                                ' The end value of a VB For loop is taken once, when the loop
                                ' starts. colParcourue is also advanced inside the body, so the
                                ' rows stepped over after a match are not visited again.
                                For colParcourue As Integer = 0 To FPS_INVOICE_Sheet1.RowCount - 1

                                    ' Group rows never take a line. After a match, ligneTrouvee
                                    ' makes the rest of the scan do nothing but recompute the
                                    ' total.
                                    If Not ligneTrouvee AndAlso Not LigneGroupe(colParcourue, FPS_INVOICE_Sheet1) Then

                                        If FPS_INVOICE_Sheet1.Cells(colParcourue, SAVE_FPS_COL_INVOICE_IDPN).Value = iInfo(iLigneSPM).IDPN Then
                                            ' Moves colParcourue to the first row after the
                                            ' matched row and the split rows that follow it. The
                                            ' RowCount test comes first, so LigneSplit is never
                                            ' asked about a row past the end. Example: the match
                                            ' is at row 4 and rows 4–6 are split. colParcourue
                                            ' ends at 7 and the rank is read from row 6. If row 4
                                            ' is not split, colParcourue becomes 5 and row 4 is
                                            ' used.
                                            If LigneSplit(colParcourue, FPS_INVOICE_Sheet1) Then
                                                While Not colParcourue = FPS_INVOICE_Sheet1.RowCount AndAlso LigneSplit(colParcourue, FPS_INVOICE_Sheet1)
                                                    colParcourue += 1
                                                End While
                                            Else
                                                colParcourue += 1
                                            End If

                                            ' The INDEX cell holds the position of that row's line
                                            ' in Facture.Lignes. The new line takes that line's
                                            ' Rang plus one, so Rang 3 gives 4.
                                            iInfo(iLigneSPM).Rang = Facture.Lignes(FPS_INVOICE_Sheet1.Cells(colParcourue - 1, SAVE_FPS_COL_INVOICE_INDEX).Value).Rang + 1

                                            ' Grows the array by one and stores the line at the
                                            ' new last index j, which is handed to AfficheLignes.
                                            ReDim Preserve Facture.Lignes(Facture.Lignes.GetUpperBound(0) + 1)
                                            Facture.Lignes(Facture.Lignes.GetUpperBound(0)) = iInfo(iLigneSPM)
                                            j = Facture.Lignes.GetUpperBound(0)
                                            'Il nous faut changer le nombre de lignes : 
                                            ChargementEnCours = True

                                            ' ChargementEnCours is raised just for this display
                                            ' call and cleared right after it.
                                            AfficheLignes(True, j, Nothing)

                                            ChargementEnCours = False

                                            ligneTrouvee = True

                                        End If

                                    End If
                                    ' This runs for every row the scan visits, not once per
                                    ' fetched line.
                                    CalculPrixTotal(0, 0)
                                Next
                                If Not ligneTrouvee Then
                                    ' -1 marks lines that found no IDPN match, so the second pass
                                    ' below can append them.
                                    iInfo(iLigneSPM).Rang = -1
                                End If
                            Next
                            'Une fois que l'on a tous bien traité, on resort les lignes inconuses : 
                            'Élargissement du tableau
                            If FPS_INVOICE_Sheet1.RowCount - 1 = -1 Then
                                ' When the invoice grid is empty, unmatched lines start at rank 1.
                                Rang = 1
                            Else
                                ' Otherwise, unmatched lines continue from the rank of the line
                                ' shown in the last grid row, read after the inserts above. For
                                ' example, a last Rang of 8 gives 9, 10 and so on, in fetch order.
                                Rang = Facture.Lignes(FPS_INVOICE_Sheet1.Cells(FPS_INVOICE_Sheet1.RowCount - 1, SAVE_FPS_COL_INVOICE_INDEX).Value).Rang + 1
                            End If
                            For iLigneSPM As Integer = 0 To iInfo.GetUpperBound(0)
                                ' Each unmatched line is appended to Facture.Lignes and shown as
                                ' soon as it is added.
                                If iInfo(iLigneSPM).Rang = -1 Then
                                    iInfo(iLigneSPM).Rang = Rang
                                    Rang += 1
                                    ReDim Preserve Facture.Lignes(Facture.Lignes.GetUpperBound(0) + 1)
                                    Facture.Lignes(Facture.Lignes.GetUpperBound(0)) = iInfo(iLigneSPM)
                                    j = Facture.Lignes.GetUpperBound(0)
                                    'Il nous faut changer le nombre de lignes : 
                                    ChargementEnCours = True

                                    AfficheLignes(True, j, Nothing)

                                    ChargementEnCours = False
                                End If
                            Next

                        Else 'On se pose pas de question : 
                            ' Used when the invoice has no lines yet: the fetched array is copied
                            ' whole and shown from index 0. Later orders in the same call take the
                            ' merge path, because Facture.Lignes is no longer Nothing.
                            ReDim Facture.Lignes(iInfo.GetUpperBound(0))
                            iInfo.CopyTo(Facture.Lignes, 0)
                            iInfo = Nothing

                            'ajout des lignes dans le tableau :
                            j = 0
                            ChargementEnCours = True

                            AfficheLignes(True, j, Nothing)

                            ChargementEnCours = False

                        End If
                    End If
                Catch ex As Exception
                    ' The dialog shows the exception message and stack trace. It is modal, so the
                    ' loop waits until the user closes it, and it is disposed afterwards.
                    Dim frm_err As New FRM_Erreur(ressource.GetString("Error_GettingRequisitionInfo"), _
                                                  ex.Message & ControlChars.Cr & ex.StackTrace, _
                                                  ressource.GetString("Title_CustomerInvoice"), _
                                                  FRM_Erreur.MessageErreurIcone.Error)
                    frm_err.ShowDialog()
                    frm_err.Dispose()
                    Continue For
                End Try

                ' This runs only when fetching the lines raised no error, so a failed order is
                ' not listed.
                FPS_ORDERS_Sheet1.RowCount += 1
                ' The new order row gets 0 as its order id, the document number, and the customer
                ' PO only when REFCLIENT is not null. Column 3 receives the repair order id, which
                ' the duplicate check at the top reads.
                FPS_ORDERS_Sheet1.Cells(FPS_ORDERS_Sheet1.RowCount - 1, Constantes.FPS_COL_CUSTOMERINVOICE_ORDER_IDORDER).Value = 0
                FPS_ORDERS_Sheet1.Cells(FPS_ORDERS_Sheet1.RowCount - 1, Constantes.FPS_COL_CUSTOMERINVOICE_ORDER_NUMBER).Value = newReq(k).NUMDOC

                If Not newReq(k).IsREFCLIENTNull() Then
                    FPS_ORDERS_Sheet1.Cells(FPS_ORDERS_Sheet1.RowCount - 1, Constantes.FPS_COL_CUSTOMERINVOICE_ORDER_CLIENTPO).Value = newReq(k).REFCLIENT
                End If
                FPS_ORDERS_Sheet1.Cells(FPS_ORDERS_Sheet1.RowCount - 1, 3).Value = newReq(k).IDCMDCLIENT
                ' Set for each order that is listed.
                ChangementListeCommande = True
                Changement = True

            Next
        End If

    End Sub

    ''' <summary>
    ''' Works the same way as the repair handler, but for exchange orders. Lines come from
    ''' getInfosLignesEXC, the customer PO comes from REFCUSTOMER, and the exchange order id is kept
    ''' in column 4 of the orders grid instead of column 3.
    ''' </summary>
    Private Sub frm_liste_EXC_Closing(ByVal r As System.Collections.Generic.IList(Of TalvoVia.DTS_Exc_ListeCmdClient.TBL_VEXC_LISTECMDCLIENTRow))
        Dim newReq As New System.Collections.Generic.List(Of TalvoVia.DTS_Exc_ListeCmdClient.TBL_VEXC_LISTECMDCLIENTRow)
        Dim i, j, k, Rang As Integer
        Dim exist As Boolean

        For i = 0 To r.Count - 1
            exist = False
            For j = 0 To FPS_ORDERS_Sheet1.RowCount - 1
                ' Column 4 is the column written further down, so an exchange order already listed
                ' is not added again.
                If r(i).IDCMDCLIENT = FPS_ORDERS_Sheet1.Cells(j, 4).Value Then
                    exist = True
                    Exit For
                End If
            Next
            If Not exist Then
                newReq.Add(r(i))
            End If
        Next
        If newReq.Count <= 0 Then Exit Sub


        Dim iInfo() As TalvoVia.CLigneInvoice
        If newReq.Count > 0 Then
            For k = 0 To newReq.Count - 1
                Try
                    ' A Nothing result still lets the order be listed below, with no lines added.
                    iInfo = webCustomerInvoice.getInfosLignesEXC(newReq(k).IDCMDCLIENT)

                    If Not iInfo Is Nothing Then
                        For Each ligne As TalvoVia.CLigneInvoice In iInfo
                            ligne.m_SelectionCreditNote = True
                        Next

                        ' Same choice as for repairs: merge by IDPN into the existing lines, or
                        ' copy the fetched array as the whole line list.
                        If Not Facture.Lignes Is Nothing Then

                            For iLigneSPM As Integer = 0 To iInfo.GetUpperBound(0)
                                'Ajout des pièces dans le tableau : 
                                Dim ligneTrouvee As Boolean = False


                                For colParcourue As Integer = 0 To FPS_INVOICE_Sheet1.RowCount - 1

                                    If Not ligneTrouvee AndAlso Not LigneGroupe(colParcourue, FPS_INVOICE_Sheet1) Then

                                        ' As for repairs, the first non-group row with the same IDPN
                                        ' takes the line, and the rank follows the last split row
                                        ' of the match.
                                        If FPS_INVOICE_Sheet1.Cells(colParcourue, SAVE_FPS_COL_INVOICE_IDPN).Value = iInfo(iLigneSPM).IDPN Then
                                            If LigneSplit(colParcourue, FPS_INVOICE_Sheet1) Then
                                                While Not colParcourue = FPS_INVOICE_Sheet1.RowCount AndAlso LigneSplit(colParcourue, FPS_INVOICE_Sheet1)
                                                    colParcourue += 1
                                                End While
                                            Else
                                                colParcourue += 1
                                            End If

                                            ' The rank is the Rang of the line in the last row
                                            ' passed over, plus one.
                                            iInfo(iLigneSPM).Rang = Facture.Lignes(FPS_INVOICE_Sheet1.Cells(colParcourue - 1, SAVE_FPS_COL_INVOICE_INDEX).Value).Rang + 1

                                            ReDim Preserve Facture.Lignes(Facture.Lignes.GetUpperBound(0) + 1)
                                            Facture.Lignes(Facture.Lignes.GetUpperBound(0)) = iInfo(iLigneSPM)
                                            j = Facture.Lignes.GetUpperBound(0)
                                            'Il nous faut changer le nombre de lignes : 
                                            ChargementEnCours = True

                                            AfficheLignes(True, j, Nothing)

                                            ChargementEnCours = False

                                            ligneTrouvee = True

                                        End If

                                    End If
                                    ' This is recomputed for every row visited, matched or not.
                                    CalculPrixTotal(0, 0)
                                Next
                                If Not ligneTrouvee Then
                                    ' -1 sends the line to the append pass below.
                                    iInfo(iLigneSPM).Rang = -1
                                End If
                            Next
                            'Une fois que l'on a tous bien traité, on resort les lignes inconuses : 
                            'Élargissement du tableau
                            If FPS_INVOICE_Sheet1.RowCount - 1 = -1 Then
                                Rang = 1
                            Else
                                ' Unmatched exchange lines continue from the last grid row's rank,
                                ' or from 1 when the grid is empty.
                                Rang = Facture.Lignes(FPS_INVOICE_Sheet1.Cells(FPS_INVOICE_Sheet1.RowCount - 1, SAVE_FPS_COL_INVOICE_INDEX).Value).Rang + 1
                            End If
                            For iLigneSPM As Integer = 0 To iInfo.GetUpperBound(0)
                                If iInfo(iLigneSPM).Rang = -1 Then
                                    iInfo(iLigneSPM).Rang = Rang
                                    Rang += 1
                                    ReDim Preserve Facture.Lignes(Facture.Lignes.GetUpperBound(0) + 1)
                                    Facture.Lignes(Facture.Lignes.GetUpperBound(0)) = iInfo(iLigneSPM)
                                    j = Facture.Lignes.GetUpperBound(0)
                                    'Il nous faut changer le nombre de lignes : 
                                    ChargementEnCours = True

                                    AfficheLignes(True, j, Nothing)

                                    ChargementEnCours = False
                                End If
                            Next

                        Else 'On se pose pas de question : 
                            ' The fetched array becomes the whole line list and is shown from
                            ' index 0. Any further orders in this call then merge into it.
                            ReDim Facture.Lignes(iInfo.GetUpperBound(0))
                            iInfo.CopyTo(Facture.Lignes, 0)
                            iInfo = Nothing

                            'ajout des lignes dans le tableau :
                            j = 0
                            ChargementEnCours = True

                            AfficheLignes(True, j, Nothing)

                            ChargementEnCours = False

                        End If
                    End If
                Catch ex As Exception
                    ' The dialog is modal, so the next order is only processed after the user
                    ' closes it.
                    Dim frm_err As New FRM_Erreur(ressource.GetString("Error_GettingRequisitionInfo"), _
                                                  ex.Message & ControlChars.Cr & ex.StackTrace, _
                                                  ressource.GetString("Title_CustomerInvoice"), _
                                                  FRM_Erreur.MessageErreurIcone.Error)
                    frm_err.ShowDialog()
                    frm_err.Dispose()
                    Continue For
                End Try

                ' This runs only when fetching the lines raised no error.
                FPS_ORDERS_Sheet1.RowCount += 1
                FPS_ORDERS_Sheet1.Cells(FPS_ORDERS_Sheet1.RowCount - 1, Constantes.FPS_COL_CUSTOMERINVOICE_ORDER_IDORDER).Value = 0
                FPS_ORDERS_Sheet1.Cells(FPS_ORDERS_Sheet1.RowCount - 1, Constantes.FPS_COL_CUSTOMERINVOICE_ORDER_NUMBER).Value = newReq(k).NUMDOC

                If Not newReq(k).IsREFCUSTOMERNull() Then
                    FPS_ORDERS_Sheet1.Cells(FPS_ORDERS_Sheet1.RowCount - 1, Constantes.FPS_COL_CUSTOMERINVOICE_ORDER_CLIENTPO).Value = newReq(k).REFCUSTOMER
                End If
                ' The duplicate check at the top reads this column, and only when this order's
                ' fetch succeeded.
                FPS_ORDERS_Sheet1.Cells(FPS_ORDERS_Sheet1.RowCount - 1, 4).Value = newReq(k).IDCMDCLIENT
                ChangementListeCommande = True
                Changement = True

            Next
        End If

    End Sub

End Class
