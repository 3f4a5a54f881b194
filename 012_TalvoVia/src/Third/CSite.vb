Imports TalvoVia.Print

Namespace Third
''' <summary>
''' Holds one site record in memory. getGeneralInfos, getInfosDepots and getInfosLicences fill it
''' from the database. save inserts a new site and modify updates an existing one, and both end with
''' the same chain of helpers for coordinates, contacts, depots, licences, print settings,
''' customer/vendor links and depot ownership. Every database call goes through dbAccess, so
''' setAccesBD must be called first.
''' </summary>
<Serializable()> _
Public Class CSite
    Inherits CThird

    ''' <summary>
    ''' SiteWeb is written inside double-quoted SQL literals with embedded double quotes doubled.
    ''' save copies it into the INFOSSITE, INFOSFOUR and INFOSCLIENT rows.
    ''' </summary>
    Public SiteWeb As String
    ''' <summary>
    ''' AutoDS is stored as the literal 0 or 1, not as a Boolean parameter.
    ''' </summary>
    Public AutoDS As Boolean
    ''' <summary>
    ''' MOV, MLV and ChargeAOG are appended to the SQL text through StringBuilder.Append, so the
    ''' current culture's decimal formatting reaches the statement.
    ''' </summary>
    Public MOV As Decimal
    Public MLV As Decimal
    Public ChargeAOG As Decimal
    ''' <summary>
    ''' In EnregistreDepots, an entry whose Nom is empty removes that depot's link to this site
    ''' instead of saving it.
    ''' </summary>
    Public Depots As SStore()
    ''' <summary>
    ''' CoordPrinc, CoordFact and CoordLiv are each passed to EnregistreCoordonnees. Only modify
    ''' also declares the flagged default for the delivery and billing sets.
    ''' </summary>
    Public CoordPrinc As CCoordonnees
    Public CoordFact As CCoordonnees()
    Public CoordLiv As CCoordonnees()
    ''' <summary>
    ''' In EnregistreLicences, an entry whose Licence text is empty deletes the site's link to that
    ''' licence.
    ''' </summary>
    Public Licences As SLicence()

    ''' <summary>
    ''' Several methods call Tool.setAccesBD(dbAccess) before using Tool, so Tool always works on
    ''' the current connection object.
    ''' </summary>
    Private Tool As New CTools
    ''' <summary>
    ''' This shared builder is replaced with a new instance at the start of each use by save, del,
    ''' modify, getGeneralInfos and DejaPresent. getStock, EnregistreDepots and EnregistreLicences
    ''' declare their own local builder instead.
    ''' </summary>
    Private StringBuilder As System.Text.StringBuilder
    ''' <summary>
    ''' isCustomer and isVendor decide whether saveInfosCustVend inserts or deletes the site's type
    ''' 2 and type 1 links. getGeneralInfos sets them from counts of those links.
    ''' </summary>
    Public isCustomer As Boolean = False
    Public isVendor As Boolean = False
    Public IsDistributor As Boolean = False
    ''' <summary>
    ''' These pending store ids are applied by saveInfosDepotProp at the end of save or modify, and
    ''' then both lists are emptied.
    ''' </summary>
    Public StoreToAddOwner As New List(Of Integer)
    Public StoreToRemoveOwner As New List(Of Integer)
    ''' <summary>
    ''' After the constructor or getGeneralInfos runs, this table holds at least one row, so callers
    ''' of InfosPrint always have a row to edit.
    ''' </summary>
    Dim m_dts_InfosPrint As New DTS_Infossite_Print

    ''' <summary>
    ''' The constructor seeds a placeholder print row with ID -1. AcceptChanges marks it Unchanged,
    ''' and saveInfosPrint later turns any row with ID &lt;= 0 back into an insert.
    ''' </summary>
    Public Sub New()
        Dim row As DTS_Infossite_Print.TBL_INFOSSITE_PRINTRow = CType(m_dts_InfosPrint.TBL_INFOSSITE_PRINT.NewRow, DTS_Infossite_Print.TBL_INFOSSITE_PRINTRow)
        row.ID = -1
        m_dts_InfosPrint.TBL_INFOSSITE_PRINT.AddTBL_INFOSSITE_PRINTRow(row)
        m_dts_InfosPrint.AcceptChanges()
    End Sub

    ''' <summary>
    ''' SStore is one depot linked to the site, as listed by CStore.getListeByThird. Defaut marks
    ''' the depot EnregistreDepots declares as default.
    ''' </summary>
    <Serializable()> _
    Public Structure SStore
        Public IDTiers As Integer
        Public Code As Integer
        Public Nom As String
        Public Tel As String
        Public Fax As String
        Public Mail As String
        Public Ville As String
        Public Defaut As Boolean
    End Structure

    ''' <summary>
    ''' SLicence is one import licence of the site. A DateExpiration left at Nothing (Date.MinValue)
    ''' is saved as SQL NULL.
    ''' </summary>
    <Serializable()> _
    Public Structure SLicence
        Public IDLicence As Integer
        Public Licence As String
        Public DateExpiration As Date
        Public Numero As String
    End Structure

    ''' <summary>
    ''' CBankAndOutlet carries the site's bank table, its account table and the chosen bank and
    ''' account ids. getBankAndAccount fills it and saveBankAndOutlet writes it back.
    ''' </summary>
    <Serializable()> _
    Public Class CBankAndOutlet
        ''' <summary>
        ''' Both selections stay 0 until they are set directly or by SelectDefaultValues.
        ''' </summary>
        Private m_selectedBank As Integer
        Private m_selectedAccount As Integer
        Private m_dtsBank As New DTS_Bank
        Private m_dtsAccount As New DTS_Bank_Account


        Public Property SelectedBank() As Integer
            Get
                Return m_selectedBank
            End Get
            Set(ByVal value As Integer)
                m_selectedBank = value
            End Set
        End Property

        Public Property SelectedAccount() As Integer
            Get
                Return m_selectedAccount
            End Get
            Set(ByVal value As Integer)
                m_selectedAccount = value
            End Set
        End Property

        ''' <summary>
        ''' SelectDefaultValues picks the bank marked DEFAUT = 1. It then picks the account in the
        ''' given currency, but only when exactly one account matches. Otherwise it falls back to
        ''' the default account. For example, with two accounts in currency 5 and account 9 marked
        ''' default, passing 5 selects 9. When no rule matches, the previous selection is kept.
        ''' </summary>
        Public Sub SelectDefaultValues(ByVal idDevise As Integer)
            If m_dtsBank Is Nothing OrElse m_dtsAccount Is Nothing Then Return
            ' If either table is empty, both selections are left untouched.
            If m_dtsBank.TBL_BANK.Rows.Count = 0 OrElse m_dtsAccount.TBL_BANK_ACCOUNT.Rows.Count = 0 Then Return
            If m_dtsBank.TBL_BANK.Select("DEFAUT = 1").Length > 0 Then SelectedBank = CType(m_dtsBank.TBL_BANK.Select("DEFAUT = 1")(0), DTS_Bank.TBL_BANKRow).ID
            ' Requiring exactly one match avoids choosing arbitrarily between several accounts in
            ' the same currency.
            If m_dtsAccount.TBL_BANK_ACCOUNT.Select("IDDEVISE = " & idDevise).Length = 1 Then
                SelectedAccount = CType(m_dtsAccount.TBL_BANK_ACCOUNT.Select("IDDEVISE = " & idDevise)(0), DTS_Bank_Account.TBL_BANK_ACCOUNTRow).ID
            ElseIf m_dtsAccount.TBL_BANK_ACCOUNT.Select("DEFAUT = 1").Length > 0 Then
                SelectedAccount = CType(m_dtsAccount.TBL_BANK_ACCOUNT.Select("DEFAUT = 1")(0), DTS_Bank_Account.TBL_BANK_ACCOUNTRow).ID
            End If
        End Sub

        Public Property Bank() As DTS_Bank
            Get
                Return m_dtsBank
            End Get
            Set(ByVal value As DTS_Bank)
                m_dtsBank = value
            End Set
        End Property

        Public Property Account() As DTS_Bank_Account
            Get
                Return m_dtsAccount
            End Get
            Set(ByVal value As DTS_Bank_Account)
                m_dtsAccount = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' getStockInventoryBySite builds the adapter's argument string as "site, flag, date". For
    ''' example, site 12 with flagOnlyAccount True and no date gives "12, 1, null". The rows are
    ''' loaded into a fresh dataset that is returned to the caller.
    ''' </summary>
    Function getStockInventoryBySite(ByVal idsite As Integer, ByVal flagOnlyAccount As Boolean, ByVal dateInventaire As Date) As dts_getOutletInventory

        Dim adp As New PeldeRex.CDataSetAdapter(2157, dbAccess, PeldeRex.CAllGridDescriptor.getInstance)
        Dim dts As New dts_getOutletInventory
        Dim strDateSql As String

        strDateSql = idsite & ", " & Convert.ToByte(flagOnlyAccount) & ", "
        ' Date.MinValue serves as "no date" and becomes SQL null. Any other date is quoted in its
        ' default string form.
        If dateInventaire = Date.MinValue Then strDateSql &= "null" Else strDateSql &= "'" & dateInventaire & "'"
        adp.load(dts.TBL_GETOUTLETINVENTORY, "", strDateSql)
        Return dts
    End Function

    ''' <summary>
    ''' getStockInventoryByStore works the same way as getStockInventoryBySite, but for a single
    ''' store and without the account flag. For example, store 7 with no date gives "7, null".
    ''' </summary>
    Function getStockInventoryByStore(ByVal idstore As Integer, ByVal dateInventaire As Date) As dts_getOutletInventory

        Dim adp As New PeldeRex.CDataSetAdapter(2158, dbAccess, PeldeRex.CAllGridDescriptor.getInstance)
        Dim dts As New dts_getOutletInventory
        Dim strDateSql As String

        strDateSql = idstore & ", "
        If dateInventaire = Date.MinValue Then strDateSql &= "null" Else strDateSql &= "'" & dateInventaire & "'"
        adp.load(dts.TBL_GETOUTLETINVENTORY, "", strDateSql)
        Return dts
    End Function

    ''' <summary>
    ''' InfosPrint returns the dataset instance itself, not a copy, so edits made through it are
    ''' what saveInfosPrint persists.
    ''' </summary>
    ReadOnly Property InfosPrint() As DTS_Infossite_Print
        Get
            Return m_dts_InfosPrint
        End Get
    End Property

    ''' <summary>
    ''' getCoordOutletForPrint loads this site's print coordinates, keyed by the inherited IDTiers,
    ''' into a new dataset.
    ''' </summary>
    Public Function getCoordOutletForPrint() As DTS_CoordOutletForPrint
        Dim dtsCoord As New DTS_CoordOutletForPrint
        Dim adpCoord As New PeldeRex.CDataSetAdapter(2041, dbAccess, PeldeRex.CAllGridDescriptor.getInstance)

        adpCoord.load(dtsCoord.TBL_VCOORD_OUTLET_FOR_PRINT, IDTiers, "")

        Return dtsCoord
    End Function

    ''' <summary>
    ''' getInfosPrint is a shared variant that needs no CSite instance. It loads the print settings
    ''' of any tiers through the connection passed in.
    ''' </summary>
    Public Shared Function getInfosPrint(ByVal dba As DRADEREX_DBTools.CDBAccess, ByVal idtiers As Integer) As DTS_Infossite_Print
        Dim dts As New DTS_Infossite_Print
        Dim adp As New PeldeRex.CDataSetAdapter(2097, dba, PeldeRex.CAllGridDescriptor.getInstance)
        adp.load(dts.TBL_INFOSSITE_PRINT, idtiers)
        Return dts
    End Function

    ''' <summary>
    ''' getBankAndAccount loads the site's banks first. It then loads only the accounts of those
    ''' banks through an "idbank in (...)" filter. For example, banks 3 and 7 give "idbank in (3, 7)
    ''' ".
    ''' </summary>
    Public Function getBankAndAccount() As CBankAndOutlet
        Dim infos As New CBankAndOutlet
        Dim adpAccount As PeldeRex.CDataSetAdapter
        Dim adpBank As New PeldeRex.CDataSetAdapter(2095, dbAccess, PeldeRex.CAllGridDescriptor.getInstance)
        Dim strIdsBanks As String = ""

        adpBank.load(infos.Bank.TBL_BANK, Me.IDTiers)
        strIdsBanks = "idbank in ("
        For Each bank As DTS_Bank.TBL_BANKRow In infos.Bank.TBL_BANK.Rows
            strIdsBanks &= bank.ID & ", "
        Next
        If infos.Bank.TBL_BANK.Rows.Count > 0 Then
            ' This strips the trailing separator left by the loop: "idbank in (3, 7, " becomes
            ' "idbank in (3, 7".
            strIdsBanks = strIdsBanks.Remove(strIdsBanks.LastIndexOf(", "), 2)
            strIdsBanks &= ") "
        Else
            ' When the site has no bank, no filter text is passed to the account adapter.
            strIdsBanks = ""
        End If
        adpAccount = New PeldeRex.CDataSetAdapter(2096, dbAccess, PeldeRex.CAllGridDescriptor.getInstance)
        adpAccount.load(infos.Account.TBL_BANK_ACCOUNT, "", strIdsBanks)

        Return infos
    End Function

    ''' <summary>
    ''' saveBankAndOutlet saves the banks, then repoints every account that referenced a bank's
    ''' pre-save ID to the ID that row holds after the save, and then saves the accounts. The order
    ''' matters: accounts must be saved last so that they carry the final bank IDs.
    ''' </summary>
    Public Sub saveBankAndOutlet(ByVal infos As CBankAndOutlet, ByVal iduser As Integer)
        Dim adpAccount As PeldeRex.CDataSetAdapter
        Dim adpBank As PeldeRex.CDataSetAdapter
        Dim idsBank As New List(Of Integer)
        Dim bankRowRef As DTS_Bank.TBL_BANKRow
        Dim bankRow As DTS_Bank.TBL_BANKRow
        Dim accountsRows As DTS_Bank_Account.TBL_BANK_ACCOUNTRow()
        Dim row As DTS_Bank_Account.TBL_BANK_ACCOUNTRow

        For Each bankRowRef In infos.Bank.TBL_BANK.Rows
            ' The ID of a deleted row cannot be read (DataRow throws on Current values of deleted
            ' rows). A placeholder of -1000 is added instead, so idsBank stays index-aligned with
            ' Rows.
            If bankRowRef.RowState = DataRowState.Deleted Then
                idsBank.Add(-1000)
            Else
                idsBank.Add(bankRowRef.ID)
            End If
        Next

        adpBank = New PeldeRex.CDataSetAdapter(2095, dbAccess, PeldeRex.CAllGridDescriptor.getInstance)
        adpBank.save(iduser, infos.Bank.TBL_BANK, Me.IDTiers)

        ' This loop pairs each bank row with the ID captured at the same index before the save.
        ' Deleted rows are skipped because they have no accounts left to repoint.
        For idx As Integer = 0 To infos.Bank.TBL_BANK.Rows.Count - 1
            bankRow = infos.Bank.TBL_BANK.Rows(idx)
            If bankRow.RowState = DataRowState.Deleted Then Continue For

            ' This selects the accounts that still carry the bank ID captured before the save.
            accountsRows = infos.Account.TBL_BANK_ACCOUNT.Select("IDBANK = " & idsBank(idx))
            For Each row In accountsRows
                row.IDBANK = CType(infos.Bank.TBL_BANK.Rows(idx), DTS_Bank.TBL_BANKRow).ID
            Next
        Next

        adpAccount = New PeldeRex.CDataSetAdapter(2096, dbAccess, PeldeRex.CAllGridDescriptor.getInstance)
        adpAccount.save(iduser, infos.Account.TBL_BANK_ACCOUNT)
    End Sub

    ''' <summary>
    ''' With no Spread, getListe returns code and name for every tiers that has an INFOSSITE row.
    ''' Otherwise Tool.CreerRequeteFiltre builds the query from the grid layout and filters. In VB,
    ''' a Nothing string and "" both compare equal to Nothing here.
    ''' </summary>
    Function getListe(ByVal Spread As String, ByVal Filtre As String(), ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Tool.setAccesBD(dbAccess)
        If Spread = Nothing Then
            Return dbAccess.executeRequeteSelect("SELECT TIERS.IDTIERS, TIERS.CODE, TIERS.NOM FROM TIERS INNER JOIN INFOSSITE ON TIERS.IDTIERS = INFOSSITE.IDTIERS")
        Else
            Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "TIERS.IDTIERS", "FROM INFOSSITE INNER JOIN TIERS ON INFOSSITE.IDTIERS = TIERS.IDTIERS", Filtre, , , DisplayAll))
        End If
    End Function

    ''' <summary>
    ''' getListeWPF limits the list to sites that own at least one depot when withDistributor is
    ''' False. Otherwise strFilter stays Nothing, which concatenates as empty. The rows are merged
    ''' into a typed table ordered by code.
    ''' </summary>
    Function getListeWPF(ByVal withDistributor As Boolean) As dts_sites_wpf
        Dim strFilter As String
        If withDistributor = False Then strFilter = " where vtiers.idtiers in (select idtiers_siteprop from depot) "
        Dim strSelect As String = "SELECT VTIERS.IDTIERS AS ID, VTIERS.CODE as CODE , vtiers.NOM as NAME FROM VTIERS INNER JOIN INFOSSITE ON VTIERS.IDTIERS = INFOSSITE.IDTIERS  " & strFilter & "ORDER BY vtiers.CODE asc"
        Dim adp As New dts_sites_wpf
        adp.DataTable1.Merge(dbAccess.executeRequeteSelect(strSelect).Tables(0))
        Return adp
    End Function

    ''' <summary>
    ''' This overload also returns isStoreOwner, which is 1 when some depot names the site as its
    ''' owner and 0 otherwise. The same ownership test becomes a filter when withDistributor is
    ''' False.
    ''' </summary>
    Function getListe(withDistributor As Boolean) As DataSet
        Dim strFilter As String
        If withDistributor = False Then strFilter = " where vtiers.idtiers in (select idtiers_siteprop from depot) "
        Dim strSelect As String = "SELECT VTIERS.IDTIERS AS IDSITE, VTIERS.CODENAME as SITE , case when vtiers.idtiers in (select idtiers_siteprop from depot) then 1 else 0 end as isStoreOwner FROM VTIERS INNER JOIN INFOSSITE ON VTIERS.IDTIERS = INFOSSITE.IDTIERS  " & strFilter & "ORDER BY site"
        Return dbAccess.executeRequeteSelect(strSelect)
    End Function

    ''' <summary>
    ''' getListeLicenceImportPossible lists the import licences not yet linked to this site, so the
    ''' same licence cannot be offered twice.
    ''' </summary>
    Function getListeLicenceImportPossible(ByVal Spread As String, ByVal Filtre As String(), ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Tool.setAccesBD(dbAccess)
        Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "LICENCEIMPORT.IDLICENCEIMPORT, LICENCEIMPORT.LIBELLE", "FROM LICENCEIMPORT", Filtre, "WHERE LICENCEIMPORT.IDLICENCEIMPORT NOT IN (SELECT IDLICENCEIMPORT FROM LICENCESITE INNER JOIN INFOSSITE ON LICENCESITE.IDINFOSSITE = INFOSSITE.IDINFOSSITE WHERE INFOSSITE.IDTIERS = " & IDTiers & ")", , DisplayAll))
    End Function

    ''' <summary>
    ''' save inserts a new site. The base tiers row must be saved first because every later insert
    ''' needs the IDTiers it returns. The INFOSSITE row must exist before EnregistreLicences, which
    ''' looks its ID up.
    ''' </summary>
    Public Sub save(ByVal IDUser As Integer)
        ' DuplicateNameException is thrown when another site already uses this Code, before
        ' anything is written.
        If DejaPresent() = True Then Throw New DuplicateNameException

        Me.IDTiers = saveInfosTiers(IDUser)
        Tool.setAccesBD(dbAccess)
        Dim IDInfosSite As Integer = Tool.getFirstID("INFOSSITE", "IDINFOSSITE")

        StringBuilder = New System.Text.StringBuilder
        StringBuilder.Append("INSERT INTO INFOSSITE(IDINFOSSITE, IDTIERS, SITEWEB,AUTODS, MOV, MLV, CHARGEAOG, ISDISTRIBUTOR, [USER], DATE) VALUES(")
        StringBuilder.Append(IDInfosSite).Append(", ")
        StringBuilder.Append(IDTiers).Append(", """)
        ' Double quotes inside SiteWeb are doubled to fit the double-quoted literal. For example,
        ' a"b is written as "a""b".
        StringBuilder.Append(Replace(SiteWeb, """", """""")).Append(""", ")
        If AutoDS = False Then
            StringBuilder.Append("0").Append(", ")
        Else
            StringBuilder.Append("1").Append(", ")
        End If
        StringBuilder.Append(MOV).Append(", ")
        StringBuilder.Append(MLV).Append(", ")
        StringBuilder.Append(ChargeAOG).Append(", ")
        ' Convert.ToSingle on a Boolean yields 1 or 0, which is what the statement receives.
        StringBuilder.Append(Convert.ToSingle(IsDistributor)).Append(", ")
        StringBuilder.Append(IDUser).Append(", """)
        StringBuilder.Append(Date.Now).Append(""")")
        dbAccess.executeRequeteAction(StringBuilder.ToString)

        Dim TypesTiers As New DataSet
        Dim i, a, b, c As Integer

        ' The site gets one TIERSTYPETIERS link for each type labelled S, C or F that exists. If a
        ' label is missing, that link is not created.
        TypesTiers = dbAccess.executeRequeteSelect("SELECT IDTYPETIERS FROM TYPETIERS WHERE TYPETIERS.LIBELLE IN(""S"",""C"",""F"")")
        StringBuilder = New System.Text.StringBuilder
        For i = 0 To TypesTiers.Tables(0).Rows.Count - 1
            StringBuilder.Append("INSERT INTO TIERSTYPETIERS(IDTIERS, IDTYPETIERS, [USER], DATE) VALUES(")
            StringBuilder.Append(IDTiers).Append(", ")
            StringBuilder.Append(TypesTiers.Tables(0).Rows(i)("IDTYPETIERS")).Append(", ")
            StringBuilder.Append(IDUser).Append(", """)
            StringBuilder.Append(Date.Now).Append(""")")
            dbAccess.executeRequeteAction(StringBuilder.ToString)
            ' The builder is cleared after each statement so that every pass sends exactly one
            ' INSERT.
            StringBuilder.Remove(0, StringBuilder.Length)
        Next i
        TypesTiers = Nothing

        ' Supplier and client detail rows are created alongside the site, each with its own id
        ' from Tool.getFirstID and the same SiteWeb.
        c = Tool.getFirstID("INFOSFOUR", "IDINFOSFOUR")
        dbAccess.executeRequeteAction("INSERT INTO INFOSFOUR(IDINFOSFOUR, IDTIERS, SITEWEB, [USER], DATE) VALUES(" & c & ", " & IDTiers & ", """ & Replace(SiteWeb, """", """""") & """, " & IDUser & ", """ & Date.Now & """)")

        b = Tool.getFirstID("INFOSCLIENT", "IDINFOSCLIENT")
        dbAccess.executeRequeteAction("INSERT INTO INFOSCLIENT(IDINFOSCLIENT, IDTIERS, SITEWEB, [USER], DATE) VALUES(" & b & ", " & IDTiers & ", """ & Replace(SiteWeb, """", """""") & """, " & IDUser & ", """ & Date.Now & """)")

        ' Unlike modify, save does not call DeclareCoordDefaut for the delivery or billing sets.
        If CoordLiv IsNot Nothing Then
            For a = 0 To CoordLiv.GetUpperBound(0)
                EnregistreCoordonnees(CoordLiv(a), IDUser)
            Next
        End If

        If CoordFact IsNot Nothing Then
            For a = 0 To CoordFact.GetUpperBound(0)
                EnregistreCoordonnees(CoordFact(a), IDUser)
            Next
        End If

        If CoordPrinc IsNot Nothing Then
            EnregistreCoordonnees(CoordPrinc, IDUser)
        End If

        EnregistreContacts(IDUser)

        EnregistreDepots(IDUser)
        EnregistreLicences(IDUser)
        saveInfosPrint(IDUser)
        ' The customer/vendor pass runs after the S/C/F links are inserted, so the isCustomer and
        ' isVendor flags have the final say over links of types 2 and 1.
        Me.saveInfosCustVend(IDUser)
        Me.saveInfosDepotProp()
    End Sub

    ''' <summary>
    ''' saveInfosDepotProp makes this site the owner of each depot in StoreToAddOwner. It clears the
    ''' owner of each depot in StoreToRemoveOwner, but only if that owner is currently this site.
    ''' For example, Add [4] and Remove [9] give depot 4 to this site, and depot 9 is released only
    ''' if this site owned it.
    ''' </summary>
    Private Sub saveInfosDepotProp()
        For Each idstore As Integer In Me.StoreToAddOwner
            Dim sql As String = "update depot set idtiers_siteprop = " & Me.IDTiers & " where idtiers = " & idstore
            Me.dbAccess.executeRequeteAction(sql)
        Next
        For Each idstor As Integer In Me.StoreToRemoveOwner
            Dim sql As String = "update depot set idtiers_siteprop = null where idtiers_siteprop = " & Me.IDTiers & " and idtiers = " & idstor
            Me.dbAccess.executeRequeteAction(sql)
        Next
        ' Clearing both lists stops a later save or modify from applying the same changes again.
        Me.StoreToAddOwner.Clear()
        Me.StoreToRemoveOwner.Clear()
    End Sub

    ''' <summary>
    ''' saveInfosPrint forces rows with a null or non-positive ID to be inserts, which covers the -1
    ''' placeholder from the constructor or getGeneralInfos. Without this, that Unchanged row would
    ''' be skipped.
    ''' </summary>
    Private Sub saveInfosPrint(ByVal iduser As Integer)
        Dim adpInfos As PeldeRex.CDataSetAdapter
        Dim rowInfos As DTS_Infossite_Print.TBL_INFOSSITE_PRINTRow

        For Each rowInfos In m_dts_InfosPrint.TBL_INFOSSITE_PRINT.Rows
            If rowInfos.IsIDNull OrElse rowInfos.ID <= 0 Then
                ' DataRow.SetAdded only accepts an Unchanged row, so AcceptChanges must come
                ' first. Any pending edits on the row are still written, because the insert uses
                ' its current values.
                rowInfos.AcceptChanges()
                rowInfos.SetAdded()
            End If
        Next

        adpInfos = New PeldeRex.CDataSetAdapter(2097, dbAccess, PeldeRex.CAllGridDescriptor.getInstance)
        adpInfos.save(iduser, m_dts_InfosPrint.TBL_INFOSSITE_PRINT, Me.IDTiers)
    End Sub

    ''' <summary>
    ''' del checks whether the site is still used elsewhere. If Tool.DejaUtilise reports any usage,
    ''' that list is returned and nothing is deleted. Otherwise the dependent rows are deleted,
    ''' TIERS is deleted last, and the function returns Nothing because it reaches its end without a
    ''' Return.
    ''' </summary>
    Public Function del() As ArrayList
        Dim ArrayUsage As ArrayList

        Tool.setAccesBD(dbAccess)
        ArrayUsage = Tool.DejaUtilise(IDTiers, "SITE")

        If ArrayUsage.Count > 0 Then
            Return ArrayUsage
        Else
            dbAccess.executeRequeteAction("DELETE FROM COORD WHERE COORD.IDTIERS = " & IDTiers)
            dbAccess.executeRequeteAction("DELETE FROM CONTACT WHERE CONTACT.IDTIERS = " & IDTiers)
            ' The licence links are found through INFOSSITE, so they must be deleted before the
            ' INFOSSITE row.
            dbAccess.executeRequeteAction("DELETE FROM LICENCESITE WHERE LICENCESITE.IDINFOSSITE = (SELECT IDINFOSSITE FROM INFOSSITE WHERE IDTIERS = " & IDTiers & ")")

            StringBuilder = New System.Text.StringBuilder
            ' This removes the links in which the site is IDTIERS1, which includes its depot
            ' relations written by EnregistreDepots.
            StringBuilder.Append("DELETE FROM RELATIONTIERS WHERE IDTIERS1 = ").Append(IDTiers)
            dbAccess.executeRequeteAction(StringBuilder.ToString)

            StringBuilder = New System.Text.StringBuilder
            StringBuilder.Append("DELETE FROM TIERSTYPETIERS WHERE IDTIERS = ").Append(IDTiers)
            dbAccess.executeRequeteAction(StringBuilder.ToString)

            StringBuilder = New System.Text.StringBuilder
            StringBuilder.Append("DELETE FROM INFOSSITE WHERE INFOSSITE.IDTIERS = ").Append(IDTiers)
            dbAccess.executeRequeteAction(StringBuilder.ToString)

            StringBuilder = New System.Text.StringBuilder
            StringBuilder.Append("DELETE FROM INFOSFOUR WHERE INFOSFOUR.IDTIERS = ").Append(IDTiers)
            dbAccess.executeRequeteAction(StringBuilder.ToString)

            StringBuilder = New System.Text.StringBuilder
            StringBuilder.Append("DELETE FROM INFOSCLIENT WHERE INFOSCLIENT.IDTIERS = ").Append(IDTiers)
            dbAccess.executeRequeteAction(StringBuilder.ToString)

            StringBuilder = New System.Text.StringBuilder
            ' The base tiers row goes last, after every row that refers to it.
            StringBuilder.Append("DELETE FROM TIERS WHERE TIERS.IDTIERS = ").Append(IDTiers)
            dbAccess.executeRequeteAction(StringBuilder.ToString)
        End If
    End Function

    ''' <summary>
    ''' modify updates an existing site with the same follow-up chain as save. It also marks the
    ''' last flagged delivery and billing coordinates as defaults. The duplicate check excludes the
    ''' site's own IDTiers, so keeping the same Code does not fail.
    ''' </summary>
    Public Sub modify(ByVal IDUser As Integer)
        If DejaPresent() = True Then Throw New DuplicateNameException

        StringBuilder = New System.Text.StringBuilder
        StringBuilder.Append("UPDATE INFOSSITE SET SITEWEB = """).Append(Replace(SiteWeb, """", """""")).Append(""", ")
        StringBuilder.Append("MOV = ").Append(MOV).Append(", ")
        StringBuilder.Append("MLV = ").Append(MLV).Append(", ")
        If AutoDS = False Then
            StringBuilder.Append("AUTODS = ").Append("0").Append(", ")
        Else
            StringBuilder.Append("AUTODS = ").Append("1").Append(", ")
        End If
        StringBuilder.Append("CHARGEAOG = ").Append(ChargeAOG).Append(", ")
        StringBuilder.Append("ISDISTRIBUTOR = ").Append(Convert.ToSingle(IsDistributor)).Append(", ")
        StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
        StringBuilder.Append("DATE = """).Append(Date.Now).Append(""" ")
        StringBuilder.Append("WHERE INFOSSITE.IDTIERS = ").Append(IDTiers)
        dbAccess.executeRequeteAction(StringBuilder.ToString)
        modifyInfosTiers(IDUser)

        Dim i, IndexDefautLiv, IndexDefautFact As Integer

        If CoordLiv IsNot Nothing Then
            ' The index -1 means no default was flagged. If several entries are flagged, the last
            ' one wins; for example, flags at indexes 0 and 2 select index 2.
            IndexDefautLiv = -1
            For i = 0 To CoordLiv.GetUpperBound(0)
                EnregistreCoordonnees(CoordLiv(i), IDUser)
                If CoordLiv(i).Defaut = True Then
                    IndexDefautLiv = i
                End If
            Next
            If IndexDefautLiv <> -1 Then
                ' The default is declared only after every coordinate has been saved, so that
                ' IDCoord is set even on newly added entries, assuming EnregistreCoordonnees fills
                ' it in.
                DeclareCoordDefaut(IDTiers, CoordLiv(IndexDefautLiv).IDCoord, CoordLiv(IndexDefautLiv).Type, IDUser)
            End If
        End If

        If CoordFact IsNot Nothing Then
            IndexDefautFact = -1
            For i = 0 To CoordFact.GetUpperBound(0)
                EnregistreCoordonnees(CoordFact(i), IDUser)
                If CoordFact(i).Defaut Then
                    IndexDefautFact = i
                End If
            Next
            If IndexDefautFact <> -1 Then
                DeclareCoordDefaut(IDTiers, CoordFact(IndexDefautFact).IDCoord, CoordFact(IndexDefautFact).Type, IDUser)
            End If
        End If

        If CoordPrinc IsNot Nothing Then
            EnregistreCoordonnees(CoordPrinc, IDUser)
        End If

        EnregistreContacts(IDUser)
        EnregistreDepots(IDUser)
        EnregistreLicences(IDUser)
        saveInfosPrint(IDUser)
        Me.saveInfosCustVend(IDUser)
        Me.saveInfosDepotProp()
    End Sub

    ''' <summary>
    ''' saveInfosCustVend adds a type 2 link when isCustomer is set and no link exists, and removes
    ''' it when isCustomer is cleared. It then does the same for type 1 with isVendor. When the link
    ''' already exists, sql stays Nothing and nothing runs.
    ''' </summary>
    Private Sub saveInfosCustVend(ByVal iduser As Integer)
        Dim sql As String
        If Me.isCustomer Then
            If Me.dbAccess.executeRequeteSelectUnique("select count(idtiers) from tierstypetiers where idtypetiers = 2 and idtiers = " & Me.IDTiers) = 0 Then
                sql = "insert into tierstypetiers values (" & Me.IDTiers & ", 2, " & iduser & ", getdate()) "
            End If
        Else
            sql = "delete from tierstypetiers where idtypetiers = 2 and idtiers = " & Me.IDTiers
        End If
        ' This reads as (sql = "") = False. A Nothing string also equals "", so an unset sql is
        ' skipped.
        If sql = "" = False Then Me.dbAccess.executeRequeteAction(sql)

        sql = ""
        If Me.isVendor Then
            If Me.dbAccess.executeRequeteSelectUnique("select count(idtiers) from tierstypetiers where idtypetiers = 1 and idtiers = " & Me.IDTiers) = 0 Then
                sql = "insert into tierstypetiers values (" & Me.IDTiers & ", 1, " & iduser & ", getdate()) "
            End If
        Else
            sql = "delete from tierstypetiers where idtypetiers = 1 and idtiers = " & Me.IDTiers
        End If
        ' The cacheDate rows 1 and 2 are stamped only when the vendor statement runs. A cleared
        ' isVendor always runs its DELETE, so they are stamped even when there was no link.
        If sql = "" = False Then
            Me.dbAccess.executeRequeteAction(sql)
            Me.dbAccess.executeRequeteAction("update cacheDate set dateoflastmodify = getdate() where idcache in (1, 2)")
        End If
    End Sub
    ''' <summary>
    ''' getGeneralInfos loads the base, site and link flags in one query, then the main coordinate,
    ''' then the print settings. The isCustomer and isVendor counts are 0 when no link exists, which
    ''' maps the flags to False.
    ''' </summary>
    Sub getGeneralInfos()
        Dim Ds As New DataSet
        Dim Coord(0) As CCoordonnees
        Dim row As DTS_Infossite_Print.TBL_INFOSSITE_PRINTRow
        Dim adp As PeldeRex.CDataSetAdapter

        StringBuilder = New System.Text.StringBuilder
        StringBuilder.Append("SELECT TIERS.CODE, TIERS.NOM, TIERS.IDMODEPAIEMENT, TIERS.IDDELAISPAIEMENT, TIERS.IDDEVISE, TIERS.IDTVA, TIERS.COMMENTAIRE, INFOSSITE.AUTODS, INFOSSITE.MOV, INFOSSITE.MLV, INFOSSITE.CHARGEAOG, INFOSSITE.SITEWEB, infossite.isdistributor, ")
        StringBuilder.Append("(select count(idtiers) from tierstypetiers where idtiers = tiers.idtiers and idtypetiers = 2) as isCustomer, ")
        StringBuilder.Append("(select count(idtiers) from tierstypetiers where idtiers = tiers.idtiers and idtypetiers = 1) as isVendor ")
        StringBuilder.Append("FROM INFOSSITE INNER JOIN TIERS ON INFOSSITE.IDTIERS = TIERS.IDTIERS WHERE TIERS.IDTIERS = ").Append(IDTiers)

        Ds = dbAccess.executeRequeteSelect(StringBuilder.ToString)
        ' When no row matches, every field keeps its previous value.
        If Ds.Tables(0).Rows.Count > 0 Then
            Code = Converter.ConvertDBNull(Ds.Tables(0).Rows(0)("CODE"), "")
            Nom = Converter.ConvertDBNull(Ds.Tables(0).Rows(0)("NOM"), "")
            IDModePaiement = Converter.ConvertDBNull(Ds.Tables(0).Rows(0)("IDMODEPAIEMENT"), 0)
            IDDelaisPaiement = Converter.ConvertDBNull(Ds.Tables(0).Rows(0)("IDDELAISPAIEMENT"), 0)
            IDDevise = Converter.ConvertDBNull(Ds.Tables(0).Rows(0)("IDDEVISE"), 0)
            IDTVA = Converter.ConvertDBNull(Ds.Tables(0).Rows(0)("IDTVA"), 0)
            AutoDS = Converter.ConvertDBNull(Ds.Tables(0).Rows(0)("AUTODS"), 0)
            MOV = Converter.ConvertDBNull(Ds.Tables(0).Rows(0)("MOV"), 0)
            MLV = Converter.ConvertDBNull(Ds.Tables(0).Rows(0)("MLV"), 0)
            ChargeAOG = Converter.ConvertDBNull(Ds.Tables(0).Rows(0)("CHARGEAOG"), 0)
            SiteWeb = Converter.ConvertDBNull(Ds.Tables(0).Rows(0)("SITEWEB"), "")
            Commentaire = Converter.ConvertDBNull(Ds.Tables(0).Rows(0)("COMMENTAIRE"), "")
            Me.IsDistributor = Converter.ConvertDBNull(Ds.Tables(0).Rows(0)("isdistributor"), False)
            Me.isCustomer = Converter.ConvertDBNull(Ds.Tables(0).Rows(0)("isCustomer"), False)
            Me.isVendor = Converter.ConvertDBNull(Ds.Tables(0).Rows(0)("isVendor"), False)
        End If
        Ds = Nothing
        ReDim Coord(0)

        ' getInfosCoord("P") is called a second time to take its first element. The first result
        ' only decides whether CoordPrinc is set, so a site without a main coordinate keeps the
        ' old CoordPrinc.
        Coord = getInfosCoord("P")
        If Coord IsNot Nothing Then
            CoordPrinc = getInfosCoord("P")(0)
        End If

        Coord = Nothing

        adp = New PeldeRex.CDataSetAdapter(2097, dbAccess, PeldeRex.CAllGridDescriptor.getInstance)
        adp.load(m_dts_InfosPrint.TBL_INFOSSITE_PRINT, Me.IDTiers)
        ' If the site has no stored print row, the same -1 placeholder as in the constructor is
        ' added. InfosPrint then has a row to edit, and saveInfosPrint will insert it.
        If m_dts_InfosPrint.TBL_INFOSSITE_PRINT.Rows.Count = 0 Then
            row = CType(m_dts_InfosPrint.TBL_INFOSSITE_PRINT.NewRow, DTS_Infossite_Print.TBL_INFOSSITE_PRINTRow)
            row.ID = -1
            m_dts_InfosPrint.TBL_INFOSSITE_PRINT.AddTBL_INFOSSITE_PRINTRow(row)
            m_dts_InfosPrint.AcceptChanges()
        End If
    End Sub

    ''' <summary>
    ''' getInfosDepots fills Depots from CStore.getListeByThird using the site's IDTiers. When the
    ''' query returns no rows, Depots keeps its previous contents. Code is not read from the result
    ''' and stays 0.
    ''' </summary>
    Sub getInfosDepots(ByVal Spread As String, ByVal Filtre As String(), ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False)
        Dim Ds As New DataSet
        Dim i As Integer
        Dim StoreTool As New CStore

        StoreTool.setAccesBD(dbAccess)
        Ds = StoreTool.getListeByThird(IDTiers, Spread, Filtre, IDUser, DisplayAll)

        If Ds.Tables(0).Rows.Count > 0 Then
            ' ReDim without Preserve discards any earlier entries before the array is refilled.
            ReDim Depots(Ds.Tables(0).Rows.Count - 1)
            For i = 0 To Ds.Tables(0).Rows.Count - 1
                Depots(i).IDTiers = Converter.ConvertDBNull(Ds.Tables(0).Rows(i)("IDTIERS"), 0)
                Depots(i).Nom = Converter.ConvertDBNull(Ds.Tables(0).Rows(i)("NOM"), "")
                Depots(i).Tel = Converter.ConvertDBNull(Ds.Tables(0).Rows(i)("TEL"), "")
                Depots(i).Fax = Converter.ConvertDBNull(Ds.Tables(0).Rows(i)("FAX"), "")
                Depots(i).Mail = Converter.ConvertDBNull(Ds.Tables(0).Rows(i)("MAIL"), "")
                Depots(i).Ville = Converter.ConvertDBNull(Ds.Tables(0).Rows(i)("VILLE"), "")
                Depots(i).Defaut = Converter.ConvertDBNull(Ds.Tables(0).Rows(i)("DEFAUT"), False)
            Next i
        End If

        Ds = Nothing
        StoreTool = Nothing
    End Sub

    Function getListeDepots(ByVal IDUser As Integer) As DataSet
        Dim StoreTool As New CStore

        StoreTool.setAccesBD(dbAccess)
        Return StoreTool.getListeByThird(IDTiers, IDUser)
    End Function

    ''' <summary>
    ''' getInfosLicences rebuilds Licences from the query that Tool.CreerRequeteFiltre produces.
    ''' LIBELLE, NUMERO and DATEEXP are copied only when that query includes the column, so fields
    ''' for absent columns keep their defaults. An empty result leaves the old array in place.
    ''' </summary>
    Sub getInfosLicences(ByVal Spread As String, ByVal Filtre As String(), ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False)
        Dim i As Integer
        Dim Ds As New DataSet

        Tool.setAccesBD(dbAccess)
        Ds = dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "LICENCESITE.IDLICENCEIMPORT", "FROM INFOSSITE LEFT JOIN LICENCESITE ON INFOSSITE.IDINFOSSITE = LICENCESITE.IDINFOSSITE INNER JOIN LICENCEIMPORT ON LICENCESITE.IDLICENCEIMPORT = LICENCEIMPORT.IDLICENCEIMPORT", Filtre, "WHERE INFOSSITE.IDTIERS = " & IDTiers, , DisplayAll))
        If Ds.Tables(0).Rows.Count > 0 Then
            ReDim Licences(Ds.Tables(0).Rows.Count - 1)
            For i = 0 To Ds.Tables(0).Rows.Count - 1
                Licences(i).IDLicence = Converter.ConvertDBNull(Ds.Tables(0).Rows(i)("IDLICENCEIMPORT"), 0)
                If Ds.Tables(0).Columns.Contains("LIBELLE") Then Licences(i).Licence = Converter.ConvertDBNull(Ds.Tables(0).Rows(i)("LIBELLE"), "")
                If Ds.Tables(0).Columns.Contains("NUMERO") Then Licences(i).Numero = Converter.ConvertDBNull(Ds.Tables(0).Rows(i)("NUMERO"), "")
                ' A null date falls back to Nothing (Date.MinValue), which EnregistreLicences
                ' writes back as NULL.
                If Ds.Tables(0).Columns.Contains("DATEEXP") Then Licences(i).DateExpiration = Converter.ConvertDBNull(Ds.Tables(0).Rows(i)("DATEEXP"), Nothing)
            Next i
        End If
    End Sub

    ''' <summary>
    ''' getListeSitesEtDepots returns one row per tiers labelled S and depot it owns through
    ''' DEPOT.IDTIERS_SITEPROP, ordered by site code, then depot code.
    ''' </summary>
    Function getListeSitesEtDepots() As DataSet
        Return dbAccess.executeRequeteSelect("SELECT SITE.IDTIERS AS IDSITE, SITE.CODE AS CODESITE, SITE.NOM AS NOMSITE, DEPOT.IDTIERS AS IDDEPOT, DEPOT.CODE AS CODEDEPOT, DEPOT.NOM AS NOMDEPOT FROM TIERS AS SITE left join depot d on d.idtiers_siteprop = site.idtiers LEFT JOIN TIERS AS DEPOT ON d.idtiers = DEPOT.IDTIERS LEFT JOIN TIERSTYPETIERS ON TIERSTYPETIERS.IDTIERS = SITE.IDTIERS LEFT JOIN TYPETIERS ON TIERSTYPETIERS.IDTYPETIERS = TYPETIERS.IDTYPETIERS WHERE TYPETIERS.LIBELLE = 'S' and not iddepot is null ORDER BY CODESITE ASC, CODEDEPOT ASC")
    End Function

    ''' <summary>
    ''' getStock lists the references held in stock in depots of type D that are linked to this site
    ''' through RELATIONTIERS. Rows are grouped per reference, and grid columns whose header is
    ''' Header_Location are left out.
    ''' </summary>
    Function getStock(ByVal Spread As String, ByVal Filtre As String(), ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False) As DataSet
        Dim StringBuilder As System.Text.StringBuilder

        Tool.setAccesBD(dbAccess)
        StringBuilder = New System.Text.StringBuilder
        StringBuilder.Append("WHERE STOCK.IDDEPOT IN (")
        StringBuilder.Append("SELECT TIERS.IDTIERS ")
        StringBuilder.Append("FROM TIERS ")
        StringBuilder.Append("INNER JOIN TIERSTYPETIERS ON TIERS.IDTIERS = TIERSTYPETIERS.IDTIERS ")
        StringBuilder.Append("INNER JOIN TYPETIERS ON TIERSTYPETIERS.IDTYPETIERS = TYPETIERS.IDTYPETIERS ")
        StringBuilder.Append("INNER JOIN RELATIONTIERS ON TIERS.IDTIERS = RELATIONTIERS.IDTIERS2 ")
        StringBuilder.Append("WHERE TYPETIERS.LIBELLE = 'D' AND RELATIONTIERS.IDTIERS1 = ").Append(IDTiers).Append(")")
        Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "REF.IDREF", "FROM REF LEFT JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION INNER JOIN STOCK ON REF.IDREF = STOCK.IDREF", Filtre, StringBuilder.ToString, , DisplayAll, "SPREADCOLONNE.HEADER <> 'Header_Location'", "GROUP BY REF.IDREF, REF.PN, DESCRIPTION.LIBELLE"))
    End Function

    ''' <summary>
    ''' getDetailsStock keeps the entry lines of the reference in the site's depots whose remaining
    ''' quantity is not zero. The remainder is the entry quantity divided by its unit factor, minus
    ''' the summed exit quantities each divided by theirs. For example, 10 units at factor 2 give 5,
    ''' and exits of 3 at factor 1 leave 2, so the line is kept. It then adds their certifications.
    ''' </summary>
    Function getDetailsStock(ByVal IDRef As Integer, ByVal Spread As String, ByVal Filtre As String(), ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Dim Ds As System.Data.DataTable
        Dim Sql As System.Text.StringBuilder
        Dim irowDs As Integer

        Tool.setAccesBD(dbAccess)
        ' The table is copied because a DataTable can belong to only one DataSet. The copy can
        ' then be added to the new result.
        Ds = dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "LGNE.IDLGNE, LGNE.IDREF, LGNE.DISCREPANCY", "FROM LGNE LEFT JOIN ES ON LGNE.IDLGNE = ES.IDLGNE LEFT JOIN LGNS ON ES.IDLGNS = LGNS.IDLGNS LEFT JOIN UOMPN AS UOMPNS ON LGNS.IDUOM = UOMPNS.IDUOM LEFT JOIN UOMPN AS UOMPNE ON LGNE.IDUOM = UOMPNE.IDUOM AND LGNE.IDREF = UOMPNE.IDREF LEFT JOIN UOM ON LGNE.IDUOM = UOM.IDUOM LEFT JOIN TIERS AS DEPOT ON LGNE.IDDEPOT = DEPOT.IDTIERS LEFT JOIN COND ON LGNE.IDCOND = COND.IDCOND LEFT JOIN DEVISE ON LGNE.IDDEVISE = DEVISE.IDDEVISE LEFT JOIN LGNCMDFOUR ON LGNE.IDLGNCMDFOUR = LGNCMDFOUR.IDLGNCMDFOUR LEFT JOIN CMDFOUR ON LGNCMDFOUR.IDCMDFOUR = CMDFOUR.IDCMDFOUR LEFT JOIN TIERS AS FOUR ON CMDFOUR.IDFOUR = FOUR.IDTIERS", Filtre, "WHERE LGNE.IDDEPOT IN (SELECT TIERS.IDTIERS FROM TIERS INNER JOIN TIERSTYPETIERS ON TIERS.IDTIERS = TIERSTYPETIERS.IDTIERS INNER JOIN TYPETIERS ON TIERSTYPETIERS.IDTYPETIERS = TYPETIERS.IDTYPETIERS INNER JOIN RELATIONTIERS ON TIERS.IDTIERS = RELATIONTIERS.IDTIERS2 WHERE TYPETIERS.LIBELLE = 'D' AND RELATIONTIERS.IDTIERS1 = " & IDTiers & ") AND LGNE.IDREF = " & IDRef, , DisplayAll, , "GROUP BY LGNE.IDLGNE, LGNE.IDREF, LGNE.QTE, UOMPNE.VALEUR, UOMPNS.VALEUR, UOM.LIBELLE, LGNE.PRIX, DEVISE.LIBELLE", , "LGNE.QTE / ISNULL(UOMPNE.VALEUR, 1) - SUM(ISNULL(LGNS.QTE, 0) / ISNULL(UOMPNS.VALEUR, 1)) <> 0")).Tables(0).Copy
        Ds.TableName = "Details"

        Sql = New System.Text.StringBuilder
        getDetailsStock = New DataSet
        If Ds.Rows.Count > 0 Then
            ' This joins the line ids with ", ". The loop stops one short so that the last id has
            ' no separator; for example, ids 4, 8 and 9 give "4, 8, 9".
            For irowDs = 0 To Ds.Rows.Count - 2
                Sql.Append(Ds.Rows(irowDs)("IDLGNE")).Append(", ")
            Next
            Sql.Append(Ds.Rows(Ds.Rows.Count - 1)("IDLGNE"))

            Dim cert = dbAccess.executeRequeteSelect("SELECT LGNE.IDLGNE, CERTIFICATION.IDCERTIFICATION, CERTIFICATION.LIBELLE, CERTIF_LGNE.FICHIER FROM LGNE INNER JOIN CERTIF_LGNE ON LGNE.IDLGNE = CERTIF_LGNE.IDdocparent LEFT JOIN CERTIFICATION ON CERTIF_LGNE.IDCERTIF = CERTIFICATION.IDCERTIFICATION WHERE LGNE.IDLGNE IN (" + Sql.ToString + ")").Tables(0).Copy
            cert.TableName = "Certifications"

            ' The result holds "Details" and, only when some line matched, "Certifications".
            ' Callers should not assume the second table exists.
            getDetailsStock.Tables.Add(Ds)
            getDetailsStock.Tables.Add(cert)
        Else
            getDetailsStock.Tables.Add(Ds)
        End If
    End Function

    ''' <summary>
    ''' EnregistreDepots syncs the site's type D relations with Depots. An empty Nom deletes the
    ''' link. Otherwise the DEFAUT value is updated if the link exists, or a new link is inserted.
    ''' Once a flagged depot has been seen, DeclareDepotDefaut runs after that entry and every later
    ''' one, so the last flagged depot ends up as the default.
    ''' </summary>
    Private Sub EnregistreDepots(ByVal IDUser As Integer)
        Dim i, IsDefaut, IsDepotDefaut As Integer
        Dim StringBuilder As System.Text.StringBuilder

        If Depots Is Nothing = False Then
            IsDefaut = -1
            For i = 0 To Depots.GetUpperBound(0)
                If Depots(i).Nom = "" Then
                    dbAccess.executeRequeteAction("DELETE FROM RELATIONTIERS WHERE TYPE = 'D' AND IDTIERS1 = " & IDTiers & " AND IDTIERS2 = " & Depots(i).IDTiers)
                Else
                    If Depots(i).Defaut = True Then
                        IsDefaut = i
                    End If
                    ' A result of 0 is treated as "no link yet", which leads to the INSERT branch.
                    IsDepotDefaut = dbAccess.executeRequeteSelectUnique("SELECT 1 FROM RELATIONTIERS WHERE IDTIERS1 = " & IDTiers & " AND IDTIERS2 = " & Depots(i).IDTiers)
                    If IsDepotDefaut <> 0 Then
                        StringBuilder = New System.Text.StringBuilder
                        StringBuilder.Append("UPDATE RELATIONTIERS SET DEFAUT = ").Append(Convert.ToSingle(Depots(i).Defaut)).Append(", ")
                        StringBuilder.Append(" [USER] = ").Append(IDUser).Append(", ")
                        StringBuilder.Append(" DATE = """).Append(Date.Now).Append("""")
                        StringBuilder.Append(" WHERE IDTIERS1 = ").Append(IDTiers)
                        StringBuilder.Append(" AND IDTIERS2 = ").Append(Depots(i).IDTiers)
                        dbAccess.executeRequeteAction(StringBuilder.ToString)
                    Else
                        StringBuilder = New System.Text.StringBuilder
                        StringBuilder.Append("INSERT INTO RELATIONTIERS(IDTIERS1, IDTIERS2, TYPE, DEFAUT, [USER], DATE) VALUES(")
                        StringBuilder.Append(IDTiers).Append(", ")
                        StringBuilder.Append(Depots(i).IDTiers)
                        StringBuilder.Append(", 'D', ")
                        ' Convert.ToByte on a Boolean gives 1 or 0 for the DEFAUT column.
                        StringBuilder.Append(Convert.ToByte(Depots(i).Defaut)).Append(", ")
                        StringBuilder.Append(IDUser).Append(", """)
                        StringBuilder.Append(Date.Now).Append(""")")
                        dbAccess.executeRequeteAction(StringBuilder.ToString)
                    End If

                    If IsDefaut <> -1 Then
                        DeclareDepotDefaut(IDTiers, Depots(IsDefaut).IDTiers, IDUser)
                    End If
                End If
            Next i
        End If
    End Sub

    ''' <summary>
    ''' DeclareDepotDefaut clears DEFAUT on every type D relation of the tiers, then sets it on the
    ''' chosen depot. This order leaves exactly that depot flagged, provided its relation exists.
    ''' </summary>
    Private Sub DeclareDepotDefaut(ByVal IDTiers As Integer, ByVal IDDepot As Integer, ByVal IDUser As Integer)
        dbAccess.executeRequeteAction("UPDATE RELATIONTIERS SET DEFAUT = 0, [USER] = " & IDUser & ", DATE = """ & Date.Now & """ WHERE TYPE = 'D' AND RELATIONTIERS.IDTIERS1 = " & IDTiers)
        dbAccess.executeRequeteAction("UPDATE RELATIONTIERS SET DEFAUT = 1, [USER] = " & IDUser & ", DATE = """ & Date.Now & """ WHERE TYPE = 'D' AND RELATIONTIERS.IDTIERS1 = " & IDTiers & " AND RELATIONTIERS.IDTIERS2 = " & IDDepot)
    End Sub

    ''' <summary>
    ''' setAccesBD must be called before any method that queries, because they all use the inherited
    ''' dbAccess.
    ''' </summary>
    Public Sub setAccesBD(ByVal dbAccess As DRADEREX_DBTools.CDBAccess)
        Me.dbAccess = dbAccess
    End Sub

    ''' <summary>
    ''' DejaPresent returns True when another tiers with an INFOSSITE row already has this Code. The
    ''' IDTiers exclusion stops a site from matching itself during modify. A result of 0 counts as
    ''' no match.
    ''' </summary>
    Private Function DejaPresent() As Boolean
        Dim Res As Integer
        StringBuilder = New System.Text.StringBuilder
        StringBuilder.Append("SELECT 1 FROM INFOSSITE INNER JOIN TIERS ON INFOSSITE.IDTIERS = TIERS.IDTIERS WHERE TIERS.CODE = """).Append(Replace(Code, """", """""")).Append(""" AND TIERS.IDTIERS <> ").Append(IDTiers)
        Res = dbAccess.executeRequeteSelectUnique(StringBuilder.ToString)
        If Res = Nothing Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' getPNHistory combines the entries of the reference into the site's type D depots (ENTREE =
    ''' 1) with the exits (ENTREE = 0), newest first. The depot of an exit is that of the entry line
    ''' it consumed through ES. Each DATE uses the document date, or the line date when the document
    ''' date is null.
    ''' </summary>
    Public Function getPNHistory(ByVal IDRef As Integer, ByVal Spread As String, ByVal IDUser As Integer) As DataSet
        getPNHistory = dbAccess.executeRequeteSelect("(" & _
        "SELECT 1 AS ENTREE, RECE.IDRECE AS IDIO, CMDFOUR.IDCMDFOUR AS IDCMD, TIERS.CODE + ' - ' + TIERS.NOM AS DEPOT, CASE WHEN RECE.DATERECE IS NULL THEN LGNESEL.DATE ELSE RECE.DATERECE END AS DATE, TYPEE.LIBELLE AS TYPE, SUM(LGNESEL.QTE) AS QTE, UOM.LIBELLE AS UOM, LGNESEL.PRIX, DEVISE.LIBELLE AS DEVISE, CMDFOUR.NUMDOC AS [ORDER], RECE.NUMDOC AS NUMERO " & _
        "FROM LGNESEL " & _
             "LEFT JOIN TIERS ON LGNESEL.IDDEPOT = TIERS.IDTIERS " & _
             "LEFT JOIN UOM ON LGNESEL.IDUOM = UOM.IDUOM " & _
             "LEFT JOIN RECE ON LGNESEL.IDRECE = RECE.IDRECE " & _
             "LEFT JOIN TYPEE ON RECE.IDTYPEE = TYPEE.IDTYPEE " & _
             "LEFT JOIN DEVISE ON LGNESEL.IDDEVISE = DEVISE.IDDEVISE " & _
             "LEFT JOIN LGNCMDFOUR ON LGNESEL.IDLGNCMDFOUR = LGNCMDFOUR.IDLGNCMDFOUR " & _
             "LEFT JOIN CMDFOUR ON LGNCMDFOUR.IDCMDFOUR = CMDFOUR.IDCMDFOUR " & _
             "WHERE LGNESEL.IDDEPOT IN (" & _
                                       "SELECT TIERS.IDTIERS FROM TIERS " & _
                                            "INNER JOIN TIERSTYPETIERS ON TIERS.IDTIERS = TIERSTYPETIERS.IDTIERS " & _
                                            "INNER JOIN TYPETIERS ON TIERSTYPETIERS.IDTYPETIERS = TYPETIERS.IDTYPETIERS " & _
                                            "INNER JOIN RELATIONTIERS ON TIERS.IDTIERS = RELATIONTIERS.IDTIERS2 " & _
                                            "WHERE TYPETIERS.LIBELLE = 'D' AND RELATIONTIERS.IDTIERS1 = " & IDTiers & ") " & _
                   "AND LGNESEL.IDREF = " & IDRef & _
        "GROUP BY RECE.IDRECE, CMDFOUR.IDCMDFOUR, TIERS.CODE + ' - ' + TIERS.NOM, RECE.DATERECE, CASE WHEN RECE.DATERECE IS NULL THEN LGNESEL.DATE ELSE RECE.DATERECE END, TYPEE.LIBELLE, UOM.LIBELLE, LGNESEL.PRIX, DEVISE.LIBELLE, CMDFOUR.NUMDOC, RECE.NUMDOC " & _
        "UNION ALL " & _
        "SELECT 0 AS ENTREE, EXP.IDEXP AS IDIO, CMDCLIENT.IDCMDCLIENT AS IDCMD, TIERS.CODE + ' - ' + TIERS.NOM AS DEPOT, CASE WHEN EXP.DATEEXP IS NULL THEN LGNSSEL.DATE ELSE EXP.DATEEXP END AS DATE, TYPES.LIBELLE AS TYPE, SUM(LGNSSEL.QTE) AS QTE, UOM.LIBELLE AS UOM, LGNCMDCLIENT.PRIXUNITV, DEVISE.LIBELLE AS DEVISE, CMDCLIENT.NUMDOC AS [ORDER], EXP.NUMDOC AS NUMERO " & _
        "FROM LGNSSEL " & _
             "LEFT JOIN ES ON LGNSSEL.IDLGNS = ES.IDLGNS " & _
             "LEFT JOIN LGNESEL ON ES.IDLGNE = LGNESEL.IDLGNE " & _
             "LEFT JOIN LGNEXPCLIENT ON LGNSSEL.IDLGNS = LGNEXPCLIENT.IDLGNS " & _
             "LEFT JOIN LGNCMDCLIENT ON LGNEXPCLIENT.IDLGNCMDCLIENT = LGNCMDCLIENT.IDLGNCMDCLIENT " & _
             "LEFT JOIN TIERS ON LGNESEL.IDDEPOT = TIERS.IDTIERS " & _
             "LEFT JOIN UOM ON LGNSSEL.IDUOM = UOM.IDUOM " & _
             "LEFT JOIN EXP ON LGNEXPCLIENT.IDEXP = EXP.IDEXP " & _
             "LEFT JOIN TYPES ON LGNSSEL.IDTYPES = TYPES.IDTYPES " & _
             "LEFT JOIN DEVISE ON LGNCMDCLIENT.IDDEVISEV = DEVISE.IDDEVISE " & _
             "LEFT JOIN CMDCLIENT ON LGNCMDCLIENT.IDCMDCLIENT = CMDCLIENT.IDCMDCLIENT " & _
             "WHERE LGNESEL.IDDEPOT IN (" & _
                                       "SELECT TIERS.IDTIERS FROM TIERS " & _
                                            "INNER JOIN TIERSTYPETIERS ON TIERS.IDTIERS = TIERSTYPETIERS.IDTIERS " & _
                                            "INNER JOIN TYPETIERS ON TIERSTYPETIERS.IDTYPETIERS = TYPETIERS.IDTYPETIERS " & _
                                            "INNER JOIN RELATIONTIERS ON TIERS.IDTIERS = RELATIONTIERS.IDTIERS2 " & _
                                            "WHERE TYPETIERS.LIBELLE = 'D' AND RELATIONTIERS.IDTIERS1 = " & IDTiers & ") " & _
                   "AND LGNSSEL.IDREF = " & IDRef & _
        "GROUP BY EXP.IDEXP, CMDCLIENT.IDCMDCLIENT, TIERS.CODE + ' - ' + TIERS.NOM, EXP.DATEEXP, CASE WHEN EXP.DATEEXP IS NULL THEN LGNSSEL.DATE ELSE EXP.DATEEXP END, TYPES.LIBELLE, UOM.LIBELLE, LGNCMDCLIENT.PRIXUNITV, DEVISE.LIBELLE, CMDCLIENT.NUMDOC, EXP.NUMDOC) " & _
        "ORDER BY DATE DESC ")
    End Function

    ''' <summary>
    ''' EnregistreLicences syncs LICENCESITE for this site's INFOSSITE id. An empty Licence deletes
    ''' the link. Otherwise the expiry date and number are updated if the link exists, or a new link
    ''' is inserted. Dates are quoted as text, and Nothing is written as NULL.
    ''' </summary>
    Private Sub EnregistreLicences(ByVal IDUser As Integer)
        Dim IDInfosSite, i, IsLicenceExpire As Integer
        Dim DateExpStr As String
        Dim StringBuilder As System.Text.StringBuilder

        If Licences Is Nothing = False Then
            ' The INFOSSITE id is looked up once, so the site's INFOSSITE row must already exist.
            ' save inserts it before calling this method.
            IDInfosSite = dbAccess.executeRequeteSelectUnique("SELECT IDINFOSSITE FROM INFOSSITE WHERE IDTIERS = " & IDTiers)
            For i = 0 To Licences.GetUpperBound(0)
                If Licences(i).Licence = "" Then
                    dbAccess.executeRequeteAction("DELETE FROM LICENCESITE WHERE IDINFOSSITE = " & IDInfosSite & " AND IDLICENCEIMPORT = " & Licences(i).IDLicence)
                Else
                    ' Despite its name, this value only signals whether the link already exists: 0
                    ' means insert, and any other value means update.
                    IsLicenceExpire = dbAccess.executeRequeteSelectUnique("SELECT 1 FROM LICENCESITE WHERE IDINFOSSITE = " & IDInfosSite & " AND IDLICENCEIMPORT = " & Licences(i).IDLicence)

                    If Licences(i).DateExpiration = Nothing Then
                        DateExpStr = "NULL"
                    Else
                        DateExpStr = """" & Licences(i).DateExpiration & """"
                    End If

                    If IsLicenceExpire <> 0 Then
                        StringBuilder = New System.Text.StringBuilder
                        StringBuilder.Append("UPDATE LICENCESITE SET DATEEXP = ").Append(DateExpStr)
                        StringBuilder.Append(", NUMERO = """).Append(Replace(Licences(i).Numero, """", """"""))
                        StringBuilder.Append(""", [USER] = ").Append(IDUser)
                        StringBuilder.Append(", DATE = """).Append(Date.Now)
                        StringBuilder.Append(""" WHERE IDINFOSSITE = ").Append(IDInfosSite)
                        StringBuilder.Append(" AND IDLICENCEIMPORT = ").Append(Licences(i).IDLicence)
                        dbAccess.executeRequeteAction(StringBuilder.ToString)
                    Else
                        StringBuilder = New System.Text.StringBuilder
                        StringBuilder.Append("INSERT INTO LICENCESITE(IDINFOSSITE, IDLICENCEIMPORT, DATEEXP, NUMERO, [USER], DATE) VALUES(")
                        StringBuilder.Append(IDInfosSite).Append(", ")
                        StringBuilder.Append(Licences(i).IDLicence).Append(", ")
                        StringBuilder.Append(DateExpStr).Append(", """)
                        StringBuilder.Append(Replace(Licences(i).Numero, """", """""")).Append(""", ")
                        StringBuilder.Append(IDUser).Append(", """)
                        StringBuilder.Append(Date.Now).Append(""")")
                        dbAccess.executeRequeteAction(StringBuilder.ToString)
                    End If
                End If
            Next i
        End If
    End Sub

End Class
End Namespace
