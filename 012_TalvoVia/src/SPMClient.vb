Imports AMS_DBTools

Public Interface IDocServer

    ''' <summary>
    ''' Set server side dbaccess object. SHOULD BE CALLED BEFORE EVERYTHING ELSE
    ''' </summary>
    Sub setDBAccess(ByVal dba As AMS_DBTools.CDBAccess)

    ''' <summary>
    ''' Load datas from database. Method should be Called With setDBAccess and before getListe.
    ''' </summary>
    Sub load()

    ''' <summary>
    ''' Get List of documents object (should be called once load has been called)
    ''' </summary>
    ''' <param name="ligneFiltre">
    ''' in order to filter quote configuration or request for quote.
    ''' if nothing is given -> Nothing</param>
    ''' <remarks>Called by client. </remarks>
    Function getListe(Optional ByVal ligneFiltre As IList(Of DataRow) = Nothing, Optional ByVal filtreManuel As String = "") As CDatasetBinarySerializer

    ''' <summary>
    ''' Return string representation ("num document") of object.
    ''' </summary>
    ''' <remarks>Only for quote object ....</remarks>
    Function getNumdocFromId() As String

    ''' <summary>
    ''' Return Database ID of the numdoc argument passed as parameter
    ''' </summary>
    Function getIdFromNumdoc(ByVal numdoc As String) As Integer

    ''' <summary>
    ''' Save the doc in table
    ''' </summary>
    Function save(ByVal idUser As Integer) As CSaveReturn

    ''' <summary>
    ''' Closes the document (each document type writes its own closing).
    ''' </summary>
    Function closeDocument() As String

    ''' <summary>
    ''' Database ID of the document.
    ''' </summary>
    Property IDDocument() As Integer

    ''' <summary>
    ''' Charge les données relatifs à un document pour visualisation (ne rend pas en compte les autorisations d'accès d'un utilisateur)
    ''' </summary>
    ''' <param name="num">Numéro de document</param>
    ''' <returns>un dataset contenant les informations relatives au document order par (coldlignedetat, coldlignenumorder). Aucune information de date, de quantité, de Prix, d'info fournisseur, ou tout autre donnée volatile ne doit être prises en compte pour ce rapport</returns>
    Function opendoc(ByVal num As String) As System.Data.DataSet

    ''' <summary>
    ''' This overload takes a loading mode and returns a CListResult instead of a serialized
    ''' dataset.
    ''' </summary>
    Function getListe(ByVal modeloading As PeldeRex.eModeLoading, Optional ByVal ligneFiltre As IList(Of DataRow) = Nothing, Optional ByVal filtreManuel As String = "") As CListResult

End Interface

Public Interface IConversionDevise
    ''' <summary>
    ''' TauxSecurite is True unless the caller passes False.
    ''' </summary>
    Function ConversionDevise(ByVal Valeur As Decimal, ByVal IDDeviseDepart As Integer, ByVal IDDeviseArrivee As Integer, ByVal DateConvertion As Date, Optional ByVal TauxSecurite As Boolean = True) As Decimal
End Interface

Public Interface ITracaResult
    ReadOnly Property IDSpreadOrigine() As Integer
    ReadOnly Property IDSpreadUsage() As Integer
    ReadOnly Property IsOrigin() As Boolean
    ReadOnly Property IsUsage() As Boolean
    ReadOnly Property DtsOrigin() As DataSet
    ReadOnly Property DtsUsage() As DataSet
End Interface

''' <summary>
''' Extends IDocServer with deletion, invoices, contacts, and the loading of forwarding agent and
''' address data.
''' </summary>
Public Interface IRepairDoc
    Inherits IDocServer

    Function delete() As Boolean

    Function getInvoices() As DTS_Rep_Invoice

    Function getRFDNListe() As DataSet

    Function getInfosContacts() As TalvoVia.Third.CContact()

    Sub loadTransitaire()
    Sub loadAddressDelivery()
    Sub loadAddressRepair()
    Sub loadContacts(ByVal idUser As Integer)
    Sub loadAddressInvoice()

    Function verifRefclient(ByVal refClient As String, ByVal idCmd As Integer) As ArrayList
    Sub saveInfosEnvoi(ByVal idUser As Integer)

    Property Contacts() As DTS_rep_contactcmdclient
    Property AddressDelivery() As DTS_CoordLivraison
    Property AddressRepair() As DTS_CoordLivraison
    Property AddressInvoice() As DTS_CoordFacturation
    Property Transitaire() As DTS_rep_transitaireCmdClient
    Property InfosEnvoi() As DTS_InfosEnvoi


End Interface

''' <summary>
''' Members have implicit values 0 to 2, so inserting one before another renumbers every member
''' after it.
''' </summary>
Public Enum eFamilly
    Document
    ThirdParty
    PartNumber
    eComm_Doc = Document
End Enum
