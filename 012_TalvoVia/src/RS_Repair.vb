' Provides generic service operations for repair documents. Most methods create their own
' CDBAccess, instantiate TypeDocument through its New constraint, set IDDocument and bind the
' connection. They then call one load or action method on the document and return either what it
' returned or the property it filled, closing the connection afterwards. Binding may happen before
' or after openBase, but the document call always comes after both. TypeDtsRFDN lets a subclass
' get its concrete RFDN dataset type, and typeDocToDelete is handed to RSDocServer.
' RSRepairCmdFour fixes the types for vendor repair orders and adds order-specific queries,
' notably getPnInfos, which decides whether a line's part number may still be edited.
Option Strict Off
Imports System.Collections.Generic
Imports PeldeRex
Imports AMS_DBTools
Imports System.Data
Public MustInherit Class RS_Repair(Of TypeDocument As {IRepairDoc, New}, TypeDtsRFDN As DataSet, typeDocToDelete As {CDeleteDoc, New})
    Inherits RSDocServer(Of TypeDocument, typeDocToDelete)

    ''' <summary>
    ''' IDDocument is left unset, so the check depends only on refClient and idCmd. The list the
    ''' document returns is passed back after the Finally closes the connection.
    ''' </summary>
    Public Function verifRefClient(ByVal refClient As String, ByVal idCmd As Integer) As ArrayList
        Dim dbAccess As New CDBAccess
        Dim doc As TypeDocument = Activator.CreateInstance(Of TypeDocument)()
        Dim ar As ArrayList
        doc.setDBAccess(dbAccess)
        dbAccess.openBase()
        Try
            ar = doc.verifRefclient(refClient, idCmd)
        Finally
            dbAccess.closeBase()
        End Try
        Return ar
    End Function

    ''' <summary>
    ''' The document comes ready-filled from the caller; no transaction is opened, so its writes
    ''' apply as the document performs them.
    ''' </summary>
    Public Sub saveInfosEnvoi(ByVal doc As IRepairDoc, ByVal idUser As Integer)
        Dim db As New CDBAccess
        doc.setDBAccess(db)
        db.openBase()
        doc.saveInfosEnvoi(idUser)
        db.closeBase()
    End Sub

    ''' <summary>
    ''' loadTransitaire fills doc.Transitaire, which is returned once the connection is closed.
    ''' </summary>
    Public Function getInfosTransitaire(ByVal idDocument As Integer) As DTS_rep_transitaireCmdClient
        Dim doc As TypeDocument = Activator.CreateInstance(Of TypeDocument)()
        doc.IDDocument = idDocument
        Dim db As New CDBAccess()
        db.openBase()
        doc.setDBAccess(db)
        doc.loadTransitaire()
        db.closeBase()
        Return doc.Transitaire
    End Function

    ''' <summary>
    ''' No document is involved: the contact grid is loaded with the session-parameter filter, using
    ''' the tier ID as text (42 becomes "42").
    ''' </summary>
    Public Function getContactByTiers(ByVal idTiers As Integer) As DTS_rep_contactcmdclient
        Dim db As New CDBAccess
        Dim adp As CDataSetAdapter
        db.openBase()
        Dim dtsContact As New DTS_rep_contactcmdclient
        adp = New CDataSetAdapter(GRID.idGridContactTier, db, CAllGridDescriptor.getInstance(), CDataSetAdapter.ETypeFiltrage.eFiltreParamSession)
        adp.load(dtsContact.TBL_CONTACT, idTiers & "")
        db.closeBase()
        Return dtsContact
    End Function

    ''' <summary>
    ''' The user ID is passed to loadContacts; the dataset it fills on doc.Contacts is returned.
    ''' </summary>
    Public Function getContactDocument(ByVal iduser As Integer, ByVal idDocument As Integer) As DTS_rep_contactcmdclient
        Dim db As New CDBAccess
        db.openBase()
        Dim doc As TypeDocument = Activator.CreateInstance(Of TypeDocument)()
        doc.IDDocument = idDocument
        doc.setDBAccess(db)
        doc.loadContacts(iduser)
        db.closeBase()
        Return doc.Contacts
    End Function

    ''' <summary>
    ''' Only the connection string is borrowed from CDBAccess; openBase is never called because a
    ''' table adapter's Fill opens and closes a closed connection itself.
    ''' </summary>
    Public Function getListeSites(ByVal idUser As Integer) As DTS_Sites
        Dim ta As New DTS_SitesTableAdapters.TBA_Sites
        Dim db As New CDBAccess
        ta.Connection.ConnectionString = db.getConnectionString()
        Dim dtsSite As New DTS_Sites
        ta.FillByCmdClient(dtsSite.TBL_Sites, idUser, 0)
        Return dtsSite
    End Function

    ''' <summary>
    ''' Unlike getContactDocument, this returns the array built by getInfosContacts instead of a
    ''' dataset property.
    ''' </summary>
    Public Function getInfosContact(ByVal idDocument As Integer) As TalvoVia.Third.CContact()
        Dim db As New CDBAccess
        Dim doc As TypeDocument = Activator.CreateInstance(Of TypeDocument)()
        doc.IDDocument = idDocument
        db.openBase()
        doc.setDBAccess(db)
        Dim lstcontact() As TalvoVia.Third.CContact = doc.getInfosContacts()
        db.closeBase()
        Return lstcontact
    End Function

    ''' <summary>
    ''' Delivery address: loaded into doc.AddressDelivery.
    ''' </summary>
    Public Function getCoordLivraison(ByVal idDocument As Integer) As DTS_CoordLivraison
        Dim doc As TypeDocument = Activator.CreateInstance(Of TypeDocument)()
        doc.IDDocument = idDocument
        Dim db As New CDBAccess()
        db.openBase()
        doc.setDBAccess(db)
        doc.loadAddressDelivery()
        db.closeBase()
        Return doc.AddressDelivery
    End Function

    ''' <summary>
    ''' Repair address: shares the delivery dataset type and is loaded into doc.AddressRepair.
    ''' </summary>
    Public Function getCoordRepair(ByVal idDocument As Integer) As DTS_CoordLivraison
        Dim doc As TypeDocument = Activator.CreateInstance(Of TypeDocument)()
        doc.IDDocument = idDocument
        Dim db As New CDBAccess()
        db.openBase()
        doc.setDBAccess(db)
        doc.loadAddressRepair()
        db.closeBase()
        Return doc.AddressRepair
    End Function

    ''' <summary>
    ''' Invoicing address: loaded into doc.AddressInvoice.
    ''' </summary>
    Public Function getCoordFacturation(ByVal idDocument As Integer) As DTS_CoordFacturation
        Dim doc As TypeDocument = Activator.CreateInstance(Of TypeDocument)()
        doc.IDDocument = idDocument
        Dim db As New CDBAccess()
        db.openBase()
        doc.setDBAccess(db)
        doc.loadAddressInvoice()
        db.closeBase()
        Return doc.AddressInvoice
    End Function

    ''' <summary>
    ''' The document builds and returns the invoice dataset directly.
    ''' </summary>
    Public Function getInvoices(ByVal idDocument As Integer) As DTS_Rep_Invoice
        Dim doc As TypeDocument = Activator.CreateInstance(Of TypeDocument)()
        doc.IDDocument = idDocument
        Dim db As New CDBAccess()
        db.openBase()
        doc.setDBAccess(db)
        Dim inv As DTS_Rep_Invoice = doc.getInvoices()
        db.closeBase()
        Return inv
    End Function

    ''' <summary>
    ''' The typed return means RSRepairCmdFour receives a DTS_rep_rfdn_cmdclient_plus_four without a
    ''' cast.
    ''' </summary>
    Public Function getRFDNListe(ByVal idDocument As Integer) As TypeDtsRFDN
        Dim doc As TypeDocument = Activator.CreateInstance(Of TypeDocument)()
        doc.IDDocument = idDocument
        Dim db As New CDBAccess()
        db.openBase()
        doc.setDBAccess(db)
        Dim dtsRFDN As TypeDtsRFDN = doc.getRFDNListe()
        db.closeBase()
        Return dtsRFDN
    End Function

    ''' <summary>
    ''' Any exception is rolled back and swallowed, giving False; otherwise the document's own
    ''' Boolean is returned after commit.
    ''' </summary>
    Public Function delete(ByVal idDocument As Integer) As Boolean
        Dim db As New CDBAccess()
        db.openBase()
        Dim doc As TypeDocument = Activator.CreateInstance(Of TypeDocument)()
        doc.IDDocument = idDocument
        doc.setDBAccess(db)
        db.transaction = db.connection.BeginTransaction()
        Try
            delete = doc.delete()
            db.transaction.Commit()
        Catch ex As Exception
            db.transaction.Rollback()
            Return False
        Finally
            db.closeBase()
        End Try
    End Function

    ''' <summary>
    ''' Unlike delete, a failure is rolled back and rethrown; on success the string from
    ''' closeDocument is returned after commit.
    ''' </summary>
    Public Function closeDocument(ByVal idDocument As Integer) As String
        Dim db As New CDBAccess()
        Dim doc As TypeDocument = Activator.CreateInstance(Of TypeDocument)()
        doc.IDDocument = idDocument
        db.openBase()
        db.transaction = db.connection.BeginTransaction()
        doc.setDBAccess(db)
        Try
            closeDocument = doc.closeDocument()
            db.transaction.Commit()
        Catch ex As Exception
            db.transaction.Rollback()
            Throw ex
        Finally
            db.closeBase()
        End Try
    End Function
End Class

''' <summary>
''' Binds the generic repair service to vendor repair orders, their RFDN dataset and CDeleteDoc_RO,
''' and adds order-specific lookups.
''' </summary>
Public Class RSRepairCmdFour
    Inherits RS_Repair(Of CRepairCmdFour, DTS_rep_rfdn_cmdclient_plus_four, CDeleteDoc_RO)

    ''' <summary>
    ''' The list dataset is wrapped in CDatasetBinarySerializer before being returned.
    ''' </summary>
    Public Function getListeFromIDVendor(ByVal IDVendor As Integer) As CDatasetBinarySerializer
        Dim rp As New CRepairCmdFour
        Dim dbAccess As New CDBAccess
        rp.setDBAccess(dbAccess)
        Dim dtsListe As DTS_rep_ListeRepairOrder
        dbAccess.openBase()
        dtsListe = rp.getListeFromIDVendor(IDVendor)
        dbAccess.closeBase()
        Return New CDatasetBinarySerializer(dtsListe)
    End Function

    ''' <summary>
    ''' Grid descriptor 2040 is loaded with the order ID as its first parameter and an empty second
    ''' one.
    ''' </summary>
    Public Function getLgnRoForPrint(ByVal idRo As Integer) As DTS_Rep_LGN_PRINT_RO
        Dim db As New CDBAccess()
        Dim dataAd As New CDataSetAdapter(2040, db, CAllGridDescriptor.getInstance())
        Dim dts As New DTS_Rep_LGN_PRINT_RO()
        db.openBase()
        dataAd.load(dts.TBL_VREP_LGN_PRINT_RO, idRo & "", "")
        db.closeBase()
        Return dts
    End Function

    ''' <summary>
    ''' The document is returned as createROFromRepReq left it; no transaction is opened here.
    ''' </summary>
    Public Function getROFromRepReq(ByVal idReq As Integer) As CRepairCmdFour
        Dim dbaccess As New CDBAccess()
        Dim doc As CRepairCmdFour
        dbaccess.openBase()
        doc = New CRepairCmdFour()
        doc.setDBAccess(dbaccess)
        doc.createROFromRepReq(idReq)
        dbaccess.closeBase()
        Return doc
    End Function

    ''' <summary>
    ''' Same as getROFromRepReq, but the order is built from an exchange ID.
    ''' </summary>
    Public Function getROFromExc(ByVal idExc As Integer) As CRepairCmdFour
        Dim dbaccess As New CDBAccess()
        Dim doc As CRepairCmdFour
        dbaccess.openBase()
        doc = New CRepairCmdFour()
        doc.setDBAccess(dbaccess)
        doc.createROFromExc(idExc)
        dbaccess.closeBase()
        Return doc
    End Function

    Public Function getPnInfos(ByVal idRef As Integer, ByVal idDepot As Integer, ByVal idrep_lgncmdfour As Integer) As DTS_rep_roInfos
        Dim dts As New DTS_rep_roInfos
        Dim dba As New CDBAccess
        dba.openBase()
        Try
        Dim list As New List(Of DataRow)
        Dim ado As New CDataSetAdapter(2025, dba, CAllGridDescriptor.getInstance)
        Dim rowNew As DTS_rep_roInfos.TBL_LGNERow = dts.TBL_LGNE.NewRow
        rowNew.IDREF = idRef
        rowNew.IDDEPOT = idDepot
        rowNew.selection = 0
        If idrep_lgncmdfour > 0 Then
            ' isnull turns a missing link into 0, and converting to Boolean makes any nonzero
            ' linked ID True.
            Dim hasLinkedCmdClient As Boolean = CType(dba.executeRequeteSelectUnique("select isnull(idrep_lgncmdclient,0) from rep_lgncmdfour where id = " & idrep_lgncmdfour), Boolean)
            Dim hasLinkedExc As Boolean = CType(dba.executeRequeteSelectUnique("select isnull(idexc_lgncmdclient,0) from rep_lgncmdfour where id = " & idrep_lgncmdfour), Boolean)

            'info today 07/05/2010: if the vendor request statut is > to 94 we forbid the modification of the part number
            Dim vendorReqStatut As Integer = CType(dba.executeRequeteSelectUnique("select idstatut from rep_cmdfour where id = (select iddocparent from rep_lgncmdfour where id = " & idrep_lgncmdfour & ")"), Integer)
            ' Carries only the existing line's ID, so the adapter loads that saved line.
            Dim rowNewWithLinkedID As DTS_rep_roInfos.TBL_LGNERow = dts.TBL_LGNE.NewRow
            rowNewWithLinkedID.idrep_lgncmdfour = idrep_lgncmdfour

            ' Or evaluates all three conditions; any one locks the part number.
            If hasLinkedCmdClient Or hasLinkedExc Or vendorReqStatut > Statut.RO.EnCoursExpedition Then
                'we impeach to change the part number but we must load the part number info (only modification of qty)
                list.Add(rowNewWithLinkedID)
                'In the actual case we don't expect to modify the part number 
                ' 'cause it's linked to a sales document (req client / exc)
                ado.load(dts.TBL_LGNE, list)
            Else

                'the row is first created empty so we can choose the part number (setting the filled)
                list.Add(rowNew)

                'the row linked is loaded and retreived as idlineOld in order to modify it
                list.Add(rowNewWithLinkedID)
                ' The empty row comes first and the existing line second, so both are loaded in
                ' that order.
                ado.load(dts.TBL_LGNE, list)
            End If

        Else
            'just add empty line that will be filled
            list.Add(rowNew)
            ado.load(dts.TBL_LGNE, list)
        End If
        Finally
            ' Closes the connection whichever branch ran or if a query threw.
            dba.closeBase()
        End Try
        Return dts
    End Function


    ''' <summary>
    ''' Maps the first row of getinfosDivers' first table into SCommande, replacing DBNull with 0 or
    ''' "". If the table has no rows, the default SCommande is returned. The Return inside Try still
    ''' runs the Finally.
    ''' </summary>
    Public Function getInfosDiversRepairOrderAsSCommande(ByVal IDRepairOrder As Integer) As RSPO.SCommande
        Dim dba As New CDBAccess()
        Dim rodoc As New CRepairCmdFour(IDRepairOrder)
        dba.openBase()
        Try
        rodoc.setDBAccess(dba)
        Dim ds As DataSet = rodoc.getinfosDivers()
        Dim conv As New CConvert
        Dim result As New RSPO.SCommande
        If ds.Tables(0).Rows.Count > 0 Then
            result.IDSite = conv.ConvertDBNull(ds.Tables(0).Rows(0).Item("IDSITE"), 0)
            result.IDCriticite = conv.ConvertDBNull(ds.Tables(0).Rows(0).Item("IDCRITICITE"), 0)
            result.Tiers = conv.ConvertDBNull(ds.Tables(0).Rows(0).Item("Tiers"), "")
            result.idTransitaire = conv.ConvertDBNull(ds.Tables(0).Rows(0).Item("IDTransitaire"), 0)
            result.tearDownReport = conv.ConvertDBNull(ds.Tables(0).Rows(0).Item("teardownreport"), "")
        End If
        Return result
        Finally
            dba.closeBase()
        End Try
    End Function


    ''' <summary>
    ''' Same mapping as the SCommande variant, except Tiers goes into Client and the teardown report
    ''' is not copied.
    ''' </summary>
    Public Function getInfosDiversRepairOrderAsSRequisition(ByVal IDRepairOrder As Integer) As RSRequisition.SRequisition
        Dim dba As New CDBAccess()
        Dim rodoc As New CRepairCmdFour(IDRepairOrder)
        dba.openBase()
        Try
        rodoc.setDBAccess(dba)
        Dim ds As DataSet = rodoc.getinfosDivers()
        Dim conv As New CConvert
        Dim result As New RSRequisition.SRequisition
        If ds.Tables(0).Rows.Count > 0 Then
            result.IDSite = conv.ConvertDBNull(ds.Tables(0).Rows(0).Item("IDSITE"), 0)
            result.IDCriticite = conv.ConvertDBNull(ds.Tables(0).Rows(0).Item("IDCRITICITE"), 0)
            result.Client = conv.ConvertDBNull(ds.Tables(0).Rows(0).Item("Tiers"), "")
            result.idTransitaire = conv.ConvertDBNull(ds.Tables(0).Rows(0).Item("IDTransitaire"), 0)
        End If
        Return result
        Finally
            dba.closeBase()
        End Try
    End Function

    ''' <summary>
    ''' isnull makes an order without a linked requisition return 0; for example, order 30 with
    ''' idrep_cmdclient NULL gives 0.
    ''' </summary>
    Public Function getLinkedRRQID(ByVal idRO As Integer) As Integer
        Dim dba As New CDBAccess()
        Dim req As String = "select isnull(idrep_cmdclient,0) from rep_cmdfour where id = " & idRO
        dba.openBase()
        Dim idRRQ As Integer = CType(dba.executeRequeteSelectUnique(req), Integer)
        dba.closeBase()
        Return idRRQ
    End Function

    ''' <summary>
    ''' The service name is whatever ToString yields for this instance.
    ''' </summary>
    Public Overrides Function GetServiceName() As String
        Return Me.ToString
    End Function

End Class
