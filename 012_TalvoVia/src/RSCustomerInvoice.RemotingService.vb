' Exposes customer invoice and credit-note operations as service calls, each delegating to a
' CCustomerInvoice (or CRequisition) business object that is given the shared dbAccess field
' through setAccesBD. Read methods open the base, delegate, close it and return either the call's
' result or a property the call filled in. Write methods (approveInvoice, save, modify, del,
' RegenerateCaractLignesFacture) also begin a transaction on the connection, commit on success,
' roll back on exception and close the base in Finally. The nested CInvoiceNumDoc carries the
' document-number format that getRacineNumdoc reads. Its computeField builds the numeric part and
' can pull a parent invoice's number into the root through getLinkedInvoice.
Imports System.Text
Imports System.Collections.Generic
Imports DRADEREX_DBTools
Imports PeldeRex
Public Class RSCustomerInvoice
    Inherits RSSPM
    ''' <summary>
    ''' One data-access object shared by the methods below. Each method opens it before delegating
    ''' and closes it afterwards, so no connection is held between calls. The transaction that write
    ''' methods begin is stored on this object.
    ''' </summary>
    Private dbAccess As New CDBAccess
    ''' <summary>
    ''' Used only by del, to allocate the error-session id under which deletion messages are stored.
    ''' </summary>
    Private Tool As New CTools
    ''' <summary>
    ''' Wraps the typed dataset in CDatasetBinarySerializer before returning it, instead of
    ''' returning the dataset itself.
    ''' </summary>
    Public Function getEtatFacturation(ByVal idSite As Integer, ByVal dateFrom As Date, ByVal dateTo As Date, ByVal idDevise As Integer) As CDatasetBinarySerializer
        Dim myFacture = New CCustomerInvoice
        Dim ds As dts_etatFacturation
        myFacture.setAccesBD(dbAccess)
        dbAccess.openBase()
        ds = myFacture.getEtatFacturation(idSite, dateFrom, dateTo, idDevise)
        dbAccess.closeBase()
        Dim serializer As CDatasetBinarySerializer = New CDatasetBinarySerializer(ds)
        Return serializer

    End Function

    ''' <summary>
    ''' Returns the default compensation values that CCustomerInvoice computes for the given request
    ''' id. No transaction is used.
    ''' </summary>
    Public Function getDefautCompensationInfos(ByVal idReq As Integer) As CCustomerInvoice.sCompensationInfos
        Dim myFacture = New CCustomerInvoice
        Dim myres As CCustomerInvoice.sCompensationInfos
        myFacture.setAccesBD(dbAccess)
        dbAccess.openBase()
        myres = myFacture.getDefautCompensationInfos(idReq)
        dbAccess.closeBase()
        Return myres
    End Function

    ''' <summary>
    ''' Writes user, operator, status 62 and the current server time onto one invoice inside a
    ''' transaction. Any failure is rolled back and reported as False rather than thrown.
    ''' </summary>
    Public Function approveInvoice(ByVal idFacture As Integer, ByVal Operateur As String, ByVal idUser As Integer) As Boolean
        Dim res As Boolean = True
        ' Single quotes in Operateur are doubled so that the name fits inside the quoted SQL
        ' literal, e.g. l'agent becomes l''agent. The date is concatenated using DateTime.Now's
        ' default string form.
        Dim stRequest As String = "update facture set idUser = " & idUser & ", operateur = '" & Replace(Operateur, "'", "''") & "', idstatut = 62, [date] = '" & DateTime.Now & "' where idfacture = " & idFacture & ""
        dbAccess.openBase()
        ' The transaction is assigned to the shared dbAccess object, and the Commit and Rollback
        ' below act on that same reference.
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        Try
            dbAccess.executeRequeteAction(stRequest, -1)
            dbAccess.transaction.Commit()
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            res = False
        Finally
            dbAccess.closeBase()
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Serializable so it can be returned to the caller. Because dbAccess is NonSerialized, a
    ''' deserialized copy has no data access, and setDbAccess must be called again before
    ''' getLinkedInvoice can run.
    ''' </summary>
    <Serializable()> _
    Public Class CInvoiceNumDoc

        ''' <summary>
        ''' Chooses the branch in computeField: BD_NumericCounter or BD_NumericField.
        ''' </summary>
        Public typeCompteur As String
        ''' <summary>
        ''' Prefix template for the document number. It may contain [YEAR] and [INVOICE], which
        ''' computeField and getLinkedInvoice replace in place.
        ''' </summary>
        Public racine As String
        ''' <summary>
        ''' Width to which the counter value is zero-padded.
        ''' </summary>
        Public nbDigit As Integer
        ''' <summary>
        ''' Numeric part of the number. It is produced by computeField and emptied when a parent
        ''' invoice's number takes its place.
        ''' </summary>
        Public NumericField As String
        ''' <summary>
        ''' True only for the BD_NumericField branch, where the numeric part is left for the user to
        ''' enter.
        ''' </summary>
        Public isEditable As Boolean

        <NonSerialized()> _
        Private dbAccess As CDBAccess

        ''' <summary>
        ''' Raw counter value from the format table. It is read only in the counter branch, where
        ''' CInt requires it to be numeric.
        ''' </summary>
        Private valeur As String

        ''' <summary>
        ''' Leaves racine as Nothing, so computeField would fail on racine.Replace until the fields
        ''' are set.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal typecompteur As String, ByVal racine As String, ByVal nbDigit As Integer, ByVal valeur As String)
            Me.nbDigit = nbDigit
            Me.racine = racine
            Me.typeCompteur = typecompteur
            Me.valeur = valeur
        End Sub

        ''' <summary>
        ''' Example: racine "FA[YEAR]-", type BD_NumericCounter, valeur "42" and nbDigit 5 give
        ''' racine "FA" + current year + "-" and NumericField "00042", with isEditable False.
        ''' </summary>
        Public Sub computeField(ByVal idFactureParent As Integer)

            ' Uses the server's current year at the time of computation, not any date of the
            ' invoice.
            racine = racine.Replace("[YEAR]", DateTime.Now.Year.ToString)
            ' A typeCompteur matching neither case leaves NumericField as Nothing and isEditable
            ' False.
            Select Case typeCompteur
                Case "BD_NumericCounter"
                    ' Format pads on the left only. A value with more digits than nbDigit is kept
                    ' whole, e.g. 123456 with 5 digits stays "123456".
                    NumericField = Format(CInt(valeur), New String("0"c, nbDigit))
                    isEditable = False
                Case "BD_NumericField"
                    NumericField = ""
                    isEditable = True
            End Select
            ' This must run after the Select: for a credit note linked to a parent, it puts
            ' the parent's number into the root in place of the digits the counter produced.
            If idFactureParent <> 0 Then
                getLinkedInvoice(idFactureParent)
            End If

        End Sub


        ''' <summary>
        ''' Must be called before computeField with a non-zero parent id, because getLinkedInvoice
        ''' uses this reference.
        ''' </summary>
        Public Sub setDbAccess(ByVal dbAccess As CDBAccess)
            Me.dbAccess = dbAccess
        End Sub

        ''' <summary>
        ''' Opens and closes the base itself, so callers should not have it open around this call;
        ''' getRacineNumdoc closes it first.
        ''' </summary>
        Public Sub getLinkedInvoice(ByVal idFactureParent As Integer)
            Dim stRequest As String
            stRequest = "select numdoc from facture where idfacture = " & idFactureParent & ""
            dbAccess.openBase()
            ' Replaces [INVOICE] in the root with the parent invoice's document number, which then
            ' stands for the counter's digits; a root without it keeps them.
            If racine.Contains("[INVOICE]") Then NumericField = ""
            ' Example: racine "AV-[INVOICE]" and a parent numdoc "FA00123" give racine
            ' "AV-FA00123", with NumericField already emptied by the line above.
            racine = racine.Replace("[INVOICE]", CStr(dbAccess.executeRequeteSelectUnique(stRequest, -1)))
            dbAccess.closeBase()
        End Sub

    End Class

    ''' <summary>
    ''' Looks up the site's default number format for invoices or credit notes. The rank 1 counter
    ''' row supplies type, digits and value, and the rank 0 row supplies the root's initial value.
    ''' It then builds a CInvoiceNumDoc from that row and computes its fields.
    ''' </summary>
    Public Function getRacineNumdoc(ByVal idSite As Integer, ByVal isCN As Boolean, ByVal idFactureParent As Integer) As CInvoiceNumDoc
        Dim stRequest As String = ""
        Dim ds As DataSet
        Dim invoiceNumDoc As CInvoiceNumDoc
        Dim sousTypeDocLib As String
        Dim myStringBuilder = New Text.StringBuilder()
        If isCN Then
            sousTypeDocLib = "BD_CustomerCreditNote"
        Else
            sousTypeDocLib = "BD_CustomerInvoice"
        End If

        myStringBuilder.Append("select typecompteur.libelle as typeCompteur, f.nbdigit , g.valeurinit as racine, f.valeur from format")
        myStringBuilder.Append(" left join formattypecompteur as f on f.idformat = format.idformat and f.rang = 1")
        myStringBuilder.Append(" left join formattypecompteur as g on g.idformat = format.idformat and g.rang = 0")
        myStringBuilder.Append(" left join typecompteur on typecompteur.idtypecompteur = f.idtypecompteur")
        myStringBuilder.Append(" left join soustypedoc on soustypedoc.idsoustypedoc = format.idsoustypedoc")
        ' Only idSite and the fixed sub-type label go into the text; format.defaut = 1 limits the
        ' result to the default format.
        myStringBuilder.Append(" where format.idsite = " & idSite & " and soustypedoc.libelle = '" & sousTypeDocLib & "' and format.defaut = 1")
        stRequest = myStringBuilder.ToString

        Try
            dbAccess.openBase()
            ds = dbAccess.executeRequeteSelect(stRequest, -1)
            ' Closed before computeField so that getLinkedInvoice's own openBase/closeBase pair
            ' starts from a closed base.
            dbAccess.closeBase()

            ' Exactly one default format is required. Zero or several matching rows raise an
            ' exception instead of choosing one.
            If ds.Tables(0).Rows.Count <> 1 Then
                Throw New Exception("RSCustomerInoice.getRacineNumdoc : Invalid numdoc request (pas de format trouvé)")
            End If
            ' CStr and CInt on a DBNull column throw, so a format missing its rank 0 or rank 1 row
            ' fails here.
            invoiceNumDoc = New CInvoiceNumDoc(CStr(ds.Tables(0).Rows(0)("typeCompteur")), CStr(ds.Tables(0).Rows(0)("racine")), CInt(ds.Tables(0).Rows(0)("nbdigit")), CStr(ds.Tables(0).Rows(0)("valeur")))
            invoiceNumDoc.setDbAccess(dbAccess)
            invoiceNumDoc.computeField(idFactureParent)
        Catch ex As Exception
            Throw (ex)
        End Try
        Return invoiceNumDoc
    End Function

    ''' <summary>
    ''' Returns the m_InfosCommandes array that getListeCommande fills for this invoice id.
    ''' </summary>
    Public Function getListeCommande(ByVal idFacture As Integer) As SCommande()
        Dim invoice As CCustomerInvoice = New CCustomerInvoice
        Dim ds As DataSet = New DataSet

        invoice.IDFacture = CInt(idFacture)

        dbAccess.openBase()
        invoice.setAccesBD(dbAccess)
        invoice.getListeCommande()
        dbAccess.closeBase()
        Return invoice.m_InfosCommandes
    End Function

    ''' <summary>
    ''' Copies the rows of the filter dataset's first table into a list for the business object.
    ''' When ligneFiltre is Nothing, l_filtre stays Nothing and is passed on as is.
    ''' </summary>
    Public Function getListeCNC(ByVal modeloading As PeldeRex.eModeLoading, Optional ByVal ligneFiltre As DataSet = Nothing, Optional ByVal filtreManuel As String = "") As CListResult
        Dim invoice As CCustomerInvoice = New CCustomerInvoice

        Dim l_filtre As List(Of DataRow)
        dbAccess.openBase()

        If Not ligneFiltre Is Nothing Then
            l_filtre = New List(Of DataRow)
            For Each dr As DataRow In ligneFiltre.Tables(0).Rows
                l_filtre.Add(dr)
            Next

        End If

        Dim result As CListResult
        dbAccess.openBase()
        invoice.setAccesBD(dbAccess)

        result = invoice.getListeCNC(modeloading, l_filtre, filtreManuel)
        dbAccess.closeBase()
        Return result

    End Function

    ''' <summary>
    ''' Same filter handling as getListeCNC, but delegates to CCustomerInvoice.getListe.
    ''' </summary>
    Public Function getListe(ByVal modeloading As PeldeRex.eModeLoading, Optional ByVal ligneFiltre As DataSet = Nothing, Optional ByVal filtreManuel As String = "") As CListResult
        Dim invoice As CCustomerInvoice = New CCustomerInvoice

        Dim l_filtre As List(Of DataRow)
        dbAccess.openBase()

        If Not ligneFiltre Is Nothing Then
            l_filtre = New List(Of DataRow)
            For Each dr As DataRow In ligneFiltre.Tables(0).Rows
                l_filtre.Add(dr)
            Next

        End If

        Dim result As CListResult
        dbAccess.openBase()
        invoice.setAccesBD(dbAccess)

        result = invoice.getListe(modeloading, l_filtre, filtreManuel)
        dbAccess.closeBase()
        Return result
    End Function


    ''' <summary>
    ''' Overload driven by a spread name and filter array. It passes isCN through and returns the
    ''' resulting dataset unchanged.
    ''' </summary>
    Function getListe(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean, ByVal isCN As Boolean) As DataSet
        Dim myListe As CCustomerInvoice = New CCustomerInvoice
        Dim myDSRes As DataSet = New DataSet

        dbAccess.openBase()

        myListe.setAccesBD(dbAccess)
        myDSRes = myListe.getListe(Spread, Filtre, IDUser, _
                                   DisplayAll, isCN)

        dbAccess.closeBase()

        Return myDSRes
    End Function

    ''' <summary>
    ''' Copies client, site and both flags onto the CRequisition before the query, since
    ''' getListeRequisitionFacture is called with only the list parameters.
    ''' </summary>
    Function getListeRequisitionFacture(ByVal IDClient As Integer, ByVal IDSite As Integer, ByVal flagIS As Boolean, ByVal flagDS As Boolean, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Dim myListe As CRequisition = New CRequisition
        Dim myDSRes As DataSet = New DataSet

        myListe.IDClient = IDClient
        myListe.IDSite = IDSite
        myListe.m_flagIntersite = flagIS
        myListe.m_flagDS = flagDS

        dbAccess.openBase()

        myListe.setAccesBD(dbAccess)
        myDSRes = myListe.getListeRequisitionFacture(Spread, Filtre, IDUser, _
                                                     DisplayAll)

        dbAccess.closeBase()

        Return myDSRes
    End Function


    ''' <summary>
    ''' Returns the whole CCustomerInvoice object, so the caller receives every field that
    ''' getGeneralInfos loaded for IDFacture.
    ''' </summary>
    Function getGeneralInfos(ByVal IDFacture As Integer, _
                            ByVal Spread As String, _
                            ByVal IDUser As Integer, ByVal isCN As Boolean) As CCustomerInvoice
        Dim Facture As CCustomerInvoice = New CCustomerInvoice

        Facture.IDFacture = IDFacture

        dbAccess.openBase()

        Facture.setAccesBD(dbAccess)
        Facture.getGeneralInfos(Spread, IDUser, isCN)

        dbAccess.closeBase()

        Return Facture

    End Function


    ''' <summary>
    ''' IDFacture is set on the object before the call; getListeSites receives only the user id.
    ''' </summary>
    Function getListeSites(ByVal IDUser As Integer, ByVal IDFacture As Integer) As DataSet
        Dim myFacture As CCustomerInvoice = New CCustomerInvoice
        myFacture.IDFacture = IDFacture
        Dim myRes As DataSet

        dbAccess.openBase()

        myFacture.setAccesBD(dbAccess)
        myRes = myFacture.getListeSites(IDUser)

        dbAccess.closeBase()
        Return myRes
    End Function

    ''' <summary>
    ''' Returns the Lignes array that getInfosLignes filled for this invoice.
    ''' </summary>
    Function getInfosLignes(ByVal IDFacture As Integer, _
                            ByVal Spread As String, _
                            ByVal IDUser As Integer, ByVal isCN As Boolean) As CLigneInvoice()
        Dim Facture As CCustomerInvoice = New CCustomerInvoice

        Facture.IDFacture = IDFacture

        dbAccess.openBase()

        Facture.setAccesBD(dbAccess)
        Facture.getInfosLignes(Spread, IDUser, isCN)

        dbAccess.closeBase()

        Return Facture.Lignes
    End Function

    ''' <summary>
    ''' Builds lines from a customer order id without setting IDFacture on the object, and returns
    ''' the resulting Lignes array.
    ''' </summary>
    Function getInfosLignesCmd(ByVal IDCmdClient As Integer, _
                                ByVal Spread As String, _
                                ByVal IDUser As Integer) As CLigneInvoice()
        Dim Facture As CCustomerInvoice = New CCustomerInvoice

        dbAccess.openBase()

        Facture.setAccesBD(dbAccess)
        Facture.getInfosLignesCmd(IDCmdClient, 0, Spread, IDUser)

        dbAccess.closeBase()

        Return Facture.Lignes
    End Function


    ''' <summary>
    ''' Returns the saved invoice id, or -1 when save raises DuplicateNameException. In that case
    ''' the transaction is rolled back and IDNumdoc is left as passed in. Other exceptions are
    ''' rolled back and rethrown.
    ''' </summary>
    Function save(ByVal Facture As CCustomerInvoice, ByRef IDNumdoc As Integer, ByVal IDUser As Integer) As Integer

        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()

        Facture.setAccesBD(dbAccess)

        Try

            Facture.save(IDUser, True)
            IDNumdoc = Facture.IDNumDoc
            dbAccess.transaction.Commit()

        Catch ex As DuplicateNameException
            dbAccess.transaction.Rollback()
            Facture.IDFacture = -1

        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex

        Finally
            dbAccess.closeBase()
        End Try

        Return Facture.IDFacture
    End Function

    ''' <summary>
    ''' Returns a CReturn holding the characteristic ids from modify. On DuplicateNameException only
    ''' CodeRetour is set to -1, after rollback. IDNumdoc is updated only on success.
    ''' </summary>
    Function modify(ByVal Facture As CCustomerInvoice, _
                    ByRef IDNumdoc As Integer, _
                    ByVal IDUser As Integer) As CCustomerInvoice.CReturn
        Dim ret As CCustomerInvoice.CReturn = New CCustomerInvoice.CReturn
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()

        Facture.setAccesBD(dbAccess)

        Try
            ret.IdsCaract = Facture.modify(IDUser)
            IDNumdoc = Facture.IDNumDoc
            dbAccess.transaction.Commit()

        Catch ex As DuplicateNameException
            dbAccess.transaction.Rollback()
            ret.CodeRetour = -1

        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try

        Return ret
    End Function


    ''' <summary>
    ''' Deletes each invoice in one transaction. Messages returned by emprunt.del are stored as
    ''' ERREUR rows under one session id, allocated on the first message. Example: ids {5, 7} where
    ''' 5 returns two messages and getFirstID yields 31 give two rows (31, 5, message) and a return
    ''' value of -31. With no messages the result is 0, and an empty array commits nothing and
    ''' returns 0.
    ''' </summary>
    Function del(ByVal IDFacture() As Integer) As Integer
        Dim emprunt As CCustomerInvoice
        Dim i As Integer
        Dim errCode As Integer
        Dim Erreurs As ArrayList = New ArrayList
        Dim j As Integer

        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        Tool.setAccesBD(dbAccess)
        Try
            For i = 0 To IDFacture.GetUpperBound(0)
                emprunt = New CCustomerInvoice

                emprunt.IDFacture = IDFacture(i)
                emprunt.setAccesBD(dbAccess)
                Erreurs = emprunt.del
                If Not Erreurs Is Nothing Then
                    If Erreurs.Count > 0 Then
                        If errCode = 0 Then
                            errCode = Tool.getFirstID("ERREUR", "IDSESSION")
                        End If
                        For j = 0 To Erreurs.Count - 1
                            ' Double quotes in the message are doubled because the message is
                            ' enclosed in double quotes in the statement.
                            dbAccess.executeRequeteAction("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) VALUES(" & errCode & ", " & IDFacture(i) & ", """ & Replace(CStr(Erreurs(j)), """", """""") & """)", -1)
                        Next
                    End If
                End If
            Next
            ' The commit covers both the deletions and the error rows, so an exception for any id
            ' rolls back every id in the call.
            dbAccess.transaction.Commit()

        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex

        Finally
            dbAccess.closeBase()
        End Try

        Return -errCode
    End Function

    'MARK =================================================================================================
    'MARK == Impression
    'MARK =================================================================================================

    Function getPrintInfos(ByVal IDFacture() As Integer, ByVal Revision As Integer) As DataSet
        ' Passes the whole id array and revision to one getPrintInfos call, which returns the
        ' print dataset.
        Dim myInvoice As CCustomerInvoice = New CCustomerInvoice
        Dim myDSRes As DataSet = New DataSet

        dbAccess.openBase()

        myInvoice.setAccesBD(dbAccess)
        myDSRes = myInvoice.getPrintInfos(IDFacture, Revision)

        dbAccess.closeBase()

        Return myDSRes
    End Function

    ''' <summary>
    ''' Reads the dataset of sending information stored for the invoice.
    ''' </summary>
    Function getSentInfos(ByVal IDFacture As Integer) As DataSet
        Dim myFacture As CCustomerInvoice = New CCustomerInvoice
        Dim myDSRes As DataSet = New DataSet
        myFacture.IDFacture = IDFacture

        dbAccess.openBase()
        myFacture.setAccesBD(dbAccess)
        myDSRes = myFacture.getSentInfos
        dbAccess.closeBase()

        Return myDSRes
    End Function

    ''' <summary>
    ''' Stores the sending information for the invoice without a transaction.
    ''' </summary>
    Sub setPrintTraceInfo(ByVal InfosEnvoi As CCustomerInvoice.SEnvoi, ByVal IDFACTURE As Integer)
        Dim myFacture As CCustomerInvoice = New CCustomerInvoice

        dbAccess.openBase()
        myFacture.setAccesBD(dbAccess)
        myFacture.EnregistreInfosEnvoi(InfosEnvoi, IDFACTURE)
        dbAccess.closeBase()
    End Sub

    'MARK =================================================================================================
    'MARK == REGENERATION DES CARACTERISTIQUES DES LIGNES DES FACTURES DUES Aux RRQs
    'MARK =================================================================================================

    'Lecture des libellés des caracteristiques des lignes de factures pour les dues
    'Aux RRQ
    Function getInfosLignesRRQ(ByVal IDRRQ As Integer) As CLigneInvoice()
        Dim Facture As CCustomerInvoice = New CCustomerInvoice

        dbAccess.openBase()
        Facture.setAccesBD(dbAccess)
        Facture.getInfosLignesRRQ(IDRRQ, 0)
        dbAccess.closeBase()

        Return Facture.Lignes
    End Function

    'Lecture des libellés des caracteristiques des lignes de factures pour les dues
    'Aux Exceptions
    Function getInfosLignesEXC(ByVal IDEXC As Integer) As CLigneInvoice()
        Dim Facture As CCustomerInvoice = New CCustomerInvoice

        dbAccess.openBase()
        Facture.setAccesBD(dbAccess)
        Facture.getInfosLignesEXC(IDEXC, 0)
        dbAccess.closeBase()

        Return Facture.Lignes
    End Function

    'Lecture le dataset contenant les données de caractéristiques pour un ID Facture donné
    Function getCaractLignesFacture(ByVal IDFACTURE As Integer) As DTS_LGNFACTURE_CARACT
        Dim DTS_CARACT_INVOICE As DTS_LGNFACTURE_CARACT

        dbAccess.openBase()
        Dim objcustomerInvoice As New CCustomerInvoice
        objcustomerInvoice.IDFacture = IDFACTURE
        objcustomerInvoice.setAccesBD(dbAccess)
        'Lecture des caracteristiques sauvegardées
        DTS_CARACT_INVOICE = objcustomerInvoice.getCaractLignesFacture()
        dbAccess.closeBase()

        Return DTS_CARACT_INVOICE
    End Function

    'Regeneration des caractéristiques
    Function RegenerateCaractLignesFacture(ByVal IDUser As Integer, ByVal IDFacture As Integer)
        ' Declared without a return type and never assigns a result, so callers receive Nothing.
        ' DuplicateNameException is rolled back silently, while other exceptions are rolled back
        ' and rethrown.
        Dim Facture As New CCustomerInvoice
        Facture.IDFacture = IDFacture

        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()

        Facture.setAccesBD(dbAccess)

        Try

            Facture.RegenerateCaracteristiques(IDUser)
            dbAccess.transaction.Commit()

        Catch ex As DuplicateNameException
            dbAccess.transaction.Rollback()

        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex

        Finally
            dbAccess.closeBase()
        End Try
    End Function
    ''' <summary>
    ''' The service name is whatever ToString yields for this instance.
    ''' </summary>
    Public Overrides Function GetServiceName() As String
        Return Me.ToString()
    End Function

End Class
