Imports System.Web.Services.Protocols
Imports SPM_Core.Module1
Imports TalvoVia
Imports FarPoint.Win.Spread


Partial Public Class MDI
    Inherits System.Windows.Forms.Form

#Region "définition des constantes pour les positions des boutons des menus :"
#End Region

#Region "Ouvre un document à l'aide d'un FRM_OpenDoc"
    ''' <summary>
    ''' Ouverture d'un RFQ, d'une Requisition, d'un Quotation, d'un cde fournisseur ou d'une receipt
    ''' </summary>
    ''' <param name="typeDoc"></param>
    ''' <param name="mode"></param>
    ''' <remarks></remarks>
    Friend Sub OpenFRM_OpenDoc(ByVal typeDoc As TypeDocument, ByRef mode As SPM_Core.Module1.ModeOuverture, Optional ByVal numdoc As String = Nothing)

        ' Holds either an FRM_OpenPN or an FRM_OpenDoc, so TextBox_Name and getTypeDoc are
        ' resolved at run time. It stays Nothing when the caller supplies numdoc, and the list
        ' fallback near the end relies on that to tell whether a dialog was shown.
        Dim frm_OpenDoc As Object
        Dim tmpds As DataSet
        ' A single filter string handed to the getListe services: an operator followed by the
        ' quoted text, e.g. typed PO123 gives ` LIKE "PO123"`.
        Dim Params(0) As String
        ' Column of the first result row that holds the document's numeric id: 0 by default, set
        ' to 1 by the invoice branches whose lists carry it in the second column.
        Dim POS_CB As Integer
        Dim ok_open As Boolean = False
        ' Receives that column value through implicit conversion, so the column must hold
        ' something convertible to Integer.
        Dim numDocResult As Integer
        initDocumentsInfos()
        If numdoc Is Nothing Then
            ' Purchase notices returned have their own selection dialog, and any result other than
            ' OK abandons the open.
            If typeDoc = TypeDocument.PurchaseNoticeReturned Then
                frm_OpenDoc = New FRM_OpenPN
                If frm_OpenDoc.ShowDialog <> DialogResult.OK Then Exit Sub
            Else
                'on ouvre la fenetre permettant de choisir le doc à ouvrir
                Dim typeDocSelectionne As String = ""
                Dim featureFound As Boolean = False

                initDocumentsInfos()
                ' Looks up the type's preInit string used to preset the dialog; if several entries
                ' share the type, the last one wins.
                For Each docInfo As DocumentInfos In DocumentsInfos
                    If typeDoc = docInfo.typeDoc Then
                        typeDocSelectionne = docInfo.preInit
                        featureFound = True
                    End If
                Next

                ' A known type opens the dialog already set to that type. Otherwise the dialog is
                ' opened with the True flag so the user can pick the type, which is then read back
                ' through getTypeDoc; only Cancel exits there, any other result continues.
                If featureFound Then
                    'on se rend au type de document
                    frm_OpenDoc = New FRM_OpenDoc(typeDocSelectionne, False, typeDoc)
                    If frm_OpenDoc.ShowDialog <> DialogResult.OK Then Exit Sub
                Else
                    If Not typeDoc = TypeDocument.PurchaseNoticeReturned Then
                        frm_OpenDoc = New FRM_OpenDoc("", True, Nothing)
                        'on parametre la fenetre
                        If frm_OpenDoc.ShowDialog = DialogResult.Cancel Then Exit Sub
                        'on recupere le document choisi
                        typeDoc = frm_OpenDoc.getTypeDoc
                    Else
                        frm_OpenDoc = New FRM_OpenDoc("", False, Nothing)
                        If frm_OpenDoc.ShowDialog <> DialogResult.OK Then Exit Sub
                    End If
                End If
            End If

            'on lance l'attente
            DebutAttente()

            ' Returned purchase notices are matched exactly with =, the other types with LIKE, so
            ' only the latter accept a pattern.
            If typeDoc = TypeDocument.PurchaseNoticeReturned Then
                Params(0) = " =""" + frm_OpenDoc.TextBox_Name.Text + """"
            Else
                Params(0) = " LIKE """ + frm_OpenDoc.TextBox_Name.Text + """"
            End If

            ' Keeps the typed text in numdoc: the RFQ retry, the opendoc calls and the list
            ' fallback all use it after the dialog is gone.
            numdoc = frm_OpenDoc.TextBox_Name.Text
        Else
            ' With a number from the caller the type comes from GetDocType, overriding whatever
            ' typeDoc was passed in.
            typeDoc = GetDocType(numdoc)

            Params(0) = " LIKE """ & numdoc & """"
        End If

        POS_CB = 0

        Try
        ' List-based types query their web service with Params. Repair, exchange and work orders
        ' instead pass the raw numdoc to opendoc. Any type with no Case leaves tmpds Nothing and
        ' falls to the list fallback.
        Select Case typeDoc
            Case TypeDocument.Delivery
                Try
                    tmpds = webDelivery.getListe("LIST_DELIVERY", Params, User.IDUser, False)

                Catch ex As SoapException
                    Dim frm_err1 As New FRM_Erreur("Erreur dans la fonction OpenFRM_OpenDoc", ex.Message & vbCr & ex.StackTrace, "Erreur dans MDI", FRM_Erreur.MessageErreurIcone.Error)
                    frm_err1.ShowDialog()
                    frm_err1.Dispose()
                    Exit Sub
                End Try

            Case TypeDocument.PurchaseNoticeReturned
                ' Strips the characters in K_CARACT_PARASITES out of the already built filter
                ' before the purchase notice query.
                Params(0) = RetireCaracteres(Params(0), Constantes.K_CARACT_PARASITES)
                Try
                    tmpds = webPN.getListe("LIST_PN", -1, Params, User.IDUser, False, False, False)

                Catch ex As SoapException
                    Dim frm_err1 As New FRM_Erreur("Erreur dans la fonction OpenFRM_OpenDoc", ex.Message & vbCr & ex.StackTrace, "Erreur dans MDI", FRM_Erreur.MessageErreurIcone.Error)
                    frm_err1.ShowDialog()
                    frm_err1.Dispose()
                    Exit Sub
                End Try
            Case TypeDocument.PurchaseOrder
                Try
                    tmpds = webPO.getListe("LIST_PO", Params, User.IDUser, False)

                Catch ex As SoapException
                    Dim frm_err1 As New FRM_Erreur("Erreur dans la fonction OpenFRM_OpenDoc", ex.Message & vbCr & ex.StackTrace, "Erreur dans MDI", FRM_Erreur.MessageErreurIcone.Error)
                    frm_err1.ShowDialog()
                    frm_err1.Dispose()
                    Exit Sub
                End Try
            Case TypeDocument.Quotation
                Try
                    tmpds = webQuotation.getListe("LIST_QUOTATION", Params, User.IDUser, False)

                Catch ex As SoapException
                    Dim frm_err1 As New FRM_Erreur("Erreur dans la fonction OpenFRM_OpenDoc", ex.Message & vbCr & ex.StackTrace, "Erreur dans MDI", FRM_Erreur.MessageErreurIcone.Error)
                    frm_err1.ShowDialog()
                    frm_err1.Dispose()
                    Exit Sub
                End Try

            Case TypeDocument.Receipt
                Try
                    tmpds = webReceipt.getListe("LIST_RECEIPT", Params, User.IDUser, False)

                Catch ex As SoapException
                    Dim frm_err1 As New FRM_Erreur("Erreur dans la fonction OpenFRM_OpenDoc", ex.Message & vbCr & ex.StackTrace, "Erreur dans MDI", FRM_Erreur.MessageErreurIcone.Error)
                    frm_err1.ShowDialog()
                    frm_err1.Dispose()
                    Exit Sub
                End Try
            Case TypeDocument.Requisition
                Try

                    tmpds = webRequisition.getListe("LIST_REQUISITION", Params, User.IDUser, False)

                Catch ex As SoapException
                    Dim frm_err1 As New FRM_Erreur("Erreur dans la fonction OpenFRM_OpenDoc", ex.Message & vbCr & ex.StackTrace, "Erreur dans MDI", FRM_Erreur.MessageErreurIcone.Error)
                    frm_err1.ShowDialog()
                    frm_err1.Dispose()
                    Exit Sub
                End Try

            Case TypeDocument.Rfq
                Try
                    tmpds = webRFQ.getListe("LIST_RFQ", Params, User.IDUser, False)
                    ' A vendor's request is numbered with the RFQ's number and " - " its code (FRM_RFQ):
                    ' the RFQ's own number finds its requests, the first of which opens it with every tab.
                    If tmpds.Tables(0).Rows.Count = 0 Then
                        tmpds = webRFQ.getListe("LIST_RFQ", New String() {" LIKE """ & numdoc & " - %"""}, User.IDUser, False)
                        ' Drops every row after the first so the count test below sees exactly one
                        ' hit and opens it. E.g. R100 matches nothing, the retry pattern ` LIKE
                        ' "R100 - %"` finds R100 - A and R100 - B, and only R100 - A is kept. If
                        ' the retry also finds nothing the count stays 0 and the list path is
                        ' taken.
                        Do While tmpds.Tables(0).Rows.Count > 1 : tmpds.Tables(0).Rows.RemoveAt(1) : Loop
                    End If

                Catch ex As SoapException
                    Dim frm_err1 As New FRM_Erreur("Erreur dans la fonction OpenFRM_OpenDoc", ex.Message & vbCr & ex.StackTrace, "Erreur dans MDI", FRM_Erreur.MessageErreurIcone.Error)
                    frm_err1.ShowDialog()
                    frm_err1.Dispose()
                    Exit Sub
                End Try

            Case TypeDocument.RepairOrder
                Try
                    ' This branch, like the exchange, work order and invoice branches, catches any
                    ' Exception, while the others catch only SoapException and let other failures
                    ' leave the method after Finally runs.
                    tmpds = rs_RepairCmdFour.opendoc(numdoc)
                Catch ex As Exception
                    Dim frm_err1 As New FRM_Erreur("Erreur dans la fonction OpenFRM_OpenDoc", ex.Message & vbCr & ex.StackTrace, "Erreur dans MDI", FRM_Erreur.MessageErreurIcone.Error)
                    frm_err1.ShowDialog()
                    frm_err1.Dispose()
                    Exit Sub
                End Try
            Case TypeDocument.RepairRequisition
                Try
                    tmpds = rs_RepairReq.opendoc(numdoc)
                Catch ex As SoapException
                    Dim frm_err1 As New FRM_Erreur("Erreur dans la fonction OpenFRM_OpenDoc", ex.Message & vbCr & ex.StackTrace, "Erreur dans MDI", FRM_Erreur.MessageErreurIcone.Error)
                    frm_err1.ShowDialog()
                    frm_err1.Dispose()
                    Exit Sub
                End Try
            Case TypeDocument.ExchangeOrder
                Try
                    tmpds = rs_ExchangeFour.opendoc(numdoc)
                Catch ex As Exception
                    Dim frm_err1 As New FRM_Erreur("Erreur dans la fonction OpenFRM_OpenDoc", ex.Message & vbCr & ex.StackTrace, "Erreur dans MDI", FRM_Erreur.MessageErreurIcone.Error)
                    frm_err1.ShowDialog()
                    frm_err1.Dispose()
                    Exit Sub
                End Try
            Case TypeDocument.ExchangeClient
                Try
                    tmpds = rs_ExchangeClient.opendoc(numdoc)
                Catch ex As Exception
                    Dim frm_err1 As New FRM_Erreur("Erreur dans la fonction OpenFRM_OpenDoc", ex.Message & vbCr & ex.StackTrace, "Erreur dans MDI", FRM_Erreur.MessageErreurIcone.Error)
                    frm_err1.ShowDialog()
                    frm_err1.Dispose()
                    Exit Sub
                End Try
            Case TypeDocument.WorkOrder
                Try
                    tmpds = rs_WorkOrder.opendoc(numdoc)
                Catch ex As Exception
                    Dim frm_err1 As New FRM_Erreur("Erreur dans la fonction OpenFRM_OpenDoc", ex.Message & vbCr & ex.StackTrace, "Erreur dans MDI", FRM_Erreur.MessageErreurIcone.Error)
                    frm_err1.ShowDialog()
                    frm_err1.Dispose()
                    Exit Sub
                End Try
            Case TypeDocument.CustomerInvoice
                Try
                    tmpds = webCustomerInvoice.getListe("LIST_CustomerInvoice", Params, User.IDUser, False, False)
                    ' The last argument is False here and True in the invoice status branches
                    ' below; the query and id column are otherwise the same.
                    POS_CB = 1
                Catch ex As Exception
                    Dim frm_err1 As New FRM_Erreur("Erreur dans la fonction OpenFRM_OpenDoc", ex.Message & vbCr & ex.StackTrace, "Erreur dans MDI", FRM_Erreur.MessageErreurIcone.Error)
                    frm_err1.ShowDialog()
                    frm_err1.Dispose()
                    Exit Sub
                End Try
            Case TypeDocument.VendorInvoice
                Try
                    tmpds = webVendorInvoice.getListe("LIST_VendorInvoice", Params, User.IDUser, False, False)
                    POS_CB = 1
                Catch ex As Exception
                    Dim frm_err1 As New FRM_Erreur("Erreur dans la fonction OpenFRM_OpenDoc", ex.Message & vbCr & ex.StackTrace, "Erreur dans MDI", FRM_Erreur.MessageErreurIcone.Error)
                    frm_err1.ShowDialog()
                    frm_err1.Dispose()
                    Exit Sub
                End Try
            Case TypeDocument.CustomerInvoiceStatus
                Try
                    tmpds = webCustomerInvoice.getListe("LIST_CustomerInvoice", Params, User.IDUser, False, True)
                    POS_CB = 1
                Catch ex As Exception
                    Dim frm_err1 As New FRM_Erreur("Erreur dans la fonction OpenFRM_OpenDoc", ex.Message & vbCr & ex.StackTrace, "Erreur dans MDI", FRM_Erreur.MessageErreurIcone.Error)
                    frm_err1.ShowDialog()
                    frm_err1.Dispose()
                    Exit Sub
                End Try
            Case TypeDocument.VendorInvoiceStatus
                Try
                    tmpds = webVendorInvoice.getListe("LIST_VendorInvoice", Params, User.IDUser, False, True)
                    POS_CB = 1
                Catch ex As Exception
                    Dim frm_err1 As New FRM_Erreur("Erreur dans la fonction OpenFRM_OpenDoc", ex.Message & vbCr & ex.StackTrace, "Erreur dans MDI", FRM_Erreur.MessageErreurIcone.Error)
                    frm_err1.ShowDialog()
                    frm_err1.Dispose()
                    Exit Sub
                End Try
            Case TypeDocument.ItemSite
                ' Item sites cannot be opened here; the message is shown and Finally still ends
                ' the wait.
                MessageBox.Show("Not Found")
                Exit Sub
        End Select
        Finally
            'on arrete l'attente
            FinAttente(False)
        End Try
        ' Only a result of exactly one row opens a document directly. No dataset, no rows or
        ' several rows send repair, exchange and work order types to their full list screen, and
        ' every other type to the filtered list further down.
        If tmpds Is Nothing OrElse tmpds.Tables(0).Rows.Count <> 1 Then

            Select Case typeDoc
                Case TypeDocument.ExchangeClient
                    FRM_DocListe.Open(FRM_DocListe.ETypeNewList.ExchangeClientFlat, FRM_DocListe.EModeListe.Standard)
                    Exit Sub

                Case TypeDocument.ExchangeOrder
                    FRM_DocListe.Open(FRM_DocListe.ETypeNewList.EO, FRM_DocListe.EModeListe.Standard)
                    Exit Sub
                Case TypeDocument.RepairRequisition
                    FRM_DocListe.Open(FRM_DocListe.ETypeNewList.RepairRequisition, FRM_DocListe.EModeListe.Standard)
                    Exit Sub
                Case TypeDocument.RepairOrder
                    FRM_DocListe.Open(FRM_DocListe.ETypeNewList.RepairOrder, FRM_DocListe.EModeListe.Standard)
                    Exit Sub
                Case TypeDocument.WorkOrder
                    FRM_DocListe.Open(FRM_DocListe.ETypeNewList.WO, FRM_DocListe.EModeListe.Standard)
                    Exit Sub
                Case Else
                    ok_open = False
            End Select
        Else
            ok_open = True
            ' Reads the id from the first row at POS_CB, e.g. column 1 for a vendor invoice.
            numDocResult = tmpds.Tables(0).Rows(0)(POS_CB)
            If typeDoc = TypeDocument.Delivery Then
                ' A dropship delivery is forced to open in write mode. Because mode is ByRef, the
                ' caller's variable also sees the change.
                Dim dropship As Boolean = tmpds.Tables(0).Rows(0)("ISDROPSHIP")
                If dropship Then
                    mode = SPM_Core.Module1.ModeOuverture.ecriture
                End If
            End If
        End If

        ' After Dispose the variable still refers to the form, so the test below still knows a
        ' dialog was used.
        If frm_OpenDoc IsNot Nothing Then
            frm_OpenDoc.Close()
            frm_OpenDoc.Dispose()
        End If
        If Not ok_open Then 'on envoie une FRM_List
            Dim t_param(10) As String
            ' The dialog is disposed above: numdoc holds the text that was typed in it.
            If frm_OpenDoc IsNot Nothing AndAlso Not numdoc = "" Then
                t_param(0) = numdoc
                ' Passes the typed text as the first of eleven list parameters, so the list opens
                ' filtered on it in extended selection mode.
                OpenFRM_List(typeDoc, False, FarPoint.Win.Spread.OperationMode.ExtendedSelect, True, t_param, True, -1)
            Else
                Exit Sub
            End If
        Else
            ' Opens the single matched document by its numeric id, in the mode chosen above.
            openDoc(typeDoc, numDocResult, mode)
        End If
    End Sub

    ''' <summary>
    ''' Ouvre un document à partir d'un seul numdoc donné en paramètre
    ''' </summary>
    ''' <param name="numdoc">the numdoc</param>
    ''' <remarks>Cette méthode va chercher le doctype associé au numdoc, et la methode openDoc dans le MDI pour ouvrir le doc</remarks>
    Public Sub openByNumdoc(ByVal numdoc As String)
        ' Goes through the m_MDI instance rather than Me. The Nothing type is replaced by
        ' GetDocType because numdoc is set. The read mode is a constant passed ByRef, so a
        ' dropship switch to write mode is not seen here.
        m_MDI.OpenFRM_OpenDoc(Nothing, SPM_Core.Module1.ModeOuverture.lecture, numdoc)
    End Sub

#End Region
End Class
