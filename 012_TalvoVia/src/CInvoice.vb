Imports System.Text
Imports DRADEREX_DBTools

''' <exclude />
<Serializable()> _
Public MustInherit Class CInvoice


    <Serializable()> _
    Public Structure SStatut
        Public IDStatut As Integer
        Public IDOperateur As Integer
        Public Operateur As String
    End Structure

    Public IDFacture As Integer
    Public IDNumDoc As Integer
    Public IDFormat As Integer
    Public IDDevise As Integer
    Public IDSite As Integer
    Public IDTVA As Integer
    Public NRTVA As String
    Public IDModePaiement As Integer
    Public IDDelaisPaiement As Integer
    Public IDBanette As Integer
    Public Numero As String
    Public DateCaptured As Date
    Public DateDebutEcheance As Date
    Public DateEcheance As Date
    Public Operateur As String
    Public Commentaire As String
    Public IDTiers As Integer
    Public Tiers As String
    Public ReferenceTiers As String
    Public Banette As String
    Public DescriptionBanette As String
    Public InfosStatut As New SStatut

    Public BankInfos As Third.CSite.CBankAndOutlet

    Public Frais() As CFrais
    Public Paiements() As CPaiement
    Public m_ExchangeRateDateOption As Integer
    Public Lignes() As CLigneInvoice

    Public m_isCN As Boolean
    Public m_idFactureParent As Integer  ' id de la facture parent (dans le cas d'un avoir, bon de livre,...)
    Public m_idCNParent As Integer       ' id de la facture enfant (dans le cas  d'une facture, bon de livraison, ....)
    Public m_NumeroFacture As String       ' Numero de la facture Parent  (dans le cas d'un facture, bon de livraison, ...)
    Public m_NumeroCN As String            ' Numero de la facture enfant (ex: facture pour un CN)
    Public m_item As Integer
    Public m_save_caract As Boolean = False

    Public idTypeDoc As Integer
    Public IsDistributor As Boolean
    Public CoeffInvoice As Decimal
    Public optionCalculInvoice As eOptionCalculInvoice


    'propriétés protected.
    <NonSerialized()> _
    Protected dbAccess As New CDBAccess
    Protected StringBuilder As StringBuilder
    Protected Tool As New CTools
    Protected Converter As New CConvert

    ''' <summary>
    ''' Loads one FACTURE row by IDFacture into the public fields, then fills fees, payments and
    ''' bank details. Those three steps run last because each of them queries by IDFacture. They
    ''' also run when no row is found, and in that case the header fields keep whatever values they
    ''' held before.
    ''' </summary>
    Protected Sub getInfosGeneral(ByVal Spread As String, ByVal IDUser As Integer)
        Dim _DS As New DataSet()
        Dim _SQL As New StringBuilder

        ' The numeroCN and idCNParent subqueries read the invoice whose IDFACTUREPARENT points at
        ' this one (its child), and numeroFacture reads this invoice's own parent. As scalar
        ' subqueries, each must match at most one row. The LEFT JOINs keep the invoice even when
        ' its status operator, third party, tray or type row is missing.
        _SQL.Append( _
        "SELECT FACTURE.IDNUMDOC, FACTURE.IDDEVISE, FACTURE.IDSITE, FACTURE.IDTVA, FACTURE.NRTVA, FACTURE.IDMODEPAIEMENT, FACTURE.IDDELAISPAIEMENT, FACTURE.IDBANETTE," _
        & " FACTURE.NUMDOC, FACTURE.DATECAPTURED, FACTURE.DATEDEBUTECH, FACTURE.DATEECH, FACTURE.OPERATEUR, FACTURE.COMMENTAIRE, FACTURE.IDTIERS, FACTURE.EXCHANGERATEDATEOPTION," _
        & " TIERS.CODE + ' - ' + TIERS.NOM AS TIERS, FACTURE.REFTIERS, FACTURE.IDSTATUT, FACTURE.IDOPSTATUT, UTILISATEUR.PRENOM + ' ' + UTILISATEUR.NOM AS OPSTATUT, BANETTE.LIBELLE, BANETTE.DESCRIPTION," _
        & " FACTURE.IDFACTUREPARENT, FACTURE.IDTYPEFACTURE, FACTURE.IDTYPEDOC," _
        & " (select numdoc from facture as f where f.idfactureparent = facture.idfacture) as numeroCN, (select numdoc from facture as f where f.idfacture = facture.idfactureparent) as numeroFacture" _
        & ", (select idfacture from facture as f where f.idfactureparent = facture.idfacture) as idCNParent, TYPEFACTURE.ISFACTURE," _
        & " Facture.isdistributor, facture.coeffinvoice, facture.optioncalculinvoice" _
        & " FROM FACTURE" _
        & " LEFT JOIN UTILISATEUR" _
        & " ON FACTURE.IDOPSTATUT = UTILISATEUR.IDUTILISATEUR" _
        & " LEFT JOIN TIERS" _
        & " ON FACTURE.IDTIERS = TIERS.IDTIERS" _
        & " LEFT JOIN BANETTE" _
        & " ON FACTURE.IDBANETTE = BANETTE.IDBANETTE" _
        & " left join TypeFacture on TypeFacture.idTypeFacture = Facture.idTypeFacture" _
        & " WHERE FACTURE.IDFACTURE = ").Append(IDFacture)


        _DS = dbAccess.executeRequeteSelect(_SQL.ToString)


        With _DS.Tables(0)
            ' Every nullable column goes through ConvertDBNull with a default: 0 for ids, "" for
            ' text, False for isdistributor and 1 for the calculation option.
            If .Rows.Count > 0 Then
                IDNumDoc = Converter.ConvertDBNull(.Rows(0)("IDNUMDOC"), 0)
                IDDevise = Converter.ConvertDBNull(.Rows(0)("IDDEVISE"), 0)
                IDSite = Converter.ConvertDBNull(.Rows(0)("IDSITE"), 0)
                IDTVA = Converter.ConvertDBNull(.Rows(0)("IDTVA"), 0)
                NRTVA = Converter.ConvertDBNull(.Rows(0)("NRTVA"), "")
                IDModePaiement = Converter.ConvertDBNull(.Rows(0)("IDMODEPAIEMENT"), 0)
                IDDelaisPaiement = Converter.ConvertDBNull(.Rows(0)("IDDELAISPAIEMENT"), 0)
                IDBanette = Converter.ConvertDBNull(.Rows(0)("IDBANETTE"), 0)
                Numero = Converter.ConvertDBNull(.Rows(0)("NUMDOC"), "")
                DateCaptured = Converter.ConvertDBNull(.Rows(0)("DATECAPTURED"), 0)
                DateDebutEcheance = Converter.ConvertDBNull(.Rows(0)("DATEDEBUTECH"), 0)
                DateEcheance = Converter.ConvertDBNull(.Rows(0)("DATEECH"), 0)
                Operateur = Converter.ConvertDBNull(.Rows(0)("OPERATEUR"), "")
                Commentaire = Converter.ConvertDBNull(.Rows(0)("COMMENTAIRE"), "")
                IDTiers = Converter.ConvertDBNull(.Rows(0)("IDTIERS"), 0)
                Tiers = Converter.ConvertDBNull(.Rows(0)("TIERS"), "")
                ReferenceTiers = Converter.ConvertDBNull(.Rows(0)("REFTIERS"), "")
                InfosStatut.IDOperateur = Converter.ConvertDBNull(.Rows(0)("IDOPSTATUT"), 0)
                InfosStatut.IDStatut = Converter.ConvertDBNull(.Rows(0)("IDSTATUT"), 0)
                InfosStatut.Operateur = Converter.ConvertDBNull(.Rows(0)("OPSTATUT"), "")
                Banette = Converter.ConvertDBNull(.Rows(0)("LIBELLE"), "")
                DescriptionBanette = Converter.ConvertDBNull(.Rows(0)("DESCRIPTION"), "")
                ' This column is assigned without ConvertDBNull, so a NULL in
                ' EXCHANGERATEDATEOPTION cannot be converted to Integer.
                m_ExchangeRateDateOption = .Rows(0)("EXCHANGERATEDATEOPTION")

                ' FACTURE ET CREDIT NOTES
                m_idFactureParent = Converter.ConvertDBNull(.Rows(0)("IDFACTUREPARENT"), 0)
                ' m_isCN is the negation of the joined TYPEFACTURE.ISFACTURE flag, so it is True
                ' for every document type not marked as an invoice.
                m_isCN = Not .Rows(0)("ISFACTURE")
                m_NumeroCN = Converter.ConvertDBNull(.Rows(0)("NUMEROCN"), "")
                m_NumeroFacture = Converter.ConvertDBNull(.Rows(0)("NUMEROFACTURE"), "")
                m_idCNParent = Converter.ConvertDBNull(.Rows(0)("IDCNPARENT"), 0)
                '-----------------------------------

                idTypeDoc = Converter.ConvertDBNull(.Rows(0)("IDTYPEDOC"), 0)
                IsDistributor = Converter.ConvertDBNull(.Rows(0)("isdistributor"), False)
                CoeffInvoice = Converter.ConvertDBNull(.Rows(0)("coeffinvoice"), 0)
                optionCalculInvoice = Converter.ConvertDBNull(.Rows(0)("Optioncalculinvoice"), 1)
            End If
        End With

        ' Releases the header DataSet before the dependent loads; only IDFacture is needed from
        ' here on.
        _DS = Nothing
        Me.getFrais()

        ' The payment list name is the Spread name with its last two characters replaced by
        ' PAYMENT. For example, "INVOICE_SP" (10 characters) keeps Left(…, 8) = "INVOICE_" and
        ' becomes "INVOICE_PAYMENT". A Spread shorter than two characters gives a negative length,
        ' and Left throws.
        Me.getPaiements(Left(Spread, Len(Spread) - 2) & "PAYMENT", IDUser)
        LoadBankInfos()
    End Sub

    ''' <summary>
    ''' Returns the sites linked to the user, plus the site already stored on this invoice. A site
    ''' the user is no longer linked to therefore still appears when editing. UNION removes a site
    ''' that is in both lists, and the result is sorted by name.
    ''' </summary>
    Public Function getListeSites(ByVal IDUser As Integer) As DataSet
        Return dbAccess.executeRequeteSelect("SELECT TIERS.IDTIERS, TIERS.NOM FROM UTILISATEUR INNER JOIN UTILISATEURSITE ON UTILISATEURSITE.IDUTILISATEUR = UTILISATEUR.IDUTILISATEUR INNER JOIN TIERS ON TIERS.IDTIERS = UTILISATEURSITE.IDSITE WHERE UTILISATEUR.IDUTILISATEUR = " & IDUser & " UNION SELECT TIERS.IDTIERS, TIERS.NOM FROM FACTURE INNER JOIN TIERS ON TIERS.IDTIERS = FACTURE.IDSITE WHERE FACTURE.IDFACTURE = " & IDFacture & " ORDER BY TIERS.NOM ASC")
    End Function

    ''' <summary>
    ''' Inserts this object as a new invoice. The steps run in this order: optional duplicate-number
    ''' check, new IDFacture, NUMDOC row if none exists, NUMDOC label update, FACTURE insert, then
    ''' bank details, fees and payments, all keyed on the new id. A number already in use raises
    ''' DuplicateNameException before anything is written.
    ''' </summary>
    Protected Sub saveGeneralInfos(ByVal IDUser As Integer, ByVal IdTypeFacture As Integer, Optional ByVal checkIfDuplicateName As Boolean = True)

        'Vérification de l'existance d'une facture de même numéro (si demandé).
        If checkIfDuplicateName AndAlso DejaPresent() Then
            Throw New DuplicateNameException
        End If

        'Insertion de la facture dnas la base de données.
        Tool.setAccesBD(dbAccess)
        ' A fresh id is taken on every call, so saving an object loaded from the database creates
        ' a second FACTURE row rather than updating the first.
        IDFacture = Tool.getFirstID("FACTURE", "IDFACTURE")

        ' A NUMDOC row is created only when the invoice has none yet. Otherwise the existing row
        ' is just relabelled below.
        If IDNumDoc = 0 Then
            IDNumDoc = Tool.getFirstID("NUMDOC", "IDNUMDOC")
            Dim iIDSousType As Integer
            StringBuilder = New StringBuilder
            ' Text values in these statements are wrapped in double quotes, and any embedded
            ' double quote is doubled by Replace. For example, Numero A"1 is written as "A""1".
            StringBuilder.Append("INSERT INTO NUMDOC(IDNUMDOC, IDFORMAT, LIBELLE, [USER], DATE,idsoustypedoc) VALUES(")
            StringBuilder.Append(IDNumDoc).Append(", ")
            StringBuilder.Append(IDFormat).Append(", """)
            StringBuilder.Append(Replace(Numero, """", """""")).Append(""", ")
            StringBuilder.Append(IDUser).Append(", """)
            ' The NUMDOC sub-type comes from the invoice type. An unmapped type throws here,
            ' before the NUMDOC insert runs, but IDNumDoc already holds the newly reserved id.
            iIDSousType = SousTypeNumDoc(IdTypeFacture)
            If iIDSousType = TypeDocument.none Then
                Throw New Exception("cinvoice.save : type de facture '" & IdTypeFacture & "' non géré.")
            End If
            ' Date.Now is written with the current culture's default date format.
            StringBuilder.Append(Date.Now).Append(""", " & iIDSousType & ")")
            dbAccess.executeRequeteAction(StringBuilder.ToString)
            StringBuilder = New StringBuilder
            ' The number the Number button shows is the format's next one, not taken yet: the save
            ' takes it, as modifyGeneralInfos does. A number already taken has moved the counter on.
            Dim DocType As New CDocType
            DocType.setDBAccess(dbAccess)
            If DocType.getNextDocNumber(IDFormat, True) = Numero Then DocType.getNextDocNumber(IDFormat, False)

        End If
        ' Runs in both branches, so a pre-existing NUMDOC row takes the current Numero as its
        ' label. Here single quotes are used, so embedded single quotes are doubled instead.
        dbAccess.executeRequeteAction("update numdoc set libelle = '" & Replace(Numero, "'", "''") & "' where idnumdoc = " & IDNumDoc)

        StringBuilder = New StringBuilder
        StringBuilder.Append("INSERT INTO FACTURE(IDFACTURE, IDTYPEFACTURE, IDNUMDOC, IDDEVISE, IDSITE, IDTVA, NRTVA, " _
        & "IDMODEPAIEMENT, IDDELAISPAIEMENT, IDBANETTE, NUMDOC, DATECAPTURED, DATEDEBUTECH, DATEECH, OPERATEUR, COMMENTAIRE, " _
        & "IDTIERS, REFTIERS, IDSTATUT, IDOPSTATUT, EXCHANGERATEDATEOPTION, IDFACTUREPARENT, IDTYPEDOC, isdistributor, coeffinvoice, optioncalculinvoice, [USER], DATE) VALUES (")
        ' IdTypeFacture is written as a quoted literal, unlike the other integer columns.
        StringBuilder.Append(IDFacture).Append(", """)
        StringBuilder.Append(IdTypeFacture).Append(""", ")
        StringBuilder.Append(IDNumDoc).Append(", ")
        StringBuilder.Append(IDDevise).Append(", ")
        StringBuilder.Append(IDSite).Append(", ")
        StringBuilder.Append(IDTVA).Append(", """)
        StringBuilder.Append(Replace(NRTVA, """", """""")).Append(""", ")
        StringBuilder.Append(IDModePaiement).Append(", ")
        StringBuilder.Append(IDDelaisPaiement).Append(", ")
        StringBuilder.Append(IDBanette).Append(", """)
        StringBuilder.Append(Replace(Numero, """", """""")).Append(""", """)
        StringBuilder.Append(DateCaptured).Append(""", """)
        StringBuilder.Append(DateDebutEcheance).Append(""", """)
        StringBuilder.Append(DateEcheance).Append(""", """)
        StringBuilder.Append(Replace(Operateur, """", """""")).Append(""", """)
        StringBuilder.Append(Replace(Commentaire, """", """""")).Append(""", ")
        StringBuilder.Append(IDTiers).Append(", """)
        StringBuilder.Append(Replace(ReferenceTiers, """", """""")).Append(""", ")
        StringBuilder.Append(InfosStatut.IDStatut).Append(", ")
        StringBuilder.Append(InfosStatut.IDOperateur).Append(", ")
        StringBuilder.Append(m_ExchangeRateDateOption).Append(", ")
        ' FACTURE OU CREDIT NOTE
        StringBuilder.Append(CConvert.ValueToDbString(m_idFactureParent, 0)).Append(", ")
        ' FACTURE OU CREDIT NOTE FIN
        StringBuilder.Append(idTypeDoc).Append(", ")
        ' Convert.ToSingle turns True into 1 and False into 0, so the flag is stored as a number.
        StringBuilder.Append(Convert.ToSingle(IsDistributor)).Append(", ")
        StringBuilder.Append(Converter.ConvertDBNull(CoeffInvoice, 0)).Append(", ")
        ' The enum is cast to Integer, passed to Integer.Parse as text and read back unchanged.
        ' For example, option 2 becomes "2" and then 2 again.
        StringBuilder.Append(Converter.ConvertDBNull(Integer.Parse(CType(optionCalculInvoice, Integer)), 1)).Append(", ")

        ' [USER] and DATE record who wrote the row and when.
        StringBuilder.Append(IDUser).Append(", """)
        StringBuilder.Append(Date.Now).Append(""")")
        dbAccess.executeRequeteAction(StringBuilder.ToString)

        ' Bank details are saved here before fees and payments, whereas modifyGeneralInfos saves
        ' them last. All three use the IDFacture just assigned.
        SaveBankInfos(IDUser)

        EnregistreFrais(IDUser)
        EnregistrePaiement(IDUser)

    End Sub

    ''' <summary>
    ''' Rewrites the invoice's bank details by deleting the stored bank rows for this IDFacture and
    ''' then inserting the in-memory tables again. Setting every row that is not Deleted to Added
    ''' makes the adapter insert all of them, not only the new ones. When the bank table is empty,
    ''' the method stops after the delete and the account table is not saved.
    ''' </summary>
    Private Sub SaveBankInfos(ByVal idUser As Integer)

        If BankInfos Is Nothing Then Exit Sub
        Dim sInvoice As String
        sInvoice = "delete from infosinvoice_bank where idtiers_outlet = " & Me.IDFacture
        dbAccess.executeRequeteAction(sInvoice)
        For Each row As DataRow In BankInfos.Bank.TBL_BANK.Rows
            ' This marking runs before the empty check, so it has already happened even when the
            ' method exits on the next line.
            If row.RowState <> DataRowState.Deleted Then row.SetAdded()
        Next
        If BankInfos.Bank.TBL_BANK.Rows.Count = 0 Then Exit Sub
        For Each row As DataRow In BankInfos.Account.TBL_BANK_ACCOUNT.Rows
            If row.RowState <> DataRowState.Deleted Then row.SetAdded()
        Next
        Dim adapterInfosInvoice_bank As New PeldeRex.CDataSetAdapter(2099, dbAccess)
        ' The bank rows are saved with IDFacture as the owning key. The account loop that follows
        ' reads the bank row's ID after this save.
        adapterInfosInvoice_bank.save(idUser, BankInfos.Bank.TBL_BANK, Me.IDFacture)

        For Each row As DTS_Bank_Account.TBL_BANK_ACCOUNTRow In BankInfos.Account.TBL_BANK_ACCOUNT.Rows
            ' Every account is attached to the first bank row only. For example, with bank rows of
            ' ID 7 and 9, all accounts get IDBANK 7.
            row.IDBANK = CType(BankInfos.Bank.TBL_BANK.Rows(0), DTS_Bank.TBL_BANKRow).ID
        Next
        Dim adapterInfosInvoice_bank_account As New PeldeRex.CDataSetAdapter(2100, dbAccess)
        adapterInfosInvoice_bank_account.save(idUser, BankInfos.Account.TBL_BANK_ACCOUNT)
    End Sub

    ''' <summary>
    ''' Replaces BankInfos with a new object on every call. It then loads the bank rows stored for
    ''' IDFacture, and loads accounts only for the first bank's ID. With no bank rows, the account
    ''' table stays empty and the method exits early.
    ''' </summary>
    Friend Sub LoadBankInfos()
        BankInfos = New Third.CSite.CBankAndOutlet
        Dim adpBank As New PeldeRex.CDataSetAdapter(2099, dbAccess)
        adpBank.load(BankInfos.Bank.TBL_BANK, Me.IDFacture)
        If BankInfos.Bank.TBL_BANK.Rows.Count = 0 Then Exit Sub

        Dim idBank As Integer = CType(BankInfos.Bank.TBL_BANK.Rows(0), DTS_Bank.TBL_BANKRow).ID

        Dim adpBankAccount As New PeldeRex.CDataSetAdapter(2100, dbAccess)
        adpBankAccount.load(BankInfos.Account.TBL_BANK_ACCOUNT, , "IDBANK = " & idBank)

    End Sub

    ' The NUMDOC sub-type under which an invoice of this type is numbered (none for an unknown type).
    Private Shared Function SousTypeNumDoc(ByVal IdTypeFacture As Integer) As Integer
        Select Case IdTypeFacture
            Case eTypeFacture.CreditNote
                Return TypeDocument.CNC
            Case eTypeFacture.Facture
                Return TypeDocument.CInvoice
            Case eTypeFacture.BonLivraison
                Return TypeDocument.VInvoive
            Case eTypeFacture.BonRetour
                Return TypeDocument.CNF
        End Select
        Return TypeDocument.none
    End Function

    ''' <summary>
    ''' Writes the loaded invoice back over its existing FACTURE row. The duplicate-number check
    ''' always runs here and excludes this invoice's own row. When no NUMDOC row exists yet, one is
    ''' created using the type stored on the invoice. An unmapped type is not rejected here: it is
    ''' stored as TypeDocument.none.
    ''' </summary>
    Protected Sub modifyGeneralInfos(ByVal IDUser As Integer)

        Dim _req As String = "select isnull(count(idfacture),0) as count from facture where numdoc = '" & Replace(Numero, "'", "''") & "' and not idfacture = " & IDFacture & ""
        ' A count above zero means another invoice already carries Numero, and
        ' DuplicateNameException is thrown before any write.
        If dbAccess.executeRequeteSelectUnique(_req) > 0 Then
            Throw New DuplicateNameException
        End If

        If Me.IDNumDoc = 0 Then
            Tool.setAccesBD(dbAccess)
            IDNumDoc = Tool.getFirstID("NUMDOC", "IDNUMDOC")
            StringBuilder = New StringBuilder
            StringBuilder.Append("INSERT INTO NUMDOC(IDNUMDOC, IDFORMAT, LIBELLE, [USER], DATE,idsoustypedoc) VALUES(")
            StringBuilder.Append(IDNumDoc).Append(", ")
            StringBuilder.Append(IDFormat).Append(", """)
            StringBuilder.Append(Replace(Numero, """", """""")).Append(""", ")

            StringBuilder.Append(IDUser).Append(", """)

            ' The invoice type is read from the stored row, because this method does not receive
            ' it the way saveGeneralInfos does.
            Dim iTypeFacture As Integer = CType(dbAccess.executeRequeteSelectUnique("select idtypefacture from facture where idfacture = " & Me.IDFacture), Integer)

            StringBuilder.Append(Date.Now).Append(""", " & CStr(SousTypeNumDoc(iTypeFacture)) & ")")
            dbAccess.executeRequeteAction(StringBuilder.ToString)
            StringBuilder = New StringBuilder
            ' Advances the format's counter directly, whether or not Numero came from it. Only
            ' rows with a non-empty INCREMENT are changed. For example, VALEUR 41 with INCREMENT 1
            ' becomes 42.
            StringBuilder.Append("UPDATE FORMATTYPECOMPTEUR SET VALEUR = VALEUR + INCREMENT WHERE INCREMENT <> '' AND IDFORMAT = ").Append(IDFormat)
            dbAccess.executeRequeteAction(StringBuilder.ToString)
        Else
            dbAccess.executeRequeteAction(String.Format("update numdoc set libelle = '{0}' where idnumdoc = {1}", Replace(Numero, "'", "''"), IDNumDoc))

        End If

        'Modification de la facture dans la base de données.
        StringBuilder = New StringBuilder

        ' IDTYPEFACTURE, IDFACTUREPARENT and isdistributor are not in this UPDATE, so they keep
        ' the values written when the invoice was inserted.
        StringBuilder.Append("UPDATE FACTURE SET ")
        StringBuilder.Append("IDNUMDOC = ").Append(IDNumDoc).Append(", ")
        StringBuilder.Append("IDDEVISE = ").Append(IDDevise).Append(", ")
        StringBuilder.Append("IDSITE = ").Append(IDSite).Append(", ")
        StringBuilder.Append("IDTVA = ").Append(IDTVA).Append(", ")
        StringBuilder.Append("NRTVA = """).Append(Replace(NRTVA, """", """""")).Append(""", ")
        StringBuilder.Append("IDMODEPAIEMENT = ").Append(IDModePaiement).Append(", ")
        StringBuilder.Append("IDDELAISPAIEMENT = ").Append(IDDelaisPaiement).Append(", ")
        StringBuilder.Append("IDBANETTE = ").Append(IDBanette).Append(", ")
        StringBuilder.Append("NUMDOC = """).Append(Replace(Numero, """", """""")).Append(""", ")
        StringBuilder.Append("DATECAPTURED = """).Append(DateCaptured).Append(""", ")
        StringBuilder.Append("DATEDEBUTECH = """).Append(DateDebutEcheance).Append(""", ")
        StringBuilder.Append("DATEECH = """).Append(DateEcheance).Append(""", ")
        StringBuilder.Append("OPERATEUR = """).Append(Replace(Operateur, """", """""")).Append(""", ")
        StringBuilder.Append("COMMENTAIRE = """).Append(Replace(Commentaire, """", """""")).Append(""", ")
        StringBuilder.Append("IDTIERS = ").Append(IDTiers).Append(", ")
        StringBuilder.Append("REFTIERS = """).Append(Replace(ReferenceTiers, """", """""")).Append(""", ")
        StringBuilder.Append("IDSTATUT = ").Append(InfosStatut.IDStatut).Append(", ")
        StringBuilder.Append("IDOPSTATUT = ").Append(InfosStatut.IDOperateur).Append(", ")
        StringBuilder.Append("EXCHANGERATEDATEOPTION = ").Append(Me.m_ExchangeRateDateOption).Append(", ")

        StringBuilder.Append("IDTYPEDOC = ").Append(idTypeDoc).Append(", ")
        StringBuilder.Append("coeffinvoice = ").Append(Converter.ConvertDBNull(CoeffInvoice, 0)).Append(", ")
        StringBuilder.Append("optioncalculinvoice = ").Append(Converter.ConvertDBNull(CType(optionCalculInvoice, Integer), 1)).Append(", ")

        StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
        StringBuilder.Append("[DATE] = """).Append(Date.Now).Append(""" ")
        StringBuilder.Append("WHERE IDFACTURE = ").Append(IDFacture)
        dbAccess.executeRequeteAction(StringBuilder.ToString)

        'Mise à jour des frais
        EnregistreFrais(IDUser)
        EnregistrePaiement(IDUser)
        SaveBankInfos(IDUser)
    End Sub

    ''' <summary>
    ''' Deletes the invoice and its dependent rows, but refuses when another invoice has it as
    ''' parent. The guard's self left join yields 1 when such a child row exists, and 0 otherwise.
    ''' Statements that select line ids through LGNFACTURE must run before LGNFACTURE itself is
    ''' cleared, and FRAISPRIXPN must go before PRIXPN. Reordering them would leave orphaned line
    ''' data behind.
    ''' </summary>
    Protected Sub delGeneralInfos()
        ' Empecher la suppression d'une facture avec une cn.
        If CBool(dbAccess.executeRequeteSelectUnique("select case when f.idfacture is null then 0 else 1 end as isFacture from facture left join facture as f on facture.idfacture = f.idfactureparent where facture.idfacture = " & Me.IDFacture)) Then
            Throw New Exception("CInvoice.delGeneralInfos : cette facture est liée à une crédit note.")
        End If
        dbAccess.executeRequeteAction("DELETE FROM CMDINFACTURE WHERE IDFACTURE = " & IDFacture)
        dbAccess.executeRequeteAction("DELETE FROM rep_CMDINFACTURE WHERE IDFACTURE = " & IDFacture)
        dbAccess.executeRequeteAction("DELETE FROM FACTURE WHERE IDFACTURE = " & IDFacture)
        dbAccess.executeRequeteAction("DELETE from lgnfacture_caract where idlgnfacture in (select idlgnfacture from lgnfacture where IDFACTURE =" & IDFacture & " )")
        dbAccess.executeRequeteAction("DELETE FROM PAIEMENT WHERE IDFACTURE = " & IDFacture)
        dbAccess.executeRequeteAction("DELETE FROM FRAISFACTURE WHERE IDFACTURE = " & IDFacture)
        dbAccess.executeRequeteAction("DELETE FROM FRAISLGNFACTURE WHERE IDLGNFACTURE IN (SELECT IDLGNFACTURE FROM LGNFACTURE WHERE IDFACTURE = " & IDFacture & ")")
        dbAccess.executeRequeteAction("DELETE FROM FRAISPRIXPN WHERE IDPRIXPN IN (SELECT IDPRIXPN FROM PRIXPN WHERE IDLGNFACTURE IN (SELECT IDLGNFACTURE FROM LGNFACTURE WHERE IDFACTURE = " & IDFacture & "))")
        dbAccess.executeRequeteAction("DELETE FROM PRIXPN WHERE IDLGNFACTURE IN (SELECT IDLGNFACTURE FROM LGNFACTURE WHERE IDFACTURE = " & IDFacture & ")")
        dbAccess.executeRequeteAction("DELETE FROM LGNFACTURE WHERE IDFACTURE = " & IDFacture)
        dbAccess.executeRequeteAction("DELETE FROM INFOSENVOIFACTURE WHERE IDFACTURE = " & IDFacture)
    End Sub

    ''' <summary>
    ''' Reads the invoice's global supplier fees into Frais, one CFrais per row. With no rows, Frais
    ''' keeps its previous value, which may be Nothing.
    ''' </summary>
    Public Sub getFrais()

        Dim oFrais As New CFrais
        Dim i As Integer

        oFrais.setAccesBD(dbAccess)
        Dim _DS As DataSet = oFrais.getListe(CFrais.ETypeDeFrais.FactureFournisseurGlobale, IDFacture)

        If _DS.Tables(0).Rows.Count > 0 Then

            ReDim Frais(_DS.Tables(0).Rows.Count - 1)

            For i = 0 To _DS.Tables(0).Rows.Count - 1
                Frais(i) = New CFrais
                Frais(i).IDFraisLigne = Converter.ConvertDBNull(_DS.Tables(0).Rows(i)("IDFRAISLGN"), 0)
                Frais(i).IDFrais = Converter.ConvertDBNull(_DS.Tables(0).Rows(i)("IDFRAIS"), 0)
                Frais(i).Frais = Converter.ConvertDBNull(_DS.Tables(0).Rows(i)("LIBELLE"), "")
                Frais(i).Valeur = Converter.ConvertDBNull(_DS.Tables(0).Rows(i)("VALEUR"), 0)
                Frais(i).IDDevise = Converter.ConvertDBNull(_DS.Tables(0).Rows(i)("IDDEVISE"), 0)
            Next
        End If
    End Sub

    Public Sub getOrders()

    End Sub

    ''' <summary>
    ''' Reads the payments into Paiements. IDPAIEMENT and MONTANT must be present. Each other column
    ''' is copied only if the list named by Spread returns it, so differently shaped lists can feed
    ''' the same array. With no rows, Paiements keeps its previous value.
    ''' </summary>
    Public Sub getPaiements(ByVal Spread As String, ByVal IDUser As Integer)
        Dim i As Integer
        Dim oPaiement As New CPaiement
        oPaiement.setAccesBD(dbAccess)
        Dim _DS As DataSet = oPaiement.getListe(Spread, IDUser, Me.IDFacture)
        If _DS.Tables(0).Rows.Count > 0 Then
            ReDim Paiements(_DS.Tables(0).Rows.Count - 1)
            For i = 0 To _DS.Tables(0).Rows.Count - 1
                Paiements(i) = New CPaiement
                Paiements(i).IDPaiement = Converter.ConvertDBNull(_DS.Tables(0).Rows(i)("IDPAIEMENT"), 0)
                Paiements(i).Montant = Converter.ConvertDBNull(_DS.Tables(0).Rows(i)("MONTANT"), 0)
                If _DS.Tables(0).Columns.Contains("IDMODEPAIEMENT") Then Paiements(i).IDModePaiement = Converter.ConvertDBNull(_DS.Tables(0).Rows(i)("IDMODEPAIEMENT"), 0)
                ' A missing date leaves DatePaiement as Nothing, and EnregistrePaiement treats a
                ' Nothing date as a deletion. A stored payment without a date is therefore deleted
                ' on the next save.
                If _DS.Tables(0).Columns.Contains("DATEPAIEMENT") Then Paiements(i).DatePaiement = Converter.ConvertDBNull(_DS.Tables(0).Rows(i)("DATEPAIEMENT"), Nothing)
                If _DS.Tables(0).Columns.Contains("REMARQUE") Then Paiements(i).Remarque = Converter.ConvertDBNull(_DS.Tables(0).Rows(i)("REMARQUE"), "")
                If _DS.Tables(0).Columns.Contains("REFERENCE") Then Paiements(i).Reference = Converter.ConvertDBNull(_DS.Tables(0).Rows(i)("REFERENCE"), "")
                If _DS.Tables(0).Columns.Contains("BANQUE") Then Paiements(i).Banque = Converter.ConvertDBNull(_DS.Tables(0).Rows(i)("BANQUE"), "")
                If _DS.Tables(0).Columns.Contains("COMPTE") Then Paiements(i).Compte = Converter.ConvertDBNull(_DS.Tables(0).Rows(i)("COMPTE"), "")
                If _DS.Tables(0).Columns.Contains("TAUX") Then Paiements(i).Taux = Converter.ConvertDBNull(_DS.Tables(0).Rows(i)("TAUX"), 0)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Synchronises Frais with FRAISFACTURE. An entry with IDFrais 0 is deleted by its line id. An
    ''' entry with a line id is updated. Otherwise a new line id is taken, stored back on the entry,
    ''' and inserted, so a second save updates the row instead of inserting it again. For example,
    ''' IDFrais 3 with IDFraisLigne 0 gets a new id, say 15, and the next save updates row 15.
    ''' </summary>
    Protected Sub EnregistreFrais(ByVal IDUser As Integer)
        If Not Frais Is Nothing Then
            Dim i As Integer
            For i = 0 To Frais.GetUpperBound(0)
                Frais(i).setAccesBD(dbAccess)
                If Frais(i).IDFrais = 0 Then
                    dbAccess.executeRequeteAction("DELETE FROM FRAISFACTURE WHERE IDFRAISFACTURE = " & Frais(i).IDFraisLigne)
                Else
                    If Not Frais(i).IDFraisLigne = 0 Then
                        ' Valeur is formatted with InvariantCulture so the decimal separator is
                        ' always a dot. For example, 12.5 is written as 12.5, never 12,5.
                        dbAccess.executeRequeteAction("UPDATE FRAISFACTURE SET VALEUR = " & Frais(i).Valeur.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", IDDEVISE = " & Frais(i).IDDevise & ", [USER] = " & IDUser & ", DATE = """ & Date.Now.ToString & """ WHERE FRAISFACTURE.IDFRAISFACTURE = " & Frais(i).IDFraisLigne)
                    Else
                        Tool.setAccesBD(dbAccess)
                        Frais(i).IDFraisLigne = Tool.getFirstID("FRAISFACTURE", "IDFRAISFACTURE")
                        dbAccess.executeRequeteAction("INSERT INTO FRAISFACTURE(IDFRAISFACTURE, IDFRAIS, IDFACTURE, VALEUR, IDDEVISE, [USER], DATE) VALUES(" & Frais(i).IDFraisLigne & ", " & Frais(i).IDFrais & ", " & Me.IDFacture & ", " & Frais(i).Valeur.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", " & Frais(i).IDDevise & ", " & IDUser & ", """ & Date.Now.ToString & """)")
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Synchronises Paiements using two markers. A Nothing DatePaiement deletes the payment, a
    ''' non-zero IDPaiement modifies it, and anything else is saved as new against IDFacture. The
    ''' loop order follows the array, so deletions and inserts are interleaved as the entries
    ''' appear.
    ''' </summary>
    Protected Sub EnregistrePaiement(ByVal IDUser As Integer)
        If Not Paiements Is Nothing Then
            Dim i As Integer
            For i = 0 To Paiements.GetUpperBound(0)
                Paiements(i).setAccesBD(dbAccess)

                ' For a Date, Nothing is the type's default value, so this test matches payments
                ' whose date was never set.
                If Paiements(i).DatePaiement = Nothing Then
                    'paiement supprimé
                    Paiements(i).del()
                Else
                    If Not Paiements(i).IDPaiement = 0 Then
                        'paiement modifié
                        Paiements(i).modify(IDUser)
                    Else
                        Paiements(i).save(IDFacture, IDUser)
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns True when any invoice already uses Numero. Unlike the check in modifyGeneralInfos,
    ''' it does not exclude the current IDFacture, which is why it fits only the insert path.
    ''' </summary>
    Private Function DejaPresent() As Boolean
        Dim _Result As Integer

        StringBuilder = New StringBuilder
        ' The statement returns 1 for a match, so a non-zero result means the number is taken.
        StringBuilder.Append("SELECT 1 FROM FACTURE WHERE FACTURE.NUMDOC = """).Append(Replace(Numero, """", """""")).Append("""")
        _Result = dbAccess.executeRequeteSelectUnique(StringBuilder.ToString)
        Return (_Result <> 0)
    End Function

End Class
