' Base class for a repair document server. It holds the order header (through CDocServer), a
' dataset with a single line, several satellite datasets (contacts, delivery, repair and invoice
' addresses, forwarder, shipping info), a fees manager and a certificate object. It moves all of
' these to and from the database through CDataSetAdapter instances, each keyed by a grid ID taken
' from m_spiderIds and filtered by the document ID. load and save run fixed sequences: the header
' and line come first, because fees and certificates are attached to the line ID that saveLignes
' records. Satellite tables are rewritten by deleting every stored row of the document and
' inserting the in-memory rows again as Added. isModified, endEdit and acceptChanges walk the same
' members to detect or clear pending changes.
Imports PeldeRex
Imports PeldeRex.CAllGridDescriptor
Imports System.Collections
Imports TalvoVia.Third
Imports TalvoVia.Reporting.SAV
Imports TalvoVia.delegates
''' <summary>
''' The New constraints on the dataset types let this class build them itself: typeDtsLigne in
''' loadLine and typeDtsRFDN in getRFDNListe. The command and list types are passed on to
''' CDocServer, and the line row type is what Line hands back from the first table of the line
''' dataset.
''' </summary>
<System.Serializable()> Public MustInherit Class CRepair(Of typeDtsCmd As {New, DataSet}, typeDtsLigne As {New, DataSet}, typeRowCmd As DataRow, _
                                          typeRowLigne As DataRow, typeDtsListe As {New, DataSet}, typeDtsRFDN As {New, DataSet})
    Inherits CDocServer(Of typeDtsCmd, typeRowCmd, typeDtsListe)
    Implements IRepairDoc
#Region "Declaration des champs"
    ''' <summary>
    ''' Nothing when no line row exists for the document. saveFrais and saveCertifs test for that
    ''' and then read the line ID from the database instead of from IDLigne.
    ''' </summary>
    Private m_dtsLignes As typeDtsLigne
    Private m_dtsContacts As DTS_rep_contactcmdclient
    Private m_dtsAddressDelivery As DTS_CoordLivraison
    Private m_dtsAddressRepair As DTS_CoordLivraison
    Private m_dtsAddressInvoice As DTS_CoordFacturation
    Private m_dtsTransitaire As DTS_rep_transitaireCmdClient
    ''' <summary>
    ''' Created in init from the document type. loadFrais, saveFrais and isModified call it without
    ''' a null test, so it has to exist before any of them runs.
    ''' </summary>
    Private m_fraisManager As CFraisManager 'Frais hors lignes
    ''' <summary>
    ''' The constructors put an empty CCert here once the base constructor has returned, while init
    ''' resets it to Nothing. loadCertifs replaces it with whatever the certificate manager loads.
    ''' </summary>
    Private m_certif As CCert
    Private m_dtsInfosEnvoi As DTS_InfosEnvoi
#End Region

#Region "Propriétés"
    ''' <summary>
    ''' These members are implemented by subclasses over their own columns. saveLignes writes
    ''' IDLigne with the first saved ID, and saveFrais and saveCertifs read it back. IDTiers selects
    ''' which third party's contacts saveContacts copies.
    ''' </summary>
    Protected MustOverride Function isIDLigneNull() As Boolean
    Protected MustOverride Property IDLigne() As Integer
    Protected MustOverride ReadOnly Property IDTiers() As Integer
    ''' <summary>
    ''' The returned column name is concatenated directly into the SQL built by verifRefClient.
    ''' </summary>
    Protected MustOverride Function getCmdRefFieldName() As String
    Public Property Ligne() As typeDtsLigne
        Get
            Return m_dtsLignes
        End Get
        Set(ByVal value As typeDtsLigne)
            m_dtsLignes = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the first row of the first table. It fails if m_dtsLignes is Nothing or that table
    ''' is empty. loadLine avoids the empty case by setting the dataset to Nothing when no row comes
    ''' back.
    ''' </summary>
    Public ReadOnly Property Line() As typeRowLigne
        Get
            Return m_dtsLignes.Tables(0).Rows(0)
        End Get
    End Property

    Public Property FraisManager() As CFraisManager
        Get
            Return m_fraisManager
        End Get
        Set(ByVal value As CFraisManager)
            m_fraisManager = value
        End Set
    End Property

    Public Property Contacts() As DTS_rep_contactcmdclient Implements IRepairDoc.Contacts
        Get
            Return m_dtsContacts
        End Get
        Set(ByVal Value As DTS_rep_contactcmdclient)
            m_dtsContacts = Value
        End Set
    End Property

    Public Property AddressDelivery() As DTS_CoordLivraison Implements IRepairDoc.AddressDelivery
        Get
            Return m_dtsAddressDelivery
        End Get
        Set(ByVal Value As DTS_CoordLivraison)
            m_dtsAddressDelivery = Value
        End Set
    End Property

    Public Property AddressRepair() As DTS_CoordLivraison Implements IRepairDoc.AddressRepair
        Get
            Return m_dtsAddressRepair
        End Get
        Set(ByVal Value As DTS_CoordLivraison)
            m_dtsAddressRepair = Value
        End Set
    End Property

    Public Property AddressInvoice() As DTS_CoordFacturation Implements IRepairDoc.AddressInvoice
        Get
            Return m_dtsAddressInvoice
        End Get
        Set(ByVal Value As DTS_CoordFacturation)
            m_dtsAddressInvoice = Value
        End Set
    End Property

    Public Property Transitaire() As DTS_rep_transitaireCmdClient Implements IRepairDoc.Transitaire
        Get
            Return m_dtsTransitaire
        End Get
        Set(ByVal Value As DTS_rep_transitaireCmdClient)
            m_dtsTransitaire = Value
        End Set
    End Property

    Public Property InfosEnvoi() As DTS_InfosEnvoi Implements IRepairDoc.InfosEnvoi
        Get
            Return m_dtsInfosEnvoi
        End Get
        Set(ByVal Value As DTS_InfosEnvoi)
            m_dtsInfosEnvoi = Value
        End Set
    End Property
#End Region
#Region "Saving"

    ''' <summary>
    ''' Loads the header information, then the line, then the certificates and fees that depend on
    ''' the line, then the shipping info. Addresses, contacts and the forwarder are not loaded here.
    ''' They have their own load methods exposed through IRepairDoc.
    ''' </summary>
    Friend Overridable Sub load() Implements IDocServer.load
        loadGeneralInfos()
        loadLine()
        loadCertifs()
        loadFrais()
        loadInfosEnvoi()
    End Sub


    ''' <summary>
    ''' The default returns Nothing, which makes loadCertifs and saveCertifs do nothing. A subclass
    ''' enables certificates by returning a manager; every call creates a new one.
    ''' </summary>
    Protected Overridable Function getNewCertifManager() As CCertif_Saveable
        Return Nothing
    End Function
    Friend Sub loadCertifs()
        ' Without a line there is no ID to key the certificates on.
        If m_dtsLignes Is Nothing Then Exit Sub
        Dim certifManager = getNewCertifManager()
        If certifManager Is Nothing Then Return
        ' Reads the ID column of the line row and hands it to the manager.
        m_certif = certifManager.load(Line("ID"))
    End Sub

    Friend Sub loadFrais()
        If m_dtsLignes Is Nothing Then Return
        ' Fees are loaded with the line row, the CMD header and the shared database access, so a
        ' document without a line loads no fees.
        m_fraisManager.load(Line, CMD, m_dbAccess)
    End Sub

    ''' <summary>
    ''' Always builds a new line dataset, which discards any unsaved line edits, and fills its first
    ''' table with the rows whose parent is IDDocument.
    ''' </summary>
    Friend Overridable Sub loadLine()
        Dim ln As New CDataSetAdapter(m_spiderIds.IdLignes, m_dbAccess, _
                                      PeldeRex.CAllGridDescriptor.getInstance(), _
                                      CDataSetAdapter.ETypeFiltrage.AUCUN)

        m_dtsLignes = New typeDtsLigne
        ln.load(m_dtsLignes.Tables(0), IDDocument)

        ' An empty result becomes Nothing, so every caller can test m_dtsLignes alone rather than
        ' also counting rows before it uses Line.
        If m_dtsLignes.Tables(0).Rows.Count = 0 Then
            m_dtsLignes = Nothing
        End If
    End Sub

    ''' <summary>
    ''' This and the following load methods each build a fresh dataset, so any pending edits in the
    ''' previous one are dropped.
    ''' </summary>
    Friend Sub loadAddressDelivery() Implements IRepairDoc.loadAddressDelivery
        m_dtsAddressDelivery = New DTS_CoordLivraison

        Dim ln As New CDataSetAdapter(m_spiderIds.IdAddressDelivery, m_dbAccess, _
                                      PeldeRex.CAllGridDescriptor.getInstance(), _
                                      CDataSetAdapter.ETypeFiltrage.AUCUN)
        ln.load(m_dtsAddressDelivery.TBL_InfoLivraison, IDDocument)
    End Sub

    Friend Sub loadAddressRepair() Implements IRepairDoc.loadAddressRepair
        m_dtsAddressRepair = New DTS_CoordLivraison

        Dim ln As New CDataSetAdapter(m_spiderIds.IDAddressRepair, m_dbAccess, _
                                      PeldeRex.CAllGridDescriptor.getInstance(), _
                                      CDataSetAdapter.ETypeFiltrage.AUCUN)
        ln.load(m_dtsAddressRepair.TBL_InfoLivraison, IDDocument)
    End Sub

    Friend Sub loadAddressInvoice() Implements IRepairDoc.loadAddressInvoice
        m_dtsAddressInvoice = New DTS_CoordFacturation

        Dim ln As New CDataSetAdapter(m_spiderIds.IdAddressInvoice, m_dbAccess, _
                                      PeldeRex.CAllGridDescriptor.getInstance(), _
                                      CDataSetAdapter.ETypeFiltrage.AUCUN)
        ln.load(m_dtsAddressInvoice.TBL_InfoFacturation, IDDocument)

    End Sub

    Friend Sub loadTransitaire() Implements IRepairDoc.loadTransitaire
        m_dtsTransitaire = New DTS_rep_transitaireCmdClient

        Dim ln As New CDataSetAdapter(m_spiderIds.IdTransitaire, m_dbAccess, _
                                      PeldeRex.CAllGridDescriptor.getInstance(), _
                                      CDataSetAdapter.ETypeFiltrage.AUCUN)
        ln.load(m_dtsTransitaire.TBL_REP_INFOSTRANSITAIRECMDCLIENT, IDDocument)

    End Sub

    Friend Sub loadInfosEnvoi()
        m_dtsInfosEnvoi = New DTS_InfosEnvoi

        Dim ln As New CDataSetAdapter(m_spiderIds.idInfosEnvoi, m_dbAccess, _
                                      PeldeRex.CAllGridDescriptor.getInstance(), _
                                      CDataSetAdapter.ETypeFiltrage.AUCUN)
        ln.load(m_dtsInfosEnvoi.TBL_EXC_INFOSENVOICMDFOUR, IDDocument)

    End Sub

    ''' <summary>
    ''' Unlike the other loaders, this one uses a grid descriptor instance built for idUser. It
    ''' reuses the existing contacts dataset and loads into its table rather than into a new one.
    ''' </summary>
    Friend Sub loadContacts(ByVal idUser As Integer) Implements IRepairDoc.loadContacts
        ' Gestion des contacts : 27/02/2008
        Dim cont As New CDataSetAdapter(m_spiderIds.IdContact, m_dbAccess, _
                                       PeldeRex.CAllGridDescriptor.getInstance(idUser, Nothing), _
                                       CDataSetAdapter.ETypeFiltrage.AUCUN)

        If m_dtsContacts Is Nothing Then m_dtsContacts = New DTS_rep_contactcmdclient
        cont.load(m_dtsContacts.TBL_CONTACT, Me.m_idDocument)
    End Sub


    ''' <summary>
    ''' The database is opened and closed around this single load. The result is returned through
    ''' the function-name variable.
    ''' </summary>
    Friend Function getInvoices() As DTS_Rep_Invoice Implements IRepairDoc.getInvoices
        m_dbAccess.openBase()
        Dim ln As CDataSetAdapter

        getInvoices = New DTS_Rep_Invoice
        ln = New CDataSetAdapter(m_spiderIds.idInvoice, m_dbAccess, _
                                       PeldeRex.CAllGridDescriptor.getInstance(), _
                                      CDataSetAdapter.ETypeFiltrage.AUCUN)

        ln.load(getInvoices.TBL_VREP_FACTURECMDCLIENT, Me.IDDocument)
        m_dbAccess.closeBase()

    End Function

    ''' <summary>
    ''' Fills the first table of a new typeDtsRFDN for this document and returns it typed as a plain
    ''' DataSet.
    ''' </summary>
    Friend Function getRFDNListe() As DataSet Implements IRepairDoc.getRFDNListe
        m_dbAccess.openBase()
        Dim ln As CDataSetAdapter

        Dim dtsRFDN As New typeDtsRFDN
        ln = New CDataSetAdapter(m_spiderIds.IdRFDNTab, m_dbAccess, _
                                       PeldeRex.CAllGridDescriptor.getInstance(), _
                                      CDataSetAdapter.ETypeFiltrage.AUCUN)

        ln.load(dtsRFDN.Tables(0), Me.IDDocument)

        m_dbAccess.closeBase()
        Return dtsRFDN
    End Function

    ''' <summary>
    ''' Order matters here. saveCommande runs first and yields the order ID. saveLignes then sets
    ''' IDLigne, which saveCertifs and saveFrais read later. Shipping info is not saved in this
    ''' sequence; it goes through saveInfosEnvoi on its own.
    ''' </summary>
    Friend Overridable Function save(ByVal idUser As Integer) As CSaveReturn Implements IDocServer.save
        Dim saveRet As New CSaveReturn
        saveRet.idCmd = saveCommande(idUser)

        saveRet.idLgns = saveLignes(idUser)
        saveRet.idContactAdded = saveContacts(idUser)
        saveRet.idTransitaire = saveTransitaire(idUser)

        saveInvoiceAddress(idUser)
        saveDeliveryAddress(idUser)
        saveRepairAddress(idUser)
        saveCertifs(idUser)
        saveFrais(idUser)
        Return saveRet
    End Function

    ''' <summary>
    ''' Replaces every stored delivery-address row of the document with the in-memory rows. For
    ''' example, two rows stored and one in memory leave exactly one freshly inserted row.
    ''' </summary>
    Friend Sub saveDeliveryAddress(ByVal iduser As Integer)
        'Attention : gestion d'un bug sur la table CoordFacturation

        If m_dtsAddressDelivery Is Nothing Then Exit Sub
        Dim dsa As CDataSetAdapter

        Dim nomTableAdress As String
        nomTableAdress = PeldeRex.CAllGridDescriptor.getInstance.getGridDescriptor(m_spiderIds.IdAddressDelivery).NomTable
        ' The delete runs whatever IDDocument is. Marking rows as Added below happens only for a
        ' non-zero IDDocument, so with 0 the rows keep their current state when saved.
        Dim sqlDelete As String = "delete from " + nomTableAdress + " where iddocparent = " + IDDocument().ToString()
        m_dbAccess.executeRequeteAction(sqlDelete)

        If Me.IDDocument <> 0 Then
            For Each Line As DTS_CoordLivraison.TBL_InfoLivraisonRow In m_dtsAddressDelivery.TBL_InfoLivraison.Rows
                ' A country ID of 0 or -1 becomes DBNull, so a non-positive value is never written
                ' as a country reference.
                If Not Line.IsIDPAYSNull Then
                    If Line.IDPAYS <= 0 Then
                        Line.SetIDPAYSNull()
                    End If
                End If


                ' SetAdded requires an Unchanged row, so AcceptChanges runs first. Together they
                ' make the adapter insert every row, which the prior delete requires.
                Line.AcceptChanges()
                Line.SetAdded()
            Next
        End If
        dsa = New CDataSetAdapter(m_spiderIds.IdAddressDelivery, m_dbAccess, _
                                    PeldeRex.CAllGridDescriptor.getInstance(), _
                                    CDataSetAdapter.ETypeFiltrage.AUCUN)

        dsa.save(iduser, m_dtsAddressDelivery.TBL_InfoLivraison, IDDocument)


    End Sub

    ''' <summary>
    ''' Unlike the address savers, this one marks rows as Added before the delete and does so even
    ''' when IDDocument is 0. It also does not clear country IDs.
    ''' </summary>
    Friend Sub saveInfosEnvoi(ByVal idUser As Integer) Implements IRepairDoc.saveInfosEnvoi
        If m_dtsInfosEnvoi Is Nothing Then Exit Sub
        Dim dsa As CDataSetAdapter

        For Each Line As DTS_InfosEnvoi.TBL_EXC_INFOSENVOICMDFOURRow In m_dtsInfosEnvoi.TBL_EXC_INFOSENVOICMDFOUR
            Line.AcceptChanges()
            Line.SetAdded()
        Next

        Dim nomTableInfosEnvoi As String
        nomTableInfosEnvoi = PeldeRex.CAllGridDescriptor.getInstance.getGridDescriptor(m_spiderIds.idInfosEnvoi).NomTable
        Dim sqlDelete As String = "delete from " + nomTableInfosEnvoi + " where iddocparent = " + IDDocument().ToString()
        m_dbAccess.executeRequeteAction(sqlDelete)

        dsa = New CDataSetAdapter(m_spiderIds.idInfosEnvoi, m_dbAccess, _
                                    PeldeRex.CAllGridDescriptor.getInstance(), _
                                    CDataSetAdapter.ETypeFiltrage.AUCUN)

        dsa.save(idUser, m_dtsInfosEnvoi.TBL_EXC_INFOSENVOICMDFOUR, IDDocument)


    End Sub

    ''' <summary>
    ''' Same delete-then-reinsert pattern as saveDeliveryAddress, applied to the repair-address
    ''' grid.
    ''' </summary>
    Friend Sub saveRepairAddress(ByVal iduser As Integer)
        'Attention : gestion d'un bug sur la table CoordFacturation

        If m_dtsAddressRepair Is Nothing Then Exit Sub
        Dim dsa As CDataSetAdapter

        Dim nomTableAdress As String
        nomTableAdress = PeldeRex.CAllGridDescriptor.getInstance.getGridDescriptor(m_spiderIds.IDAddressRepair).NomTable
        Dim sqlDelete As String = "delete from " + nomTableAdress + " where iddocparent = " + IDDocument().ToString()
        m_dbAccess.executeRequeteAction(sqlDelete)

        If Me.IDDocument <> 0 Then
            For Each Line As DTS_CoordLivraison.TBL_InfoLivraisonRow In m_dtsAddressRepair.TBL_InfoLivraison.Rows
                If Not Line.IsIDPAYSNull Then
                    If Line.IDPAYS <= 0 Then
                        Line.SetIDPAYSNull()
                    End If
                End If
                Line.AcceptChanges()
                Line.SetAdded()
            Next
        End If
        dsa = New CDataSetAdapter(m_spiderIds.IDAddressRepair, m_dbAccess, _
                                    PeldeRex.CAllGridDescriptor.getInstance(), _
                                    CDataSetAdapter.ETypeFiltrage.AUCUN)

        dsa.save(iduser, m_dtsAddressRepair.TBL_InfoLivraison, IDDocument)


    End Sub

    ''' <summary>
    ''' Same delete-then-reinsert pattern, applied to the invoice-address table, whose rows are of
    ''' the billing type.
    ''' </summary>
    Friend Sub saveInvoiceAddress(ByVal iduser As Integer)
        'Attention : gestion d'un bug sur la table CoordFacturation

        If m_dtsAddressInvoice Is Nothing Then Exit Sub
        Dim dsa As CDataSetAdapter

        Dim nomTableAdress As String
        nomTableAdress = PeldeRex.CAllGridDescriptor.getInstance.getGridDescriptor(m_spiderIds.IdAddressInvoice).NomTable
        Dim sqlDelete As String = "delete from " + nomTableAdress + " where iddocparent = " + IDDocument().ToString()
        m_dbAccess.executeRequeteAction(sqlDelete)

        If Me.IDDocument <> 0 Then
            For Each Line As DTS_CoordFacturation.TBL_InfoFacturationRow In m_dtsAddressInvoice.TBL_InfoFacturation.Rows
                If Not Line.IsIDPAYSNull Then
                    If Line.IDPAYS <= 0 Then
                        Line.SetIDPAYSNull()
                    End If
                End If
                Line.AcceptChanges()
                Line.SetAdded()
            Next
        End If
        dsa = New CDataSetAdapter(m_spiderIds.IdAddressInvoice, m_dbAccess, _
                                    PeldeRex.CAllGridDescriptor.getInstance(), _
                                    CDataSetAdapter.ETypeFiltrage.AUCUN)

        dsa.save(iduser, m_dtsAddressInvoice.TBL_InfoFacturation, IDDocument)


    End Sub

    ''' <summary>
    ''' Declared without a return type, so it returns Object: either the adapter's save result,
    ''' which save stores in idTransitaire, or Nothing when no forwarder dataset exists.
    ''' </summary>
    Private Function saveTransitaire(ByVal iduser As Integer)
        'Attention : gestion d'un bug sur la table Transitaire

        If m_dtsTransitaire Is Nothing Then Exit Function
        Dim dsa As CDataSetAdapter

        Dim nomTableTransitaire As String
        nomTableTransitaire = PeldeRex.CAllGridDescriptor.getInstance.getGridDescriptor(m_spiderIds.IdTransitaire).NomTable
        Dim sqlDelete As String = "delete from " + nomTableTransitaire + " where iddocparent = " + IDDocument().ToString()
        m_dbAccess.executeRequeteAction(sqlDelete)

        If Me.IDDocument <> 0 Then
            ' Same country clean-up and Added marking as the address savers, so all forwarder rows
            ' are reinserted after the delete.
            For Each Line As DTS_rep_transitaireCmdClient.TBL_REP_INFOSTRANSITAIRECMDCLIENTRow In m_dtsTransitaire.TBL_REP_INFOSTRANSITAIRECMDCLIENT.Rows

                If Not Line.IsIDPAYSNull Then
                    If Line.IDPAYS <= 0 Then
                        Line.SetIDPAYSNull()
                    End If
                End If
                Line.AcceptChanges()
                Line.SetAdded()
            Next
        End If
        If m_dtsTransitaire Is Nothing Then
            Exit Function
        End If
        dsa = New CDataSetAdapter(m_spiderIds.IdTransitaire, m_dbAccess, _
                                    PeldeRex.CAllGridDescriptor.getInstance(), _
                                    CDataSetAdapter.ETypeFiltrage.AUCUN)

        Return dsa.save(iduser, m_dtsTransitaire.TBL_REP_INFOSTRANSITAIRECMDCLIENT, IDDocument)

    End Function

    ''' <summary>
    ''' Finds the line ID that the fees belong to. It uses IDLigne when a line dataset is loaded,
    ''' otherwise it takes one id, through select top 1, from the line table rows whose iddocparent
    ''' is this document.
    ''' </summary>
    Friend Sub saveFrais(ByVal iduser As Integer)
        Dim gridDescLine As CGridDescriptor = PeldeRex.CAllGridDescriptor.getInstance.getGridDescriptor(Me.m_spiderIds.IdLignes)
        Dim idlign As Integer
        Dim champID As String = "id"
        Dim nomTableLigne As String = gridDescLine.NomTable
        If m_dtsLignes Is Nothing Then
            idlign = CInt(m_dbAccess.executeRequeteSelectUnique("select top 1 " + champID + " from " + nomTableLigne + " where iddocparent = " + IDDocument.ToString()))
        Else
            idlign = IDLigne
        End If

        ' The fees manager itself decides what to write for that line ID.
        m_fraisManager.save(idlign, iduser, m_dbAccess)
    End Sub

    ''' <summary>
    ''' Same line-ID resolution as saveFrais, but it returns early when no certificate manager is
    ''' provided. It saves m_certif, which may be Nothing after init.
    ''' </summary>
    Friend Sub saveCertifs(ByVal iduser As Integer)
        Dim certifs As CCertif_Saveable = getNewCertifManager()
        If certifs Is Nothing Then Return

        Dim gridDescLine As CGridDescriptor = PeldeRex.CAllGridDescriptor.getInstance.getGridDescriptor(Me.m_spiderIds.IdLignes)
        Dim idlign As Integer
        Dim champID As String = "id"
        Dim nomTableLigne As String = gridDescLine.NomTable
        If m_dtsLignes Is Nothing Then
            idlign = CInt(m_dbAccess.executeRequeteSelectUnique("select top 1 " + champID + " from " + nomTableLigne + " where iddocparent = " + IDDocument.ToString()))
        Else
            idlign = IDLigne
        End If

        certifs.save(idlign, m_certif, iduser)
    End Sub

    ''' <summary>
    ''' When no contacts are in memory and none are stored for the document, the contacts of the
    ''' document's third party (IDTiers, via grid 2013) are copied in as new rows. If the document
    ''' already has stored contacts, the function returns Nothing without saving anything.
    ''' </summary>
    Private Function saveContacts(ByVal idUser As Integer) As System.Collections.ArrayList
        If m_dtsContacts Is Nothing Then
            Dim gridDescLine As CGridDescriptor = PeldeRex.CAllGridDescriptor.getInstance.getGridDescriptor(Me.m_spiderIds.IdContact)

            Dim champID As String = "id"
            Dim nomTableLigne As String = gridDescLine.NomTable
            Dim nbContacts As Integer = CInt(m_dbAccess.executeRequeteSelectUnique("select count(" + champID + ") from " + nomTableLigne + " where iddocparent = " + IDDocument.ToString()))
            If nbContacts = 0 Then
                Dim adapter As New CDataSetAdapter(2013, Me.m_dbAccess, _
                                                   PeldeRex.CAllGridDescriptor.getInstance(), _
                                                   CDataSetAdapter.ETypeFiltrage.AUCUN)
                m_dtsContacts = New DTS_rep_contactcmdclient
                adapter.load(m_dtsContacts.TBL_CONTACT, Me.IDTiers)

                For Each ln As DTS_rep_contactcmdclient.TBL_CONTACTRow In m_dtsContacts.TBL_CONTACT.Rows
                    ' Deleted rows are skipped because reading their fields throws.
                    If ln.RowState = DataRowState.Deleted Then Continue For
                    If Not ln.IsIDDEPARTEMENTNull Then
                        ' Here only exact zeros become DBNull, whereas the address savers also
                        ' clear negative country IDs.
                        If ln.IDDEPARTEMENT = 0 Then ln.SetIDDEPARTEMENTNull()
                    End If
                    If Not ln.IsIDPAYSNull Then
                        If ln.IDPAYS = 0 Then ln.SetIDPAYSNull()
                    End If
                    If Not ln.IsIDSITENull Then
                        If ln.IDSITE = 0 Then ln.SetIDSITENull()
                    End If
                    If Not ln.IsIDTIERSNull Then
                        If ln.IDTIERS = 0 Then ln.SetIDTIERSNull()
                    End If

                    ' The copied third-party rows are re-marked as Added so that the save below
                    ' inserts them under this document.
                    ln.AcceptChanges()
                    ln.SetAdded()
                Next
            Else
                Exit Function
            End If
        End If


        ' This pass also runs on contacts that were already in memory. Those rows keep their own
        ' row states, so only the zero IDs are changed.
        For Each ln As DTS_rep_contactcmdclient.TBL_CONTACTRow In m_dtsContacts.TBL_CONTACT.Rows
            If ln.RowState = DataRowState.Deleted Then Continue For

            If Not ln.IsIDDEPARTEMENTNull Then
                If ln.IDDEPARTEMENT = 0 Then ln.SetIDDEPARTEMENTNull()
            End If
            If Not ln.IsIDPAYSNull Then
                If ln.IDPAYS = 0 Then ln.SetIDPAYSNull()
            End If
            If Not ln.IsIDSITENull Then
                If ln.IDSITE = 0 Then ln.SetIDSITENull()
            End If
            If Not ln.IsIDTIERSNull Then
                If ln.IDTIERS = 0 Then ln.SetIDTIERSNull()
            End If

        Next

        Dim contactsAdapter As New CDataSetAdapter(m_spiderIds.IdContact, Me.m_dbAccess, _
                                          PeldeRex.CAllGridDescriptor.getInstance(), _
                                          CDataSetAdapter.ETypeFiltrage.AUCUN)
        ' Saved under m_idDocument. The adapter's returned list goes to idContactAdded in save.
        Return contactsAdapter.save(idUser, m_dtsContacts.TBL_CONTACT, Me.m_idDocument)
    End Function


    ''' <summary>
    ''' Returns Nothing when there is no line. Otherwise it registers this object as an observer of
    ''' the adapter's requests before saving the first table.
    ''' </summary>
    Friend Overridable Function saveLignes(ByVal iduser As Integer) As ArrayList
        If m_dtsLignes Is Nothing Then Exit Function
        Dim dsa As New CDataSetAdapter(m_spiderIds.IdLignes, m_dbAccess, _
                                   PeldeRex.CAllGridDescriptor.getInstance(), _
                                   CDataSetAdapter.ETypeFiltrage.AUCUN)

        dsa.addRequeteObservateur(Me)
        Dim ids As ArrayList = dsa.save(iduser, m_dtsLignes.Tables(0), m_idDocument)
        ' The first returned ID becomes the line ID; for example, a returned list {57} sets
        ' IDLigne to 57 for the fee and certificate saves that follow.
        If ids.Count > 0 Then IDLigne = ids(0)
        Return ids
    End Function

#Region "Constructeurs"
    ''' <summary>
    ''' Both constructors put an empty CCert in place after the base constructor has run.
    ''' </summary>
    Public Sub New(ByVal typeDocumentRepair As ETypeDocument, ByVal spiderIds As CSpiderGridIDs, ByVal idStatutDefault As Integer)
        MyBase.New(typeDocumentRepair, spiderIds, idStatutDefault)
        m_certif = New CCert()
    End Sub

    Public Sub New(ByVal typeDocumentRepair As ETypeDocument, ByVal spiderids As CSpiderGridIDs, ByVal idStatutDefault As Integer, ByVal idDocument As Integer)
        MyBase.New(typeDocumentRepair, spiderids, idStatutDefault, idDocument)
        m_certif = New CCert()
    End Sub


    ''' <summary>
    ''' Resets per-document state: the certificate is cleared and a fresh fees manager is built for
    ''' the document type.
    ''' </summary>
    Protected Overrides Sub init(ByVal typeDocumentRepair As ETypeDocument, ByVal spiderIds As CSpiderGridIDs, ByVal idStatutDefault As Integer)
        MyBase.init(typeDocumentRepair, spiderIds, idStatutDefault)
        m_certif = Nothing
        m_fraisManager = New CFraisManager(typeDocumentRepair)
    End Sub

#End Region

#Region "Methodes heritees de CDocServer"
    ''' <summary>
    ''' Stops at the first member that reports changes, checking in this order: base header, line,
    ''' delivery and invoice addresses, contacts, forwarder, repair address, fees, certificate,
    ''' subclass hook, shipping info.
    ''' </summary>
    Public Overrides Function isModified() As Boolean
        isModified = MyBase.isModified()

        If Not isModified And Not m_dtsLignes Is Nothing Then 'gestion du cas où lignes == nothing ?
            ' Parsed as (GetChanges Is Nothing) = False. DataSet.GetChanges returns Nothing when
            ' nothing changed, so this is True exactly when edits are pending.
            isModified = m_dtsLignes.GetChanges Is Nothing = False
        End If
        If Not isModified And Not m_dtsAddressDelivery Is Nothing Then
            isModified = m_dtsAddressDelivery.GetChanges Is Nothing = False
        End If
        If Not isModified And Not m_dtsAddressInvoice Is Nothing Then
            isModified = m_dtsAddressInvoice.GetChanges Is Nothing = False
        End If
        If Not isModified And Not m_dtsContacts Is Nothing Then
            isModified = m_dtsContacts.GetChanges Is Nothing = False
        End If
        If Not isModified And Not m_dtsTransitaire Is Nothing Then
            isModified = m_dtsTransitaire.GetChanges Is Nothing = False
        End If
        If Not isModified And Not m_dtsAddressRepair Is Nothing Then
            isModified = m_dtsAddressRepair.GetChanges Is Nothing = False
        End If

        If Not isModified Then
            ' Not null-tested, unlike the datasets around it.
            isModified = m_fraisManager.Modified
        End If

        If Not isModified And Not m_certif Is Nothing Then
            isModified = m_certif.isModified()
        End If

        If Not isModified Then
            isModified = isAnotherObjectModified()
        End If

        If Not isModified And Not m_dtsInfosEnvoi Is Nothing Then
            isModified = m_dtsInfosEnvoi.GetChanges Is Nothing = False
        End If

    End Function

    ''' <summary>
    ''' Accepts changes on every member except contacts, then re-runs isModified. That check still
    ''' covers contacts and isAnotherObjectModified, so changes left in either of them raise the
    ''' exception.
    ''' </summary>
    Public Overrides Sub endEdit()
        MyBase.endEdit()
        If Not Ligne Is Nothing Then Ligne.AcceptChanges()
        If Not FraisManager Is Nothing Then FraisManager.setSaved()
        If Not m_certif Is Nothing Then m_certif.DTS.AcceptChanges()
        If Not AddressDelivery Is Nothing Then AddressDelivery.AcceptChanges()
        If Not AddressInvoice Is Nothing Then AddressInvoice.AcceptChanges()
        If Not Transitaire Is Nothing Then Transitaire.AcceptChanges()
        If Not AddressRepair Is Nothing Then AddressRepair.AcceptChanges()
        If Not InfosEnvoi Is Nothing Then InfosEnvoi.AcceptChanges()
        If isModified() Then Throw New Exception("CRepair.acceptChanges : isModified = true")
    End Sub

    Public Property Certif() As CCert
        Get
            Return m_certif
        End Get
        Set(ByVal Value As CCert)
            m_certif = Value
        End Set
    End Property

    ''' <summary>
    ''' Shadows hides the base acceptChanges, so a call made through a CDocServer-typed reference
    ''' runs the base version only. This version clears the same members as endEdit but skips the
    ''' final check.
    ''' </summary>
    Public Overridable Shadows Sub acceptChanges()
        MyBase.acceptChanges()
        If Not Ligne Is Nothing Then Ligne.AcceptChanges()
        If Not FraisManager Is Nothing Then FraisManager.setSaved()
        If Not m_certif Is Nothing Then m_certif.DTS.AcceptChanges()
        If Not AddressDelivery Is Nothing Then AddressDelivery.AcceptChanges()
        If Not AddressInvoice Is Nothing Then AddressInvoice.AcceptChanges()
        If Not Transitaire Is Nothing Then Transitaire.AcceptChanges()
        If Not AddressRepair Is Nothing Then AddressRepair.AcceptChanges()
        If Not InfosEnvoi Is Nothing Then InfosEnvoi.AcceptChanges()
    End Sub
#End Region
#End Region

#Region "Contacts"

    ''' <summary>
    ''' Reads contacts straight from the database for the document rather than from m_dtsContacts.
    ''' It returns Nothing when there are none, because the function ends without a Return.
    ''' </summary>
    Friend Function getInfosContacts() As CContact() Implements IRepairDoc.getInfosContacts
        Dim dts As New DTS_rep_contactcmdclient
        Dim ln As CDataSetAdapter = New CDataSetAdapter(m_spiderIds.IdContact, m_dbAccess, _
                                       PeldeRex.CAllGridDescriptor.getInstance(), _
                                      CDataSetAdapter.ETypeFiltrage.AUCUN)

        ln.load(dts.TBL_CONTACT, IDDocument)
        If dts.TBL_CONTACT.Rows.Count > 0 Then
            ' Upper bound is Count - 1, so the array holds exactly one entry per row.
            Dim t(dts.TBL_CONTACT.Rows.Count - 1) As CContact
            For i As Integer = 0 To t.GetUpperBound(0)
                Dim ctc As DTS_rep_contactcmdclient.TBL_CONTACTRow = dts.TBL_CONTACT.Rows(i)

                t(i) = New CContact
                t(i).IDContact = ctc.ID
                t(i).Nom = ctc.NOM
                t(i).Prenom = ctc.PRENOM
                t(i).Fonction = ctc.FONCTION
                t(i).Adresse1 = ctc.ADRESSE1

                'Numéro n°3 c'est le n°2 pour Spider
                t(i).Adresse2 = ctc.ADRESSE2
                t(i).Adresse3 = ctc.ADRESSE3
                t(i).ZC = ctc.ZC 'Code Postal
                t(i).Ville = ctc.VILLE
                t(i).Etat = ctc.ETAT

                ' Nullable foreign keys are copied only when they are set, leaving the CContact
                ' defaults otherwise.
                If Not ctc.IsIDPAYSNull Then t(i).IDPays = ctc.IDPAYS
                t(i).Tel = ctc.TEL
                t(i).Domicile = ctc.DOMICILE
                t(i).Fax = ctc.FAX

                t(i).Mail = ctc.MAIL
                t(i).Portable = ctc.MOBILE
                t(i).SITA = ctc.SITA
                If Not ctc.IsIDDEPARTEMENTNull Then t(i).IDDepartement = ctc.IDDEPARTEMENT

                t(i).Departement = ctc.DEPARTEMENT
                t(i).Note = ctc.NOTE

                If Not ctc.IsIDTIERSNull Then t(i).IDTiers = ctc.IDTIERS

                If Not ctc.IsIDSITENull Then t(i).IDSite = ctc.IDSITE

                ' One extra query per contact that has a site, looking up that site's name in the
                ' tiers table.
                If Not ctc.IsIDSITENull Then t(i).NomSite = CStr(m_dbAccess.executeRequeteSelectUnique("select nom from tiers where idtiers = " + ctc.IDSITE().ToString()))

                t(i).Defaut = ctc.DEFAUT


            Next
            Return t

        End If
    End Function

#End Region

    ''' <summary>
    ''' Default refuses deletion; subclasses override it to allow it.
    ''' </summary>
    Friend Overridable Function delete() As Boolean Implements IRepairDoc.delete
        Return False
    End Function


    ''' <summary>
    ''' Hook that lets a subclass add its own objects to the isModified check. Returning True keeps
    ''' endEdit's check failing.
    ''' </summary>
    Protected Overridable Function isAnotherObjectModified() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Lists the numdoc values of other orders that use the same customer reference. For example,
    ''' ref A12 with idCmd 5, where orders 5 and 9 both carry A12, returns order 9's numdoc. An
    ''' empty reference or no match returns Nothing, never an empty list.
    ''' </summary>
    Friend Function verifRefClient(ByVal refClient As String, ByVal idCmd As Integer) As ArrayList Implements IRepairDoc.verifRefclient
        If refClient = "" Then
            Return Nothing
        End If
        Dim cn As CGridDescriptor

        cn = CAllGridDescriptor.getInstance.getGridDescriptor(m_spiderIds.IdCommande)
        ' The reference is passed through CDataSetAdapter.replaceInvalidChars before it is placed
        ' between the quotes.
        Dim req As String = "select numdoc from " + cn.NomTable + " where " + getCmdRefFieldName() + " = '" + CDataSetAdapter.replaceInvalidChars(refClient) + "'"
        req += " and not id = " + idCmd.ToString

        Dim ds As DataSet = m_dbAccess.executeRequeteSelect(req)

        If ds.Tables(0).Rows.Count = 0 Then Return Nothing

        Dim ret As New ArrayList
        For Each dr As DataRow In ds.Tables(0).Rows
            ret.Add(dr("numdoc"))
        Next
        Return ret
    End Function
End Class
