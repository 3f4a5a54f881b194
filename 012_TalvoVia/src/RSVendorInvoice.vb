' Server-side entry points for vendor invoices and credit notes. Most calls open the shared
' connection, hand it to a CVendorInvoice, CPO or CTools that does the work, close it and return
' the result. Reads return datasets, a dataset serializer or invoice line arrays. save, modify and
' del run their work in one transaction on that connection, commit on success and roll back on an
' exception. getRacineNumdoc builds the invoice-number prefix from the site's default format, and
' del records per-invoice errors under one session id instead of failing.
Imports System.Object
Public Class RSVendorInvoice
    Inherits RSSPM

    ''' <summary>
    ''' One connection object shared by every method of this instance; each method opens it before
    ''' use and closes it afterwards, so overlapping calls on one instance would share it.
    ''' </summary>
    Private dbAccess As New AMS_DBTools.CDBAccess
    Private Tool As New CTools

    ''' <summary>
    ''' Runs the query on the opened connection and wraps the typed dataset in a binary serializer
    ''' for the caller; the next method does the same for the opposite break.
    ''' </summary>
    Public Function getAnnualBreak_FactureesPasRecues(ByVal dt1 As DateTime, ByVal dt2 As DateTime, ByVal idoutlet As Integer) As AMS_DBTools.CDatasetBinarySerializer
        Dim dts As DTS_ACC_AnnualBreak_FactureesPasRecues
        Dim invoice As New CVendorInvoice
        dbAccess.openBase()
        invoice.setAccesBD(dbAccess)
        dts = invoice.getAnnualBreak_FactureesPasRecues(dt1, dt2, idoutlet)
        dbAccess.closeBase()
        Return New AMS_DBTools.CDatasetBinarySerializer(dts)
    End Function
    Public Function getAnnualBreak_RecuesPasFacturees(ByVal dt1 As DateTime, ByVal dt2 As DateTime, ByVal idoutlet As Integer) As AMS_DBTools.CDatasetBinarySerializer
        Dim dts As DTS_ACC_AnnualBreak_RecuesPasFacturees
        Dim invoice As New CVendorInvoice
        dbAccess.openBase()
        invoice.setAccesBD(dbAccess)
        dts = invoice.getAnnualBreak_RecuesPasFacturees(dt1, dt2, idoutlet)
        dbAccess.closeBase()
        Return New AMS_DBTools.CDatasetBinarySerializer(dts)
    End Function

    ''' <summary>
    ''' Reads the site's default format for vendor invoices, or for credit notes when isCN is set:
    ''' rank 0 of the format gives the prefix, and rank 1 gives the counter type, digit count and
    ''' value. The fields are computed before return, including the parent invoice number when
    ''' idFactureParent is not zero.
    ''' </summary>
    Public Function getRacineNumdoc(ByVal idSite As Integer, ByVal isCN As Boolean, ByVal idFactureParent As Integer) As CInvoiceNumDoc
        Dim req As String
        Dim dts As DataSet
        Dim racine As CInvoiceNumDoc
        Dim soustypedoc As String = If(isCN, "BD_VendorCreditNote", "BD_VendorInvoice")
        req = "select typecompteur.libelle as typeCompteur, f.nbdigit , g.valeurinit as racine, f.valeur" & _
            " from format" & _
            " left join formattypecompteur as f on f.idformat = format.idformat and f.rang = 1" & _
            " left join formattypecompteur as g on g.idformat = format.idformat and g.rang = 0" & _
            " left join typecompteur on typecompteur.idtypecompteur = f.idtypecompteur" & _
            " left join soustypedoc on soustypedoc.idsoustypedoc = format.idsoustypedoc" & _
            " where format.idsite = " & idSite & " and soustypedoc.libelle = '" & soustypedoc & "' and format.defaut = 1"

        Try
            dbAccess.openBase()
            dts = dbAccess.executeRequeteSelect(req)
            ' The connection is closed before computeField, and getLinkedInvoice opens and closes
            ' it again itself.
            dbAccess.closeBase()
            ' Both zero rows and more than one default format count as failures; the catch closes
            ' the connection and rethrows.
            If (dts.Tables(0).Rows.Count <> 1) Then
                Throw New Exception("Invalid numdoc request")
            End If
            ' CStr and CInt throw on a null column left by one of the left joins, which also ends
            ' in the catch.
            racine = New CInvoiceNumDoc(CStr(dts.Tables(0).Rows(0)("typeCompteur")), _
                                            CStr(dts.Tables(0).Rows(0)("racine")), _
                                            CInt(dts.Tables(0).Rows(0)("nbdigit")), _
                                            CStr(dts.Tables(0).Rows(0)("valeur")))

            ' The numdoc object keeps this connection so it can look up the parent invoice number.
            racine.setDbAccess(dbAccess)
            racine.computeField(idFactureParent)
        Catch ex As Exception
            dbAccess.closeBase()
            Throw ex
        End Try

        Return racine
    End Function

    Public Function getListeCNF(ByVal modeloading As PeldeRex.eModeLoading, Optional ByVal ligneFiltre As DataSet = Nothing, Optional ByVal filtreManuel As String = "") As CListResult
        Dim invoice As New CVendorInvoice
        Dim listFiltreRow As List(Of DataRow)
        Dim liste As CListResult
        dbAccess.openBase()
        ' Copies the rows of the filter's first table into a list; when no filter dataset is
        ' given, Nothing is passed as the rows. filtreManuel is passed through unchanged.
        If (Not ligneFiltre Is Nothing) Then
            listFiltreRow = New List(Of DataRow)
            For Each row As DataRow In ligneFiltre.Tables(0).Rows
                listFiltreRow.Add(row)
            Next
        End If

        dbAccess.openBase()
        invoice.setAccesBD(dbAccess)
        liste = invoice.getListeCNF(modeloading, listFiltreRow, filtreManuel)
        dbAccess.closeBase()
        Return liste
    End Function

    Public Function getListe(ByVal modeloading As PeldeRex.eModeLoading, Optional ByVal ligneFiltre As DataSet = Nothing, Optional ByVal filtreManuel As String = "") As CListResult
        Dim invoice As New CVendorInvoice
        Dim listFiltreRow As List(Of DataRow)
        Dim liste As CListResult
        dbAccess.openBase()
        If (Not ligneFiltre Is Nothing) Then
            listFiltreRow = New List(Of DataRow)
            For Each row As DataRow In ligneFiltre.Tables(0).Rows
                listFiltreRow.Add(row)
            Next
        End If

        dbAccess.openBase()
        invoice.setAccesBD(dbAccess)
        liste = invoice.getListe(modeloading, listFiltreRow, filtreManuel)
        dbAccess.closeBase()
        Return liste
    End Function

    ''' <summary>
    ''' Forwards the grid name, filter values, user, display-all flag and credit-note flag, and
    ''' returns the plain dataset.
    ''' </summary>
    Public Function getListe(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean, ByVal CN As Boolean) As DataSet
        Dim Facture As New CVendorInvoice
        Dim dtsResult As New DataSet

        dbAccess.openBase()
        Facture.setAccesBD(dbAccess)
        dtsResult = Facture.getListe(Spread, Filtre, IDUser, DisplayAll, CN)
        dbAccess.closeBase()
        Return dtsResult
    End Function

    Public Function getListePOFacture(ByVal IDFournisseur As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Dim PO As New CPO
        Dim dtsResult As New DataSet

        ' The supplier id is set on the CPO before the query, which lists that supplier's orders
        ' for invoicing.
        PO.IDFournisseur = IDFournisseur

        dbAccess.openBase()
        PO.setAccesBD(dbAccess)
        dtsResult = PO.getListePOFacture(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()
        Return dtsResult
    End Function

    Public Function getGeneralInfos(ByVal IDFacture As Integer, ByVal Spread As String, ByVal IDUser As Integer, ByVal isCN As Boolean) As CVendorInvoice
        Dim Facture As New CVendorInvoice

        'Récupération des infos générales pour afficher la grille
        Facture.IDFacture = IDFacture

        dbAccess.openBase()
        Facture.setAccesBD(dbAccess)

        Facture.getGeneralInfos(Spread, IDUser, isCN)
        dbAccess.closeBase()
        Return Facture
    End Function

    Public Function getListeSites(ByVal IDUser As Integer, ByVal IDFacture As Integer) As DataSet
        Dim Facture As New CVendorInvoice
        Dim dtsResult As DataSet

        Facture.IDFacture = IDFacture

        dbAccess.openBase()
        Facture.setAccesBD(dbAccess)

        dtsResult = Facture.getListeSites(IDUser)
        dbAccess.closeBase()

        Return dtsResult
    End Function

    Public Function getInfosLignes(ByVal IDFacture As Integer, ByVal Spread As String, ByVal IDUser As Integer, ByVal isCN As Boolean) As CLigneInvoice()
        Dim Facture As New CVendorInvoice

        'Récupération des lignes d'une facture
        Facture.IDFacture = IDFacture

        dbAccess.openBase()
        Facture.setAccesBD(dbAccess)
        Facture.getInfosLignes(Spread, IDUser, isCN)
        dbAccess.closeBase()
        ' Returns the Lignes array left on the invoice object; the next three methods do the same
        ' starting from a supplier order id.
        Return Facture.Lignes
    End Function

    Public Function getInfosLignesCmd(ByVal IDCmdFour As Integer, ByVal Spread As String, ByVal IDUser As Integer) As CLigneInvoice()
        'Récupération des lignes de la facture associé a une commande fournisseur
        Dim Facture As New CVendorInvoice

        dbAccess.openBase()
        Facture.setAccesBD(dbAccess)
        Facture.getInfosLignesCmd(IDCmdFour, Spread, IDUser)
        dbAccess.closeBase()

        Return Facture.Lignes
    End Function

    Public Function getInfosLignesRO(ByVal IDCmdFour As Integer) As CLigneInvoice()
        ' renvoi la liste des lignes d'une facture pour un retour de prêt associé a une commande fournisseur
        Dim Facture As New CVendorInvoice

        dbAccess.openBase()
        Facture.setAccesBD(dbAccess)
        Facture.getInfosLignesRO(IDCmdFour)
        dbAccess.closeBase()

        Return Facture.Lignes
    End Function

    Public Function getInfosLignesEO(ByVal IDCmdFour As Integer) As CLigneInvoice()
        ' renvoi la liste des lignes d'une facture pour un retour de prêt associé a une commande fournisseur
        Dim Facture As New CVendorInvoice

        dbAccess.openBase()
        Facture.setAccesBD(dbAccess)
        Facture.getInfosLignesEO(IDCmdFour)
        dbAccess.closeBase()

        Return Facture.Lignes
    End Function


    ''' <summary>
    ''' Saves a new invoice in one transaction; IDNumdoc is set from the invoice once its save has
    ''' run.
    ''' </summary>
    Public Function save(ByVal Facture As CVendorInvoice, ByRef IDNumdoc As Integer, ByVal IDUser As Integer) As Integer
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Facture.setAccesBD(dbAccess)
        Try
            Facture.save(IDUser)
            IDNumdoc = Facture.IDNumDoc
            dbAccess.transaction.Commit()
        Catch ex As DuplicateNameException
            dbAccess.transaction.Rollback()
            Facture.IDFacture = -1
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw (ex)
        Finally
            dbAccess.closeBase()
        End Try
        Return Facture.IDFacture
    End Function

    ''' <summary>
    ''' Same transaction flow as save, for an existing invoice; a DuplicateNameException rolls back
    ''' and returns -1.
    ''' </summary>
    Public Function modify(ByVal Facture As CVendorInvoice, ByRef IDNumdoc As Integer, ByVal IDUser As Integer) As Integer
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Facture.setAccesBD(dbAccess)
        Try
            Facture.modify(IDUser)
            IDNumdoc = Facture.IDNumDoc
            dbAccess.transaction.Commit()
        Catch ex As DuplicateNameException
            dbAccess.transaction.Rollback()
            Return -1
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw (ex)
        Finally
            dbAccess.closeBase()
        End Try
    End Function

    ''' <summary>
    ''' Deletes each invoice in turn within one transaction. Errors reported by one deletion do not
    ''' stop the loop; they are written to ERREUR. Any exception rolls back every deletion and error
    ''' row.
    ''' </summary>
    Public Function del(ByVal IDFacture() As Integer) As Integer
        Dim IDSession As Integer
        Dim ListeErreur As New ArrayList
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Tool.setAccesBD(dbAccess)
        Try
            Dim Facture As CVendorInvoice
            Dim i As Integer
            For i = 0 To IDFacture.GetUpperBound(0)
                Facture = New CVendorInvoice
                Facture.IDFacture = IDFacture(i)
                Facture.setAccesBD(dbAccess)
                ListeErreur = Facture.del

                If ((Not ListeErreur Is Nothing) AndAlso (ListeErreur.Count > 0)) Then
                    ' The session id is fetched once, at the first invoice that reports errors, so
                    ' all error rows from this call share it.
                    If (IDSession = 0) Then
                        IDSession = Tool.getFirstID("ERREUR", "IDSESSION")
                    End If
                    Dim j As Integer
                    For j = 0 To ListeErreur.Count - 1
                        ' Each row stores the session, the invoice id and the message with every
                        ' double quote doubled, so a"b becomes a""b inside the quoted value.
                        dbAccess.executeRequeteAction("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) VALUES(" & IDSession & ", " & IDFacture(i) & ", """ & CStr(ListeErreur(j)).Replace("""", """""") & """)")
                    Next
                End If
            Next
            dbAccess.transaction.Commit()
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try
        ' Returns 0 when no invoice reported errors, otherwise the negated session id, for example
        ' -17 for session 17.
        Return -(IDSession)
    End Function
    Public Overrides Function GetServiceName() As String

    End Function
End Class
