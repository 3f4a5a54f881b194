' Exposes part-number (PN) operations as service methods on RSSPM. Most methods create a fresh
' CPN, or a CUOM, CComponentKit, CInterchange or CCharacteristic, and set IDRef when the helper
' needs it. They then lend it the shared dbAccess through setAccesBD, open the base, call one
' helper method and close the base before returning. Other methods run their own SQL on dbAccess;
' setManufacturer and createBin use a connection of their own, and the typed table adapters take
' only its connection string. The write paths ConvertUOMBase, SaveNew, del, modify and
' insertPNImport begin a transaction on the shared connection before the helper sees it, commit on
' success and roll back on an exception. A group of lookups returns ids or flags used to check
' import rows, alongside the preview and insert methods for bins and PNs.
Imports AMS_DBTools
Imports PeldeRex

''' <summary>
''' Services web de manipulation des PN
''' </summary>
''' <remarks></remarks>
Public Class RSPN


    Inherits RSSPM
    ''' <summary>
    ''' Connection wrapper shared by every method here that does not build its own. Each method
    ''' opens it, lends it to a helper or queries it directly, and closes it before returning. The
    ''' write methods also hang their transaction on it through dbAccess.transaction.
    ''' </summary>
    Dim dbAccess As New CDBAccess
    ''' <summary>
    ''' Helper used only by del, which lends it dbAccess and asks it for an error-session id.
    ''' </summary>
    Dim Tool As New CTools
    ''' <summary>
    ''' Holds the last result of ConvertUOMBase; as an instance field it keeps that value between
    ''' calls on the same instance.
    ''' </summary>
    Dim Retour As Boolean
#Region "Gestion des PN"
    ''' <summary>
    ''' utilisé pour créer les nouveaux bins venant de la grille d'imports des PNs
    ''' </summary>
    ''' <param name="res"></param>
    ''' <param name="idStore"></param>
    ''' <param name="mode"></param>
    ''' <param name="iduser"></param>
    ''' <remarks></remarks>
    Public Sub createBinNumber_StockImport(ByVal res As List(Of CImportPN), ByVal idStore As Integer, ByVal mode As CPN.eBinUpdateMode, ByVal iduser As Integer)

        ' Delegates bin creation to CPN with the import rows, store, mode and user passed through
        ' unchanged. No transaction is begun here, so grouping of the writes is left to the
        ' helper.
        Dim pn As New CPN

        pn.setAccesBD(Me.dbAccess)
        dbAccess.openBase()

        pn.createBinNumber_StockImport(res, idStore, mode, iduser)

        dbAccess.closeBase()


    End Sub

    ''' <summary>
    ''' Retourne une preview des changements qui sont sur le point d'etre appliqués dans la table localisation (voir stock aussi) pour les depots.. soit changement de bin, soit creation d'un nouveau PN
    ''' </summary>
    ''' <param name="res"></param>
    ''' <param name="idStore"></param>
    ''' <param name="mode"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getBinNumberPreview_StockImport(ByVal res As List(Of CImportPN), ByVal idStore As Integer, ByVal mode As CPN.eBinUpdateMode) As List(Of List(Of String))

        ' Takes the same rows, store and mode as createBinNumber_StockImport, without the user, so
        ' a caller can show these preview rows and then apply the identical list with the create
        ' call.
        Dim pn As New CPN

        pn.setAccesBD(Me.dbAccess)
        dbAccess.openBase()

        Dim prev As List(Of List(Of String)) = pn.getBinNumberPreview_StockImport(res, idStore, mode)

        dbAccess.closeBase()

        Return prev
    End Function


    ''' <summary>
    ''' Fetches the typed discrepancy dataset for the site, date range, vendor, customer and
    ''' open/approved flags, then wraps it in CDatasetBinarySerializer so the caller receives the
    ''' serializer rather than the dataset itself.
    ''' </summary>
    Public Function getDiscrepancyManager(ByVal idsite As Integer, ByVal dateFrom As Date, ByVal dateTo As Date, ByVal open As Boolean, ByVal idFour As Integer, ByVal idCust As Integer, ByVal approved As Boolean) As CDatasetBinarySerializer
        Dim pn As New CPN

        pn.setAccesBD(Me.dbAccess)
        dbAccess.openBase()

        Dim dts As dts_discrepancyManager = pn.getDiscrepancyManager(idsite, dateFrom, dateTo, open, idFour, idCust, approved)
        dbAccess.closeBase()
        Return New CDatasetBinarySerializer(dts)
    End Function

    ''' <summary>
    ''' Sauvegarde les PJ (juste les infos, le stream seraisé à la serialisation de la class CFileInfo)
    ''' </summary>
    ''' <param name="idref">identifiant du pn</param>
    ''' <param name="infos">informations du fichier</param>
    ''' <returns>True si réussi</returns>
    ''' <remarks></remarks>
    Public Function savePhotos(ByVal idref As Integer, ByVal infos As CFileInfos_SPM) As Boolean
        Dim pn As New CPN
        ' IDRef must be set before the save, because savePhotosInfos receives no PN id of its own;
        ' its Boolean result is returned through the function name.
        pn.IDRef = idref
        pn.setAccesBD(Me.dbAccess)
        dbAccess.openBase()
        savePhotos = pn.savePhotosInfos(infos)
        dbAccess.closeBase()
    End Function

    ''' <summary>
    ''' Retourne une image (copie de la class CImageWraper pour serialisation, car on peut pas serialiser du Drawing.Image!)
    ''' </summary>
    ''' <param name="idRef">Identifiant du pn</param>
    ''' <returns>Wraper sur une image contenant la miniature d'un fichier</returns>
    ''' <remarks></remarks>
    Public Function GetPhoto(ByVal idRef As Integer, ByVal fileName As String) As CImageWrapper
        Dim pn As New CPN
        Dim img As System.Drawing.Image
        pn.IDRef = idRef
        pn.setAccesBD(Me.dbAccess)
        dbAccess.openBase()
        img = pn.getPhoto(fileName)
        dbAccess.closeBase()
        ' A Nothing image from getPhoto is passed back as Nothing, so callers must test for it
        ' before using the wrapper.
        If img Is Nothing Then
            Return Nothing
        Else
            Return New CImageWrapper(img)
        End If

    End Function

    ''' <summary>
    ''' Charge la liste des photos associés a un pn
    ''' </summary>
    ''' <param name="idRef">Identifiant du pn</param>
    ''' <returns>La liste des CFileInfos_SPM photos associés</returns>
    ''' <remarks></remarks>
    Public Function GetPhotosInfos(ByVal idRef As Integer) As IList(Of CFileInfos_SPM)
        Dim pn As New CPN
        pn.IDRef = idRef
        pn.setAccesBD(Me.dbAccess)
        dbAccess.openBase()
        ' loadPhotosInfos fills InfosPhotos on the helper; the property is read after closeBase,
        ' once loading has finished.
        pn.loadPhotosInfos()
        dbAccess.closeBase()
        Return pn.InfosPhotos
    End Function


    Public Function IsPnFound(pns As ArrayList) As List(Of CPriceList_PN)
        Dim colPns As New List(Of CPriceList_PN)

        dbAccess.openBase()
        For Each pn As String In pns

            ' Each entry is trimmed and its single quotes doubled before it is placed inside the
            ' SQL literal, e.g. " AB'1 " becomes pn = 'AB''1'.
            Dim str As String = "select idref from ref where pn = '" & pn.Trim.Replace("'", "''") & "'"
            Dim ds As DataSet = Me.dbAccess.executeRequeteSelect(str)

            ' One CPriceList_PN is added per input, in input order, whether found or not; PN is
            ' stored trimmed and upper-cased in both branches, and IDREF is set only when a row
            ' came back.
            Dim pl As New CPriceList_PN
            If ds.Tables(0).Rows.Count = 0 Then
                pl.ISFound = False
                pl.PN = pn.Trim.ToUpper
            Else
                pl.ISFound = True
                pl.PN = pn.Trim.ToUpper
                ' When several ref rows share the PN, the first row returned supplies the id.
                pl.IDREF = ds.Tables(0).Rows(0)("idref")
            End If
            colPns.Add(pl)
        Next
        dbAccess.closeBase()

        Return colPns
    End Function


    Public Function isAllowedToChangeRepairable(idref As Integer) As Boolean
        ' lc and lf count repair client and repair vendor lines on the ref directly. The other
        ' pair is reached through interchange rows whose idref1 is this ref, so it only counts
        ' when such a row exists. COUNT ignores the nulls from unmatched left joins, so a PN with
        ' no such lines sums to 0. The joins multiply rows, so the total is not a true line count;
        ' only whether it is zero matters.
        Dim str As String = "select count(rep_lgncmdclient.id) + count(rep_lgncmdfour.id) + count(lc.id) + count(lf.id) from ref left join interchange on interchange.idref1 = ref.idref left join rep_lgncmdclient on rep_lgncmdclient.idref = interchange.idref1 left join rep_lgncmdfour on rep_lgncmdfour.idref = interchange.idref1 left join rep_lgncmdclient as lc on lc.idref = ref.idref left join rep_lgncmdfour as lf on lf.idref = ref.idref where ref.idref = " & idref

        dbAccess.openBase()
        ' True only when the total is zero, meaning no repair order line of either kind is linked
        ' to the PN.
        isAllowedToChangeRepairable = CInt(dbAccess.executeRequeteSelectUnique(str)) = 0
        dbAccess.closeBase()

    End Function

    ''' <summary>
    ''' Touches no database and always returns True.
    ''' </summary>
    Function Test() As Boolean
        Return True
    End Function

    Public Function ConvertUOMBase(pn As CPN, idOldUOMBase As Integer, IDUser As Integer) As Boolean

        ' The caller's CPN is used as it arrives, so its fields must already describe the PN to
        ' convert. The transaction is begun before the helper receives the connection, so its
        ' writes all run inside it.
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        pn.setAccesBD(Me.dbAccess)
        Try
            Retour = pn.ConvertUOMBase(IDUser, idOldUOMBase)
            ' Commit happens only on True. On False nothing is committed or rolled back here, and
            ' the open transaction is left to closeBase in Finally.
            If Retour = True Then dbAccess.transaction.Commit()

        Catch ex As Exception
            ' Any exception rolls back the helper's writes and is rethrown; Finally still closes
            ' the connection.
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try
        Return Retour
    End Function
    ''' <summary>
    ''' retourne les infos nécessaires à la fiche PN pour toutes la partie Caracteristiques , Fournisseur , capacité...
    ''' </summary>
    ''' <param name="idPN"></param>
    ''' <param name="idUser"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getInfosFormPN(ByVal idPN As Integer, ByVal idUser As Integer, ByVal filtreCatalogue() As String, ByVal displayAllCatalogue As Boolean) As CPN

        ' IDRef is set before the helper loads the form data. The user, catalogue filter and
        ' display flag are passed to getInfosFormPN untouched, and the same CPN is returned
        ' filled.
        Dim pn As New CPN

        pn.IDRef = idPN
        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        pn.getInfosFormPN(idUser, filtreCatalogue, displayAllCatalogue)

        dbAccess.closeBase()


        Return pn
    End Function

    Public Function getInfosFormPN2(ByVal idPN As Integer, ByVal iduser As Integer, ByVal filtreCatalogue() As String, ByVal displayAllCatalogue As Boolean) As Object

        ' Builds the form object from separate public methods, each of which opens and closes
        ' dbAccess by itself, so the parts come from several distinct reads. The New CPN made here
        ' is replaced by the object that getGeneralInfos returns.
        Dim pn As New CPN

        pn = getGeneralInfos(idPN)
        ' Interchanges and stores are loaded with no filter, DisplayAll True and fixed spread
        ' names. Only the catalogue uses the caller's filter and display flag.
        pn.Interchanges = getInfosInterchange(idPN, "PN_ALTERNATE", Nothing, iduser, True)
        pn.Depots = getInfosDepots(idPN, "PN_STORES", Nothing, iduser, True)
        pn.ListeUOM = GetListeUOM(idPN)

        pn.Catalogue = getCatalogue(idPN, "PN_VENDORS", filtreCatalogue, iduser, displayAllCatalogue)
        Return pn
    End Function

    Public Function getBookingParts(idlgne As Integer) As DataSet
        Dim sqlstring As String
        Dim ds As DataSet

        ' Collects every order that reserves stock line idlgne, with one branch per reservation
        ' column of resestock: client order line, repair client line, repair vendor line, exchange
        ' client line and exchange vendor line. The WHERE on resestock.idlgne drops orders with no
        ' matching reservation despite the left joins. Each branch aliases its id as idcmdclient
        ' and yields the same five columns so the UNION lines up, and UNION also removes identical
        ' rows across branches.
        sqlstring = "select cmdclient.numdoc, lgncmdclient.qte, cmdclient.idcmdclient, uom.libelle as uom, cmdclient.datecmd from cmdclient left join lgncmdclient on lgncmdclient.idcmdclient = cmdclient.idcmdclient " & _
                " left join resestock on resestock.idlgncmdclient = lgncmdclient.idlgncmdclient left join uom on uom.iduom = lgncmdclient.iduomv where resestock.idlgne = " & idlgne
        ' Repair client lines report qtytorepair as their quantity. This branch and the three
        ' after it take the UOM label from the uom row with id 1, and the three after it use a
        ' fixed quantity of 1.
        sqlstring &= " union select rep_cmdclient.numdoc, rep_lgncmdclient.qtytorepair as qte, rep_cmdclient.id as idcmdclient, uom.libelle as uom, rep_cmdclient.datecmd from rep_cmdclient left join rep_lgncmdclient on rep_lgncmdclient.iddocparent = rep_cmdclient.id " & _
                "left join resestock on resestock.idrep_lgncmdclient = rep_lgncmdclient.id left join uom on uom.iduom = 1 where resestock.idlgne = " & idlgne
        sqlstring &= " union select rep_cmdfour.numdoc, 1 as qte, rep_cmdfour.id as idcmdclient, uom.libelle as uom, rep_cmdfour.datecmd from rep_cmdfour left join rep_lgncmdfour on rep_lgncmdfour.iddocparent = rep_cmdfour.id " & _
        "left join resestock on resestock.idrep_lgncmdfour = rep_lgncmdfour.id left join uom on uom.iduom = 1 where resestock.idlgne = " & idlgne

        sqlstring &= " union select exc_cmdclient.numdoc, 1 as qte, exc_cmdclient.id as idcmdclient, uom.libelle as uom, exc_cmdclient.datecmd from exc_cmdclient left join exc_lgncmdclient on exc_lgncmdclient.iddocparent = exc_cmdclient.id " & _
                "left join resestock on resestock.idexc_lgncmdclient = exc_lgncmdclient.id left join uom on uom.iduom = 1 where resestock.idlgne = " & idlgne

        sqlstring &= " union select exc_cmdfour.numdoc, 1 as qte, exc_cmdfour.id as idcmdclient, uom.libelle as uom, exc_cmdfour.datecmd from exc_cmdfour left join exc_lgncmdfour on exc_lgncmdfour.iddocparent = exc_cmdfour.id " & _
                "left join resestock on resestock.idexc_lgncmdfour = exc_lgncmdfour.id left join uom on uom.iduom = 1 where resestock.idlgne = " & idlgne

        dbAccess.openBase()
        ds = dbAccess.executeRequeteSelect(sqlstring)
        dbAccess.closeBase()

        Return ds
    End Function

    Public Function getListUOMs(idRef As Integer) As DataSet

        Dim sqlstring As String
        Dim ds, ds2 As DataSet
        Dim dr As DataRow

        ' One row per alternative UOM of the PN, flagged ISUOMBASE 0 and carrying its own VALEUR.
        sqlstring = "select uompn.iduom as id, uom.libelle,0 as ISUOMBASE, VALEUR from uompn left join ref on ref.idref = uompn.idref left join uom on uom.iduom = uompn.iduom where uompn.idref = " & idRef

        dbAccess.openBase()
        ds = dbAccess.executeRequeteSelect(sqlstring)

        ' The base UOM comes from ref and is flagged 1 with VALEUR 1, so callers can tell it apart
        ' from the alternatives in the same table.
        sqlstring = "select iduombase as id, uom.libelle,1 as ISUOMBASE, 1 as VALEUR from ref left join uom on uom.iduom = ref.iduombase where ref.idref = " & idRef
        ds2 = dbAccess.executeRequeteSelect(sqlstring)

        ' An idRef with no ref row leaves this second query empty and raises "0 rows".
        If ds2.Tables(0).Rows.Count = 0 Then
            Throw New Exception("0 rows")
        End If
        ' Values are copied by position, so both selects must keep the column order id, libelle,
        ' ISUOMBASE, VALEUR. Example: base EA plus an alternative BOX worth 12 gives the rows
        ' BOX/0/12 then EA/1/1.
        dr = ds.Tables(0).NewRow
        dr(0) = ds2.Tables(0).Rows(0)(0)
        dr(1) = ds2.Tables(0).Rows(0)(1)
        dr(2) = ds2.Tables(0).Rows(0)(2)
        dr(3) = ds2.Tables(0).Rows(0)(3)

        ds.Tables(0).Rows.Add(dr)
        dbAccess.closeBase()
        Return ds
    End Function

    Public Sub setManufacturer(idRef As Integer, idManufacturer As Integer)
        ' Uses a fresh CDBAccess of its own instead of the shared field, with a transaction
        ' wrapped around the single update.
        Dim systemDBAccess As New CDBAccess
        Dim sqlstring As String = "update ref set idfabricant = " & idManufacturer & " where idref = " & idRef
        systemDBAccess.openBase()
        systemDBAccess.transaction = systemDBAccess.connection.BeginTransaction
        Try
            systemDBAccess.executeRequeteAction(sqlstring)
            systemDBAccess.transaction.Commit()
        Catch ex As Exception
            systemDBAccess.transaction.Rollback()
            Throw ex
        Finally
            systemDBAccess.closeBase()
        End Try
    End Sub
    Public Function isDocUsingThisUom(idRef As Integer, iduom As Integer) As Boolean

        Dim sqlstring As String


        Dim validationCount As Integer = 0

        ' Six usage checks run in a fixed order: client quote, vendor quote, client order, vendor
        ' order, then the lgne and lgns tables. Each check opens and closes the connection, and
        ' the first non-zero count returns True and skips the rest. Client quote and order lines
        ' match on iduomv, the others on iduom.
        sqlstring = "select count(idlgndevisclient) from lgndevisclient where lgndevisclient.iduomv = " & iduom & " and idref = " & idRef

        dbAccess.openBase()
        validationCount = dbAccess.executeRequeteSelectUnique(sqlstring)
        dbAccess.closeBase()
        If validationCount > 0 Then Return True

        sqlstring = "select count(idlgndevisfour) from lgndevisfour where lgndevisfour.iduom = " & iduom & " and idref = " & idRef
        dbAccess.openBase()
        validationCount = dbAccess.executeRequeteSelectUnique(sqlstring)
        dbAccess.closeBase()
        If validationCount > 0 Then Return True

        sqlstring = "select count(idlgncmdclient) from lgncmdclient where lgncmdclient.iduomv = " & iduom & " and idref = " & idRef
        dbAccess.openBase()
        validationCount = dbAccess.executeRequeteSelectUnique(sqlstring)
        dbAccess.closeBase()
        If validationCount > 0 Then Return True

        sqlstring = "select count(idlgncmdfour) from lgncmdfour where lgncmdfour.iduom = " & iduom & " and idref = " & idRef
        dbAccess.openBase()
        validationCount = dbAccess.executeRequeteSelectUnique(sqlstring)
        dbAccess.closeBase()
        If validationCount > 0 Then Return True

        sqlstring = "select count(idlgne) from lgne where lgne.iduom = " & iduom & " and idref = " & idRef
        dbAccess.openBase()
        validationCount = dbAccess.executeRequeteSelectUnique(sqlstring)
        dbAccess.closeBase()
        If validationCount > 0 Then Return True

        sqlstring = "select count(idlgns) from lgns where lgns.iduom = " & iduom & " and idref = " & idRef
        dbAccess.openBase()
        validationCount = dbAccess.executeRequeteSelectUnique(sqlstring)
        dbAccess.closeBase()
        If validationCount > 0 Then Return True

        ' Reached only when all six counts are zero.
        Return False

    End Function

    ''' <summary>
    ''' Retourne la liste des UOM avec id,libelle
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getUOMList() As DataSet
        Dim sqlstring As String = "select iduom, libelle from uom"
        Dim ds As DataSet

        dbAccess.openBase()
        ds = dbAccess.executeRequeteSelect(sqlstring)
        dbAccess.closeBase()

        Return ds
    End Function

    Public Function getInterferChars() As String
        Dim res As String

        dbAccess.openBase()
        ' Reads a single setting value by its fixed name from ptedonneedivers and returns it as
        ' text.
        res = dbAccess.executeRequeteSelectUnique("select valeur from ptedonneedivers where nom = 'BD_InterfChar'")
        dbAccess.closeBase()

        Return res
    End Function

    Public Function getListeCertifs(ByVal IDLigne As Integer) As CCert

        Dim Certif_lgne As CCertif_lgne
        Dim Liste As CCert
        dbAccess.openBase()
        ' The certificate loader receives the connection through its constructor rather than
        ' through setAccesBD.
        Certif_lgne = New CCertif_lgne(dbAccess)
        Liste = Certif_lgne.load(IDLigne)
        dbAccess.closeBase()
        Return Liste

    End Function
    Public Function IsPNExistInStock(ByVal IDPN As Integer) As Boolean
        Dim pn As CPN
        Dim Qte As Integer

        pn = New CPN
        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        Qte = pn.getQteEnStock(IDPN)
        dbAccess.closeBase()
        ' Any non-zero quantity counts as present, a negative one included.
        If Qte <> 0 Then
            IsPNExistInStock = True
        Else
            IsPNExistInStock = False
        End If

    End Function

    Public Function ModifyPrice(ByVal Idlgne As Integer, ByVal price As Decimal, ByVal iddevise As Integer) As Boolean
        Dim pn As CPN

        pn = New CPN
        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        pn.ModifyPrice(Idlgne, price, iddevise)
        dbAccess.closeBase()
        ' True is returned whenever ModifyPrice comes back, so a failure reaches the caller only
        ' as an exception.
        Return True

    End Function
    ''' <summary>
    ''' retourne la liste des PN avec max 4 champs identifiés par "Spread"
    ''' </summary>
    ''' <param name="Spread"></param>
    ''' <param name="Filtre"></param>
    ''' <param name="IDUser"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getListe(ByVal Spread As String, IDSite As Integer, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean, Optional ByVal repairOnly As Boolean = False, Optional ByVal rotableOnly As Boolean = False) As DataSet

        ' The site, filter values, user, display flag and the optional repair and rotable
        ' restrictions all go to CPN.getListe unchanged; both restrictions default to False.
        Dim pn As New CPN
        Dim ds As New DataSet

        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        ds = pn.getListe(Spread, IDSite, Filtre, IDUser, DisplayAll, repairOnly, rotableOnly)
        dbAccess.closeBase()

        Return ds
    End Function



    ''' <summary>
    ''' No return type is declared, so the helper's Integer reaches callers as Object. The -1 start
    ''' value is replaced by whatever the helper returns.
    ''' </summary>
    Public Function GetPreviousID(idRef As Integer)

        Dim pn As New CPN
        Dim ds As Integer = -1

        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        ds = pn.GetPreviousID(idRef)
        dbAccess.closeBase()

        Return ds


    End Function

    ''' <summary>
    ''' Same shape as GetPreviousID, asking the helper for the following id instead.
    ''' </summary>
    Public Function GetNextID(idRef As Integer)

        Dim pn As New CPN
        Dim ds As Integer = -1

        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        ds = pn.GetNextID(idRef)
        dbAccess.closeBase()

        Return ds


    End Function
    ''' <summary>
    ''' Takes an array of PN ids and a single site, and returns quantities in the helper's
    ''' dataset-with-certificates type.
    ''' </summary>
    Public Function getInfosQteStockWithCertif(ByVal idpn() As Integer, ByVal idsite As Integer) As CPN.CDatasetWithCertif

        Dim pn As New CPN

        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        Dim res As CPN.CDatasetWithCertif = pn.getInfosQteStockWithCertif(idpn, idsite)
        dbAccess.closeBase()
        Return res

    End Function

    ''' <summary>
    ''' renvoi la quantité en stock pour une liste de pn donnee au site passé en parametre
    ''' </summary>
    ''' <param name="IDPN"></param>
    ''' <param name="IDSite"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getInfosQteStock(ByVal IDPN() As Integer, ByVal IDSite As Integer) As DataSet

        Dim pn As New CPN
        Dim ds As DataSet

        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        ds = pn.getInfosQteStock(IDPN, IDSite)
        dbAccess.closeBase()

        Return ds
    End Function
    ''' <summary>
    ''' The interchange, kit, unassigned-UOM and unassigned-store candidate lists share one shape: a
    ''' fresh CPN, the PN id passed as an argument rather than through IDRef, and the spread,
    ''' filter, user and display flag forwarded as given.
    ''' </summary>
    Public Function getListeInterchangePossible(ByVal IDPN As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Dim pn As New CPN
        Dim ds As New DataSet

        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        ds = pn.getListeInterchangePossible(IDPN, Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return ds
    End Function


    Public Function getListeKitPossible(ByVal IDPN As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Dim pn As New CPN
        Dim ds As New DataSet

        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        ds = pn.getListeKitPossible(IDPN, Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return ds
    End Function


    Public Function getListeUOMNonAffectes(ByVal IDPN As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Dim pn As New CPN
        Dim ds As New DataSet

        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        ds = pn.getListeUOMNonAffectes(IDPN, Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return ds
    End Function

    Public Function getListeCaracteristiquePossible(ByVal IDPN As Integer) As DataSet

        Dim pn As New CPN
        Dim ds As New DataSet

        ' Unlike the neighbouring candidate lists, this one reads the PN from IDRef, so it must be
        ' set before the call.
        pn.IDRef = IDPN

        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        ds = pn.getListeCaracteristiquePossible()
        dbAccess.closeBase()

        Return ds
    End Function

    Public Function getListeDepotsNonAffectes(ByVal IDPN As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Dim pn As New CPN
        Dim ds As New DataSet

        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        ds = pn.getListeDepotsNonAffectes(IDPN, Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return ds
    End Function

    Public Function getPN() As DataSet

        Dim pn As New CPN
        Dim ds As New DataSet

        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        ds = pn.getPN()
        dbAccess.closeBase()

        Return ds
    End Function
    Public Function getGeneralInfos(ByVal IDPN As Integer) As CPN

        Dim pn As New CPN
        ' getInfosFormPN2 calls this first and then attaches the other parts to the returned
        ' object.
        pn.IDRef = IDPN
        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        pn.GetGeneralInfos()
        dbAccess.closeBase()

        Return pn
    End Function

    Public Function getInfosInterchange(ByVal IDPN As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As CInterchange()
        Dim pn As New CPN
        ' GetInfosInterchanges fills pn.Interchanges, which is read after the connection closes.
        ' Kits, other UOMs, characteristics, stores and the catalogue below follow the same
        ' fill-then-read pattern.
        pn.IDRef = IDPN
        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        pn.GetInfosInterchanges(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return pn.Interchanges

    End Function

    Public Function getListeInterchange(ByVal IDPN As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Dim pn As New CPN
        Dim ds As DataSet
        pn.IDRef = IDPN
        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        ds = pn.getListeInterchanges(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return ds

    End Function

    Public Function getListeInterchangeAndObsoletes(ByVal IDPN As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Dim pn As New CPN
        Dim ds As DataSet
        pn.IDRef = IDPN
        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        ds = pn.getListeInterchangesAndObsoletes(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return ds

    End Function
    Public Function getInfosKit(ByVal IDPN As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As CComponentKit()
        Dim pn As New CPN

        pn.IDRef = IDPN

        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        pn.GetInfosKit(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return pn.ComponentsKit

    End Function

    Public Function GetListeUOM(ByVal IDPN As Integer) As DataSet
        Dim pn As New CPN

        pn.IDRef = IDPN

        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        ' The dataset is returned through the function name; getInfosFormPN2 stores it in
        ' ListeUOM.
        GetListeUOM = pn.GetListeUOM()
        dbAccess.closeBase()

    End Function

    Public Function getInfosOtherUOM(ByVal IDPN As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As CUOM()
        Dim pn As New CPN

        pn.IDRef = IDPN

        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)

        ' The fifth argument is always False from this method.
        pn.GetInfosOtherUOM(Spread, Filtre, IDUser, DisplayAll, False)

        dbAccess.closeBase()

        Return pn.UOM
    End Function

    Public Function getInfosCharacteristic(ByVal IDPN As Integer) As CPN.SCaracteristique()
        Dim pn As New CPN

        pn.IDRef = IDPN

        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        pn.GetInfosCaracteristiques()
        dbAccess.closeBase()

        Return pn.Caracteristiques
    End Function

    Public Function getCharacteristic(ByVal IDCaracteristique As Integer) As CCharacteristic
        ' Works on a CCharacteristic keyed by IDCaracteristique rather than on a CPN; the id must
        ' be set before GetInfos.
        Dim charac As New CCharacteristic

        charac.IDCaracteristique = IDCaracteristique

        dbAccess.openBase()
        charac.setAccesBD(Me.dbAccess)
        charac.GetInfos()
        dbAccess.closeBase()

        Return charac
    End Function

    Public Function getInfosDepots(ByVal IDPN As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As CPN.SStore()
        Dim pn As New CPN

        pn.IDRef = IDPN

        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)

        pn.GetInfosDepots(Spread, Filtre, IDUser, DisplayAll)

        dbAccess.closeBase()

        Return pn.Depots
    End Function

    ''' <summary>
    ''' The quotation, requisition, RFQ and PO readers below share one shape. IDRef is set first,
    ''' then the matching helper method gets the spread, filter, user and display flag. The
    ''' getFrmInfos variants call differently named helper methods with the same arguments.
    ''' </summary>
    Public Function getInfosQuotation(ByVal IDPN As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Dim pn As New CPN
        Dim ds As DataSet

        pn.IDRef = IDPN

        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)

        ds = pn.GetInfosQuotation(Spread, Filtre, IDUser, DisplayAll)

        dbAccess.closeBase()

        Return ds
    End Function

    ''' <summary>
    ''' Recupere les quotation associés au PN
    ''' </summary>
    ''' <param name="IDPN"></param>
    ''' <param name="Spread"></param>
    ''' <param name="Filtre"></param>
    ''' <param name="IDUser"></param>
    ''' <param name="DisplayAll"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getFrmInfosQuot(ByVal IDPN As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Dim pn As New CPN
        Dim ds As DataSet

        pn.IDRef = IDPN

        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)

        ds = pn.getFrmInfosQuot(Spread, Filtre, IDUser, DisplayAll)

        dbAccess.closeBase()

        Return ds
    End Function

    Public Function getFrmInfosRFQ(ByVal IDPN As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Dim pn As New CPN
        Dim ds As DataSet

        pn.IDRef = IDPN

        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)

        ds = pn.getFrmInfosRFQ(Spread, Filtre, IDUser, DisplayAll)

        dbAccess.closeBase()

        Return ds
    End Function

    Public Function getFrmInfosReq(ByVal IDPN As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Dim pn As New CPN
        Dim ds As DataSet

        pn.IDRef = IDPN

        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)

        ds = pn.getFrmInfosReq(Spread, Filtre, IDUser, DisplayAll)

        dbAccess.closeBase()

        Return ds
    End Function

    Public Function getFrmInfosPO(ByVal IDPN As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Dim pn As New CPN
        Dim ds As DataSet

        pn.IDRef = IDPN

        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)

        ds = pn.getFrmInfosPO(Spread, Filtre, IDUser, DisplayAll)

        dbAccess.closeBase()

        Return ds
    End Function

    Function getInfosVendorInvoice(IDref As Integer) As DataSet
        Dim ds As DataSet

        ' Reads every column of the vendor invoice view for the ref directly, without a helper;
        ' getInfosCustomerInvoice does the same against the customer invoice view.
        Dim sqlstring As String = "select * from vlpn_vendorinvoice where idref = " & IDref

        dbAccess.openBase()

        ds = dbAccess.executeRequeteSelect(sqlstring)

        dbAccess.closeBase()
        Return ds

    End Function


    Function getInfosCustomerInvoice(IDref As Integer) As DataSet
        Dim ds As DataSet

        Dim sqlstring As String = "select * from vlpn_customerinvoice where idref = " & IDref

        dbAccess.openBase()

        ds = dbAccess.executeRequeteSelect(sqlstring)

        dbAccess.closeBase()
        Return ds

    End Function

    Public Function getInfosRequisition(ByVal IDPN As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Dim pn As New CPN
        Dim ds As DataSet

        pn.IDRef = IDPN

        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)

        ds = pn.GetInfosRequisition(Spread, Filtre, IDUser, DisplayAll)

        dbAccess.closeBase()

        Return ds
    End Function

    Public Function getInfosRFQ(ByVal IDPN As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Dim pn As New CPN
        Dim ds As DataSet

        pn.IDRef = IDPN

        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)

        ds = pn.GetInfosRFQ(Spread, Filtre, IDUser, DisplayAll)

        dbAccess.closeBase()

        Return ds
    End Function

    Public Function getInfosPO(ByVal IDPN As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Dim pn As New CPN
        Dim ds As DataSet

        pn.IDRef = IDPN

        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)

        ds = pn.GetInfosPO(Spread, Filtre, IDUser, DisplayAll)

        dbAccess.closeBase()

        Return ds
    End Function


    Public Function getInfosStockWithCertif(ByVal IDPN As Integer) As CPN.CInfosWithCertif
        Dim pn As New CPN
        pn.IDRef = IDPN
        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        ' The helper's result is cast to CPN.CInfosWithCertif, so a result of any other type
        ' raises an invalid cast here.
        getInfosStockWithCertif = CType(pn.getInfosStockWithCertif(), CPN.CInfosWithCertif)
        dbAccess.closeBase()

    End Function

    Public Function getInfosStock(ByVal IDPN As Integer) As DataSet

        Dim pn As New CPN
        Dim ds As New DataSet

        pn.IDRef = IDPN
        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        ds = pn.getInfosStock
        dbAccess.closeBase()

        Return ds
    End Function

    Public Function getDetailsStock(ByVal IDPN As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Dim pn As New CPN
        Dim ds As New DataSet

        pn.IDRef = IDPN
        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        ds = pn.getDetailsStock(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return ds

    End Function

    Public Function getInfosVendorsWithCertif(ByVal IDPN As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As CPN.CInfosWithCertif
        Dim pn As New CPN
        pn.IDRef = IDPN
        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        ' The helper's result is returned through the function name without the explicit cast used
        ' by getInfosStockWithCertif.
        getInfosVendorsWithCertif = pn.getInfosVendorsWithCertif(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

    End Function

    Public Function getInfosVendors(ByVal IDPN As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Dim pn As New CPN
        Dim ds As New DataSet

        pn.IDRef = IDPN
        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        ds = pn.getInfosVendors(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return ds
    End Function

    Public Function getInfosVendorsRepair(ByVal IDPN As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Dim pn As New CPN
        Dim ds As New DataSet

        pn.IDRef = IDPN
        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        ds = pn.getInfosVendorsRepair(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return ds
    End Function

    Public Function getInfosComponent(ByVal IDComposant As Integer, ByVal IDKit As Integer) As CComponentKit
        Dim composant As New CComponentKit
        Dim ds As New DataSet

        ' The component is loaded in two steps on one open connection: first its characteristics
        ' for IDKit with False as the second argument, then its UOM.
        composant.IDRef = IDComposant


        dbAccess.openBase()
        composant.setAccesBD(Me.dbAccess)

        composant.getCaracteristiques(IDKit, False)
        composant.getUOM()
        dbAccess.closeBase()


        Return composant
    End Function

    Public Function SaveNew(ByVal pn As CPN, ByVal IDUser As Integer) As Integer

        dbAccess.openBase()
        ' The transaction is begun before setAccesBD, so every write the helper makes belongs to
        ' it.
        dbAccess.transaction = dbAccess.connection.BeginTransaction()

        pn.setAccesBD(Me.dbAccess)

        Try

            pn.SaveNew(IDUser)
            dbAccess.transaction.Commit()

        Catch ex As DuplicateNameException
            ' A DuplicateNameException is not rethrown: after rollback IDRef becomes -1, which is
            ' what the caller receives. Other exceptions roll back and propagate.
            dbAccess.transaction.Rollback()
            pn.IDRef = -1
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try

        ' On success this is whatever IDRef the PN holds after SaveNew.
        Return pn.IDRef

    End Function

    Public Function del(ByVal IDPN() As Integer) As Integer
        Dim listError As New ArrayList
        Dim NI As Integer


        dbAccess.openBase()
        ' All deletions and the error rows they produce share this one transaction, so an
        ' exception undoes every delete and every logged error together.
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        Tool.setAccesBD(Me.dbAccess)
        Try


            For i = 0 To IDPN.GetUpperBound(0)
                ' Each id gets its own CPN. pn.del returns the messages for that PN, or Nothing,
                ' and a Nothing or empty list logs nothing.
                Dim pn As New CPN

                pn.IDRef = IDPN(i)
                pn.setAccesBD(dbAccess)
                '----------------
                '   SUPPRESSION
                '----------------
                listError = pn.del
                '----------------
                '   GESTION ERREUR
                '----------------
                If Not listError Is Nothing Then
                    If listError.Count > 0 Then
                        ' The session id is fetched only once, at the first PN that reports
                        ' errors, so every message from this call is stored under the same
                        ' IDSESSION.
                        If NI = 0 Then NI = Tool.getFirstID("ERREUR", "IDSESSION")

                        For j = 0 To listError.Count - 1

                            ' Each message becomes an ERREUR row holding the session, the PN id
                            ' and the text inside double quotes, with any embedded double quote
                            ' doubled, e.g. bad "x" is written as "bad ""x""".
                            dbAccess.executeRequeteAction("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) VALUES(" & NI & ", " & IDPN(i) & ", """ & Replace(CStr(listError.Item(j)), """", """""") & """)")

                        Next

                    End If
                End If

            Next
            dbAccess.transaction.Commit()

        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try

        ' 0 when no PN reported errors, otherwise the negated session id; for example, session 57
        ' gives -57, which identifies the ERREUR rows written by this call.
        Return -NI

    End Function

    Public Function modify(ByVal pn As CPN, ByVal IDUser As Integer) As Integer

        ' On success the return value is never assigned, so the function returns 0. A
        ' DuplicateNameException rolls back and returns -1, and any other exception rolls back and
        ' is rethrown.
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        pn.setAccesBD(Me.dbAccess)

        Try
            pn.modify(IDUser)
            dbAccess.transaction.Commit()

        Catch ex As DuplicateNameException
            dbAccess.transaction.Rollback()
            modify = -1
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try


    End Function


#End Region

#Region "Gestion des Composants"
    Public Function ComponentDejaPresent(ByVal IDKit As Integer, ByVal IDRef As Integer) As Boolean
        Dim Kit As New CComponentKit
        Dim res As Boolean

        ' Assigning Nothing gives the Boolean False until the helper's result replaces it.
        res = Nothing

        dbAccess.openBase()
        Kit.setAccesBD(Me.dbAccess)
        res = Kit.DejaPresent(IDKit, IDRef)
        dbAccess.closeBase()
        Return res


    End Function
#End Region

#Region "Gestion des Interchangeables"
    Public Function InterchangeDejaPresente(ByVal IDRef1 As Integer, ByVal IDRef2 As Integer) As Boolean
        Dim Interchange As New CInterchange
        Dim res As Boolean

        res = Nothing

        dbAccess.openBase()
        Interchange.setAccesBD(Me.dbAccess)
        ' CInterchange decides whether the two refs are already paired; the order of IDRef1 and
        ' IDRef2 is passed through as given.
        res = Interchange.DejaPresente(IDRef1, IDRef2)
        dbAccess.closeBase()
        Return res
    End Function
#End Region

#Region "Gestion des UOM"
    Public Function UOMDejaPresent(ByVal IDRef As Integer, ByVal IDUOM As Integer) As Boolean
        Dim UOM As New CUOM

        dbAccess.openBase()
        UOM.setAccesBD(Me.dbAccess)
        ' The result goes out through the function name; CUOM decides whether the ref/UOM pairing
        ' exists.
        UOMDejaPresent = UOM.DejaPresent(IDRef, IDUOM)
        dbAccess.closeBase()
    End Function

#End Region

#Region "Gestion des Effectivites"
    Public Function EffectiviteDejaPresente(ByVal IDRef As Integer, ByVal IDEffectivite As Integer) As Boolean
        Dim res As Boolean

        dbAccess.openBase()
        ' The query yields 1 only when a REFEFFECTIVITE row links the ref to the effectivity, and
        ' the value is held in a Boolean before the comparison below.
        res = dbAccess.executeRequeteSelectUnique("SELECT 1 FROM REFEFFECTIVITE WHERE IDREF = " & IDRef & " AND IDEFFECTIVITE = " & IDEffectivite)
        dbAccess.closeBase()

        Return Not (res = 1)
    End Function
#End Region

#Region "Gestion des Caracteristiques"
    Public Function CaracteristiqueDejaPresente(ByVal IDRef As Integer, ByVal IDCaracteristique As Integer) As Boolean
        Dim res As Boolean

        dbAccess.openBase()
        ' The query yields 1 only when a CARACTREF row links the ref to the characteristic; the
        ' same Boolean handling as for effectivities follows.
        res = dbAccess.executeRequeteSelectUnique("SELECT 1 FROM CARACTREF WHERE IDREF = " & IDRef & " AND IDCARACT = " & IDCaracteristique)
        dbAccess.closeBase()

        Return Not (res = 1)
    End Function
#End Region

#Region "Gestion des Stocks"
    Public Function DepotDejaPresent(ByVal IDRef As Integer, ByVal IDDepot As Integer) As Boolean
        Dim res As Integer

        dbAccess.openBase()
        ' Stored as an Integer, so the method returns True exactly when the query yields 1,
        ' meaning a STOCK row ties this depot to the ref; any other value gives False.
        res = dbAccess.executeRequeteSelectUnique("SELECT 1 FROM STOCK WHERE IDDEPOT = " & IDDepot & " AND IDREF = " & IDRef)
        dbAccess.closeBase()

        Return (res = 1)
    End Function
#End Region

#Region "Gestion des historiques"
    Public Function getPNHistory_Stock(ByVal idref As Integer) As dts_vpn_history
        ' The three history methods differ only in scope: the whole PN, one site or one depot.
        ' Each returns the helper's typed history dataset for the ref set in IDRef.
        Dim pn As New CPN
        pn.IDRef = idref
        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        getPNHistory_Stock = pn.getPNHistory_Stock()
        dbAccess.closeBase()
    End Function
    Public Function getPNHistory_Site(ByVal idref As Integer, ByVal idsite As Integer) As dts_vpn_history
        Dim pn As New CPN
        pn.IDRef = idref
        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        getPNHistory_Site = pn.getPNHistory_Site(idsite)
        dbAccess.closeBase()
    End Function
    Public Function getPNHistory_Depot(ByVal idref As Integer, ByVal iddepot As Integer) As dts_vpn_history
        Dim pn As New CPN
        pn.IDRef = idref
        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        getPNHistory_Depot = pn.getPNHistory_Depot(iddepot)
        dbAccess.closeBase()

    End Function
#End Region

#Region "Divers"


    Public Function getListeDepots(ByVal IDRef As Integer, ByVal IDSite As Integer) As DataSet

        Dim pn As New CPN
        Dim ds As New DataSet

        pn.IDRef = IDRef
        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        ' The site is passed as an argument while the PN comes from IDRef.
        ds = pn.getListeDepots(IDSite)
        dbAccess.closeBase()

        Return ds
    End Function

    Public Sub RefreshStockQty()

        Dim pn As New CPN

        ' Unlike the other methods, this one gives the CPN no setAccesBD call and never opens the
        ' shared connection; RefreshStockQty runs on the bare helper.
        pn.RefreshStockQty()


    End Sub
#End Region


#Region "Gestion du fournisseur"
    Public Function getCatalogue(ByVal IDRef As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As CPriceList()
        Dim pn As New CPN

        pn.IDRef = IDRef


        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)

        ' getCatalogue fills pn.Catalogue, which is returned after closing; getInfosFormPN2 stores
        ' this array on its CPN.
        pn.getCatalogue(Spread, Filtre, IDUser, DisplayAll)

        dbAccess.closeBase()

        Return pn.Catalogue

    End Function

#End Region

    ''' <summary>
    ''' renvoi le numéro du premier depot trouvé qui permet de gerer le stock pour un id de site donnée
    ''' </summary>
    ''' <param name="IDRef">Id du PN</param>
    ''' <param name="IDSite">Id du site</param>
    ''' <returns>id du depot ou -1 si erreur ou aucun depot trouvé</returns>
    ''' <remarks></remarks>
    Public Function DeclarePNStore(ByVal IDRef() As Integer, ByVal IDSite As Integer) As Integer
        Dim pn As New CPN
        Dim res As Integer
        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        res = pn.declareDefaultStore(IDRef, IDSite)
        dbAccess.closeBase()
        Return res
    End Function


    ''' <summary>
    ''' recois une liste de PN et renvoi un tableau d'Id PN correspondant
    ''' </summary>
    ''' <param name="PnList">liste les PN</param>
    ''' <param name="flagIgnoreUnknownPN">si True alors les PN non reconnu sont ignorés</param>
    ''' <returns>tableau d'Id PN</returns>
    ''' <remarks></remarks>
    Public Function GetIdFromPN(ByVal PnList As ArrayList, ByVal flagIgnoreUnknownPN As Boolean, ByVal IdSite As Integer) As Integer()
        Dim pn As New CPN
        Dim res() As Integer
        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        res = pn.GetIdFromPN(PnList, flagIgnoreUnknownPN, IdSite)
        dbAccess.closeBase()
        Return res
    End Function


    ''' <summary>
    ''' contrairement a "getUOMNonAffectees" ceci renvoi la liste des UOM utilisées (y compris EACH (null) !!)
    ''' </summary>
    ''' <param name="refPN"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Enum E_getInfosUOMPNUsed
        ''' <summary>
        ''' ok is 0, pbE_S 1 and pbUOM 2. The aliases below add no new values: each_used equals
        ''' pbE_S and otherUOM equals pbUOM.
        ''' </summary>
        ok
        pbE_S
        pbUOM
        ' Names used by the client, on the values above where they mean the same.
        each_used = pbE_S
        otherUOM = pbUOM
    End Enum
    Public Function getInfosUOMPNUsed(ByVal refPN As Integer) As E_getInfosUOMPNUsed
        Dim res As E_getInfosUOMPNUsed = E_getInfosUOMPNUsed.ok
        Dim ds As DataSet
        Dim el As Integer
        Dim allE_S As New CPN
        Dim alluom As New CUOM
        dbAccess.openBase()
        allE_S.setAccesBD(dbAccess)
        alluom.setAccesBD(dbAccess)
        ' Movements are checked first. When the helper reports any movement for the PN, the UOM
        ' list is never read and pbE_S is returned.
        If allE_S.getInfosUOMPNUsed(refPN) > 0 Then
            'Il y a deja eu des E/S
            res = E_getInfosUOMPNUsed.pbE_S
        Else
            ds = alluom.getListe(refPN)
            el = ds.Tables(0).Rows.Count
            'on parcout la liste de UOM et on compte le nombre de uom qui ne correpondent pas a "EACH"
            'SI celui-ci est >0 alors il ne faut plus permettre la modif
            For i As Integer = 0 To el - 1
                ' Column 3 of each UOM row is compared with the text "each", and any other value
                ' sets pbUOM. The loop keeps going after a hit but the result cannot change back,
                ' e.g. rows each, box, each give pbUOM.
                If ds.Tables(0).Rows(i).ItemArray(3) <> "each" Then
                    res = E_getInfosUOMPNUsed.pbUOM
                End If
            Next
        End If
        dbAccess.closeBase()
        Return res
    End Function

#Region "serial number finder"

    ''' <summary>
    ''' Pour appeler : récupérer une arraylist avec les champs PN/SN/BN/IN du dts DTS_SERIALNUMBERFINDER
    ''' </summary>
    ''' <param name="toSearch"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetListeSerialNumber(ByVal toSearch As String, pn As String, filtreStrict As Boolean, searchIN As eSerialNumberFinderMode) As DTS_SERIALNUMBERFINDER
        dbAccess.openBase()

        ' The adapter matches values exactly when filtreStrict is True, otherwise with
        ' left-wildcard filtering.
        Dim b As New CDataSetAdapter(2034, dbAccess, CAllGridDescriptor.getInstance, IIf(filtreStrict, CDataSetAdapter.ETypeFiltrage.eStrictEquality, CDataSetAdapter.ETypeFiltrage.eWildCardLeft))
        Dim d As New DTS_SERIALNUMBERFINDER
        Dim dr As New List(Of DataRow)
        Dim r As DTS_SERIALNUMBERFINDER.TBL_VSERIALNUMBERFINDERRow = d.TBL_VSERIALNUMBERFINDER.NewRow
        ' A single criteria row is built, and the search text goes into the BN, InternalNumber or
        ' SN column chosen by searchIN. A blank toSearch skips the Select, so an unhandled mode
        ' throws only when there is text to place.
        If toSearch.Trim <> "" Then
            Select Case searchIN
                Case eSerialNumberFinderMode.BN
                    r.BN = toSearch
                Case eSerialNumberFinderMode.IN
                    r.InternalNumber = toSearch
                Case eSerialNumberFinderMode.SN
                    r.SN = toSearch
                Case Else
                    Throw New Exception("RSPN.GetListeSerialNumber : type de filtrage '" & searchIN & "' non géré.")
            End Select

        End If

        ' The PN column is set only when pn is not blank; with both inputs blank the criteria row
        ' carries no values.
        If pn.Trim.Length > 0 Then r.PN = pn


        dr.Add(r)
        ' The typed dataset is filled from the one-row criteria list and returned after the
        ' connection closes.
        b.load(d.TBL_VSERIALNUMBERFINDER, dr, "")
        dbAccess.closeBase()

        Return d
    End Function

    ''' <summary>
    ''' SN is 0, BN 1 and IN 2; ARM is an alias carrying IN's value.
    ''' </summary>
    Public Enum eSerialNumberFinderMode
        SN
        BN
        [IN]
        ' Names used by the client, on the values above where they mean the same.
        ARM = [IN]
    End Enum

#End Region

#Region "BinNumbers"

    ''' <summary>
    ''' Serializable so it can be returned from the service. m_IdLocalisation has no declared type,
    ''' so it holds an Object, set from an Integer by the constructor.
    ''' </summary>
    <Serializable()> _
    Public Class BinNumberInformation
        Public m_IdLocalisation
        Public m_Etat As EtatLocalisation
        ''' <summary>
        ''' Values run from NonUtilisé 0 to Inexistant 4. The aliases reuse them: INCONNU is 4,
        ''' SUR_STOCK 0, UTILISE_SUR_STOCK 1 and UTILISE_COMMANDE_FOURNISSEUR 2.
        ''' </summary>
        Public Enum EtatLocalisation
            NonUtilisé
            UtiliséParLeStock
            UtiliséParUnePO
            Libre
            Inexistant
        ' Names used by the client, on the values above where they mean the same.
        INCONNU = Inexistant
        SUR_STOCK = NonUtilisé
        UTILISE_SUR_STOCK = UtiliséParLeStock
        UTILISE_COMMANDE_FOURNISSEUR = UtiliséParUnePO
        End Enum
        Public Sub New(ByVal Id As Integer, ByVal Etat As EtatLocalisation)
            m_IdLocalisation = Id
            m_Etat = Etat
        End Sub
    End Class
    Public Function GetBinNumberInformation(ByVal BinNumber As String, ByVal iddepot As Integer) As BinNumberInformation
        dbAccess.openBase()


        Dim adp As New DTS_VDETAILBINNUMBERTableAdapters.VDETAILBINNUMBERTableAdapter
        Dim dts As New DTS_VDETAILBINNUMBER

        ' The table adapter takes only the connection string from dbAccess and uses its own
        ' connection for Fill; the third Fill argument is True.
        adp.Connection.ConnectionString = dbAccess.getConnectionString
        adp.Fill(dts.VDETAILBINNUMBER, BinNumber, iddepot, True)
        dbAccess.closeBase()
        With dts.VDETAILBINNUMBER

            ' More than one row for a bin and depot raises an exception, and no row gives id -1
            ' with Inexistant.
            If .Rows.Count > 1 Then Throw New Exception("BUG DANS GetBinNumberInformation(" & BinNumber & "," & iddepot.ToString & ")" & vbCrLf & "Rows.count>1")
            If .Rows.Count <= 0 Then Return New BinNumberInformation(-1, BinNumberInformation.EtatLocalisation.Inexistant)
            Dim r As DTS_VDETAILBINNUMBER.VDETAILBINNUMBERRow = .Rows(0)
            ' States are tested in order: no depot on the row gives NonUtilisé, positive stock
            ' gives UtiliséParLeStock, positive quantity to receive gives UtiliséParUnePO, and
            ' anything else gives Libre. Stock wins over a pending PO: stock 2 with 5 to receive
            ' reports UtiliséParLeStock, while stock 0 with 3 to receive reports UtiliséParUnePO.
            If r.IsIDDEPOTNull Then Return New BinNumberInformation(r.IDLOCALISATION, BinNumberInformation.EtatLocalisation.NonUtilisé)
            If r.QTEUOMBASE_STOCK > 0 Then Return New BinNumberInformation(r.IDLOCALISATION, BinNumberInformation.EtatLocalisation.UtiliséParLeStock)
            If r.QTEUOMBASE_TORECEIVE > 0 Then Return New BinNumberInformation(r.IDLOCALISATION, BinNumberInformation.EtatLocalisation.UtiliséParUnePO)
            Return New BinNumberInformation(r.IDLOCALISATION, BinNumberInformation.EtatLocalisation.Libre)
        End With
    End Function

    Public Function GetNextBinNumber(iddepot As Integer) As String

        ' A bin counts as free when its stock and to-receive quantities, with nulls read as 0, are
        ' both at most 0. Bins with an idref sort before those whose idref is null or 0, then by
        ' label, and top 1 keeps the first label.
        Dim str As String = "select top 1 libelle from vdetailbinnumber where(isnull(qteuombase_stock, 0) <= 0 And isnull(qteuombase_toreceive, 0) <= 0) and iddepot=" & iddepot.ToString & " order by case when isnull(idref,0)=0 then 1 else 0 end,libelle "

        dbAccess.openBase()

        Dim len As String = dbAccess.executeRequeteSelectUnique(str)

        dbAccess.closeBase()

        Return len
    End Function

    Public Function createBin(ByVal bin As String, ByVal iduser As Integer) As Integer
        ' Uses its own CDBAccess and no transaction. The new id is one above the current maximum,
        ' e.g. max 41 gives 42. The row is inserted with that id, the label with single quotes
        ' doubled, the user and the server's current date.
        Dim DBA As New CDBAccess
        Dim idloc As Integer
        DBA.openBase()

        Dim str As String = "select max(idlocalisation) + 1 from localisation"
        idloc = DBA.executeRequeteSelectUnique(str)

        str = "insert into localisation values (" & idloc & ", '" & Replace(bin, "'", "''") & "', " & iduser & ", getdate())"

        DBA.executeRequeteAction(str)

        DBA.closeBase()

        Return idloc
    End Function
#End Region

#Region "vendor from pn"
    Public Function getVendorFromPN(ByVal pn As String) As CDatasetBinarySerializer
        Dim adp As New DTS_SearchVendorFromPNTableAdapters.GET_SEARCH_VENDOR_FROM_PNTableAdapter

        ' Only the connection string is taken from dbAccess; the adapter fills the dataset on its
        ' own connection and dbAccess is never opened here.
        adp.Connection.ConnectionString = dbAccess.getConnectionString
        Dim dts As New DTS_SearchVendorFromPN

        adp.Fill(dts.GET_SEARCH_VENDOR_FROM_PN, pn)

        Return New CDatasetBinarySerializer(dts)

    End Function
#End Region

#Region "Gestion de l'import des PN"

    Public Function IsPnValid(ByVal pns As ArrayList) As List(Of CImportPN)

        Dim pn As New CPN
        pn.setAccesBD(Me.dbAccess)
        dbAccess.openBase()
        ' The helper returns an IList, which is cast to List(Of CImportPN) to match this method's
        ' return type.
        Dim res As IList(Of CImportPN) = pn.isPNValid(pns)
        dbAccess.closeBase()

        Return CType(res, List(Of CImportPN))

    End Function

    Public Function IsPnAndDescValid(ByVal pns As ArrayList) As List(Of CImportPN)
        Dim colPns As New List(Of CImportPN)
        dbAccess.openBase()
        For Each pn As String In pns

            ' Each string is looked up as a description label, not as a PN. A positive id marks it
            ' found; otherwise idDESC is 0 and DESCISFound False. One CImportPN is added per
            ' input, in order.
            Dim str As String = "select iddescription from description where libelle ='" & pn.Replace("'", "''") & "'"

            Dim pl As New CImportPN
            Dim iddesc As Integer = dbAccess.executeRequeteSelectUnique(str)

            If iddesc > 0 Then
                pl.DESC = pn
                pl.idDESC = iddesc
                pl.DESCISFound = True
            Else
                pl.DESC = pn
                pl.idDESC = 0
                pl.DESCISFound = False
            End If
            colPns.Add(pl)
        Next
        dbAccess.closeBase()

        Return colPns

    End Function

#Region "Controle et validation des UOMs"
    Public Function getListeAllUOM() As DataSet

        Dim uom As New CUOM
        Dim ds As DataSet

        dbAccess.openBase()
        uom.setAccesBD(Me.dbAccess)
        ds = uom.getListeAllUOM
        dbAccess.closeBase()

        Return ds
    End Function


    ''' <summary>
    ''' Renvoi l'ID de l'UOM si il existe, -1 si inexistant
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function isUOMExiste(ByVal lib_uom As String) As Integer

        Dim uom As New CUOM
        Dim iduom As Integer

        dbAccess.openBase()
        uom.setAccesBD(Me.dbAccess)
        iduom = uom.isUOMExiste(lib_uom)
        dbAccess.closeBase()

        Return iduom

    End Function

#End Region

#Region "Controle et validation des Currency"
    Public Function isCurrencyExiste(ByVal currency As String) As Integer

        Dim iduom As Integer

        dbAccess.openBase()

        ' The label is matched with its single quotes doubled, and isnull turns a null id on a
        ' matching row into 0.
        iduom = dbAccess.executeRequeteSelectUnique("select isnull(iddevise, 0) from devise where libelle = '" & Replace(currency, "'", "''") & "'")
        dbAccess.closeBase()

        Return iduom

    End Function

#End Region


#Region "Controle et validation des Bin Numbers"
    Public Function isbinNumberExiste(ByVal bin As String) As Integer

        Dim iduom As Integer

        dbAccess.openBase()

        ' Same lookup as isCurrencyExiste, against localisation labels; the variable holds a
        ' location id despite its name.
        iduom = dbAccess.executeRequeteSelectUnique("select isnull(idlocalisation, 0) from localisation where libelle = '" & Replace(bin, "'", "''") & "'")
        dbAccess.closeBase()

        Return iduom

    End Function

#End Region

#Region "Controle et validation des Conditions"
    Public Function getListeAllCOND() As DataSet

        Dim pn As New CPN
        Dim ds As DataSet

        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        ds = pn.getListeAllCOND()
        dbAccess.closeBase()

        Return ds
    End Function

    Public Function isUOMValid(ByVal result As List(Of CImportPN), Optional ByVal constantUOMID As Integer = -1) As List(Of Boolean)

        ' Produces one Boolean per input row, in order. A PN that was not found gives False;
        ' otherwise the value says whether the chosen UOM is the PN's base UOM or one of its uompn
        ' entries.
        Dim bools As New List(Of Boolean)
        dbAccess.openBase()
        For Each r As CImportPN In result
            If Not r.PNISFound Then
                bools.Add(False)
            Else
                Dim idUom As Integer
                ' A positive constantUOMID overrides every row's own idUOM, while the default -1
                ' keeps the row's value. Example: constant 5 on a PN whose base UOM is 5 gives
                ' True through the first half of the union.
                If constantUOMID > 0 Then idUom = constantUOMID Else idUom = r.idUOM
                Dim str As String = "select iduombase as iduom from ref where idref = " & r.IDRef & " and iduombase = " & idUom &
                                    " union select iduom from uompn where idref = " & r.IDRef & " and iduom = " & idUom
                bools.Add(dbAccess.executeRequeteSelect(str).Tables(0).Rows.Count > 0)

            End If

        Next

        dbAccess.closeBase()
        Return bools

    End Function


    Public Function getCondID(ByVal cond As String) As Integer

        Dim iduom As Integer

        dbAccess.openBase()

        ' Same lookup pattern against condition labels; isnull turns a null idcond on a matching
        ' row into 0.
        iduom = dbAccess.executeRequeteSelectUnique("select isnull(idcond, 0) from cond where libelle = '" & Replace(cond, "'", "''") & "'")
        dbAccess.closeBase()

        Return iduom

    End Function


    ''' <summary>
    ''' Renvoi True si la COND existe
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function isCONDExiste(ByVal lib_cond As String) As Boolean

        Dim pn As New CPN
        Dim idcond As Boolean

        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        idcond = pn.isCONDExiste(lib_cond)
        dbAccess.closeBase()

        Return idcond

    End Function

#End Region

#Region "Controle et validation des Family"
    Public Function getListeAllFamilly() As DataSet

        Dim uom As New CPN
        Dim ds As DataSet

        dbAccess.openBase()
        uom.setAccesBD(Me.dbAccess)
        ds = uom.getListeAllFamilly()
        dbAccess.closeBase()

        Return ds
    End Function

    ''' <summary>
    ''' Renvoi l'ID de la famille si elle existe
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function isFamillyExiste(ByVal Familly As String) As Integer

        Dim uom As New CPN
        Dim iduom As Integer

        dbAccess.openBase()
        uom.setAccesBD(Me.dbAccess)
        iduom = uom.isFamillyExiste(Familly)
        dbAccess.closeBase()

        Return iduom

    End Function


#End Region

#Region "Controle et validation des Effectivite"
    ''' <summary>
    ''' Renvoi toutes les Effectivite
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getListeAllEffectivite() As DataSet

        Dim Effectivite As New CPN
        Dim ds As DataSet

        dbAccess.openBase()
        Effectivite.setAccesBD(Me.dbAccess)
        ds = Effectivite.getListeAllEffectivite()
        dbAccess.closeBase()

        Return ds
    End Function

    ''' <summary>
    ''' Renvoi l'ID de l'Effectivite si elle existe, -1 si inexistante
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function isEffectiviteExiste(ByVal Effectivite As String) As Integer

        Dim Effectivite_ As New CPN
        Dim iduom As Integer

        dbAccess.openBase()
        Effectivite_.setAccesBD(Me.dbAccess)
        iduom = Effectivite_.isEffectiviteExiste(Effectivite)
        dbAccess.closeBase()

        Return iduom

    End Function


#End Region


    ''' <summary>
    ''' Prend un dataset avec les infos PN necessaires et créé les PN dans la BD
    ''' </summary>
    ''' <param name="dts"></param>
    ''' <param name="iduser"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function insertPNImport(ByVal dts As DataSet, ByVal iduser As Integer) As CImportPN_Result

        Dim iRes As CImportPN_Result
        Dim pn As New CPN

        dbAccess.openBase()
        ' The import runs in one transaction on the shared connection, so an exception rolls back
        ' everything the helper wrote through it.
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        pn.setAccesBD(Me.dbAccess)
        Try

            iRes = pn.insertPNImport(dts, iduser)
            dbAccess.transaction.Commit()

        Catch ex As DuplicateNameException
            ' A DuplicateNameException is rolled back and not rethrown, so iRes keeps the value it
            ' had before the helper call and that is what the caller receives.
            dbAccess.transaction.Rollback()
            pn.IDRef = -1
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try

        Return iRes

    End Function


    Public Function ThisDescriptionForPN(ByVal nomPN As String, ByVal DESC As String) As Boolean

        Dim pn As New CPN
        Dim isok As Boolean

        dbAccess.openBase()
        pn.setAccesBD(Me.dbAccess)
        ' Delegates the PN-name and description pairing check to CPN and returns its Boolean as
        ' is.
        isok = pn.ThisDescriptionForPN(nomPN, DESC)
        dbAccess.closeBase()

        Return isok

    End Function
#End Region

    Public Overrides Function GetServiceName() As String
        ' The service name is whatever ToString returns for this instance.
        Return Me.ToString
    End Function
End Class
