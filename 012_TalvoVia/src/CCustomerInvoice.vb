Imports System.Text
Imports AMS_DBTools
Imports PeldeRex

''' <summary>
''' Customer invoice built on CInvoice. It loads its lines from one of several origin queries:
''' customer orders, the RRQ and EXC flows, or lines already saved. It saves those lines together
''' with send records and links to the orders it bills. Callers set the database access with
''' setAccesBD before any method that queries.
''' </summary>
<Serializable()> _
Public Class CCustomerInvoice
    Inherits CInvoice

    ''' <summary>
    ''' One send record for the invoice. EnregistreInfosEnvoi writes it to INFOSENVOIFACTURE, and
    ''' getGeneralInfos sets NumVersion from the rows already stored.
    ''' </summary>
    <Serializable()> _
    Public Class SEnvoi
        ''' <summary>
        ''' Free text that is inserted between double quotes after each embedded double quote is
        ''' doubled.
        ''' </summary>
        Public Remarque As String
        ''' <summary>
        ''' Written exactly as held. getGeneralInfos sets it to the highest version already stored
        ''' for the invoice, or 0 when there is none.
        ''' </summary>
        Public NumVersion As Integer
        ''' <summary>
        ''' Acts as the switch for saving: when it is 0, EnregistreInfosEnvoi writes nothing.
        ''' </summary>
        Public IDOperateur As Integer
        ''' <summary>
        ''' Turned into the text codes FAX, MAIL, SITA or AUTR when the record is inserted.
        ''' </summary>
        Public Methode As CCustomerInvoice.MethodEnvoi
        ''' <summary>
        ''' Escaped the same way as Remarque before insertion.
        ''' </summary>
        Public Autre As String
        ''' <summary>
        ''' Concatenated into the INSERT as text, so its format follows the default Date-to-string
        ''' conversion.
        ''' </summary>
        Public DateEnvoi As Date
    End Class

    ''' <summary>
    ''' Pairs an integer return code with a list of identifiers.
    ''' </summary>
    <Serializable()> _
    Public Class CReturn
        Private m_codeRetour As Integer
        Private m_idsCaract As ArrayList

        Public Property CodeRetour() As Integer
            Get
                Return m_codeRetour
            End Get
            Set(ByVal value As Integer)
                m_codeRetour = value
            End Set
        End Property

        Public Property IdsCaract() As ArrayList
            Get
                Return m_idsCaract
            End Get
            Set(ByVal value As ArrayList)
                m_idsCaract = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Send channel. Its numeric values are also the values of SEnvoi.Methode.
    ''' </summary>
    Public Enum MethodEnvoi As Integer
        Fax = 0
        Mail = 1
        SITA = 2
        Autre = 3
    End Enum

    ''' <summary>
    ''' Result of getDefautCompensationInfos. When the order has no delivery it is returned with its
    ''' default values: not a distributor and a zero coefficient.
    ''' </summary>
    Public Structure sCompensationInfos
        Public isDistributor As Boolean
        Public coeffInvoice As Decimal
        Public optionCalculInvoice As eModeCompensation
    End Structure

    ''' <summary>
    ''' Shared send record that both save and modify pass to EnregistreInfosEnvoi.
    ''' </summary>
    Public InfosEnvoi As New CCustomerInvoice.SEnvoi
    ''' <summary>
    ''' Orders billed by this invoice. getListeCommande fills it and AjouteCommandes writes it back.
    ''' Each entry identifies its order through one of idCommande, idRep_CmdClient or
    ''' idExc_CmdClient, and the others stay 0.
    ''' </summary>
    Public m_InfosCommandes() As SCommande

    ''' <summary>
    ''' caracteristiques sur les lignes
    ''' </summary>
    Private m_dtsCaractLigne As DTS_LGNFACTURE_CARACT
    ''' <summary>
    ''' When this is Nothing, EnregistreCaractLignes returns Nothing and modify saves no line
    ''' characteristics.
    ''' </summary>
    Public Property DTSCaractLignes() As DTS_LGNFACTURE_CARACT
        Get
            Return Me.m_dtsCaractLigne
        End Get
        Set(ByVal value As DTS_LGNFACTURE_CARACT)
            Me.m_dtsCaractLigne = value
        End Set
    End Property

#Region "Etat"

    ''' <summary>
    ''' Loads the billing state report for one site, period and currency through the grid descriptor
    ''' GRID_GET_ETAT_FACTURATION. The arguments go in as a comma-separated parameter string.
    ''' </summary>
    Friend Function getEtatFacturation(ByVal idSite As Integer, ByVal dateFrom As DateTime, ByVal dateTo As DateTime, ByVal idDevise As Integer) As dts_etatFacturation

        Dim etatAdapter As New CDataSetAdapter(CGridDescriptor_MISC.GRID_GET_ETAT_FACTURATION, Me.dbAccess, CAllGridDescriptor.GetInstance(), Nothing)

        Dim requeteFiltre As String
        ' The dates are quoted and formatted by String.Format with the current culture. For
        ' example, site 5 and currency 2 give " 5, '<dateFrom>', '<dateTo>', 2 ".
        requeteFiltre = String.Format(" {0}, '{1}', '{2}', {3} ", _
                                        idSite, dateFrom, dateTo, idDevise)

        Dim dts As New dts_etatFacturation

        ' The empty second argument means no row filter, so only the parameter string restricts
        ' the result.
        etatAdapter.load(dts.TBL_GET_ETAT_FACTURATION, "", requeteFiltre)

        Return dts

    End Function

#End Region

    ''' <summary>
    ''' Récupère les infos sur la compensation par défaut
    ''' </summary>
    Public Function getDefautCompensationInfos(ByVal idReq As Integer) As sCompensationInfos

        ' Finds one delivery (exp row) belonging to the order idReq. The query has no ORDER BY, so
        ' when there are several deliveries it does not fix which one is returned.
        Dim strRequete As String = "select top 1 idexp from exp where idcmdclient = " & idReq
        Dim idDelivery As Integer = CInt(Me.dbAccess.executeRequeteSelectUnique(strRequete))
        ' A result of 0 is treated as "no delivery". The method then returns a default structure
        ' instead of asking CDelivery.
        If idDelivery = 0 Then
            getDefautCompensationInfos = New sCompensationInfos
            getDefautCompensationInfos.isDistributor = False
            Exit Function
        End If

        ' CDelivery receives the same connection before it computes the defaults from the delivery
        ' it found.
        Dim cmdDelivery As New CDelivery
        cmdDelivery.setAccesBD(Me.dbAccess)
        getDefautCompensationInfos = cmdDelivery.getDefautCompensationInfos(idDelivery)

    End Function

    ''' <param name="spmDistribution">Type de distribution de SPM (TGA sinon rubbercasing)</param>
    ''' <param name="isCmdFromDistributor">Si le client a passé une commande à un distributeur qui est servi par la CNC</param>
    ''' <remarks>Le montant Total HT d'une commande à facturer dépend du type de distributio que votre société réalise</remarks>
    Public Shared Function getMontantTotalHT(ByVal spmDistribution As eSPM_Distribution, ByVal isCmdFromDistributor As Boolean, _
                                            ByVal prixTotalParts As Decimal, ByVal prixTotalFrais As Decimal, _
                                            ByVal coeff As Decimal, ByVal optionCalculInvoice As eOptionCalculInvoice) As Decimal


        ' Worked example with parts 100, fees 20 and coeff 0.1. It gives 110 for costPlus, 108 for
        ' profit, about 109.09 for economic, and 120 when the order is not from a distributor or
        ' the distribution is not TGA.
        Dim part As Decimal = prixTotalParts
        Dim frais As Decimal = prixTotalFrais

        Dim totalHT As Decimal = part + frais

        ' Only TGA distribution of an order placed through a distributor adjusts the total. Every
        ' other case returns parts plus fees unchanged.
        If spmDistribution = eSPM_Distribution.TGA Then

            If Not isCmdFromDistributor Then
                Return totalHT
            End If

            Select Case optionCalculInvoice

                Case eOptionCalculInvoice.costPlus

                    ' Takes the coefficient as a share of the parts only; the fees are left whole.
                    Return totalHT - coeff * part

                Case eOptionCalculInvoice.profit

                    ' Takes the coefficient as a share of the whole total.
                    Return totalHT * (1 - coeff)

                Case eOptionCalculInvoice.economic

                    ' Treats the total as already marked up by coeff and divides the markup out. A
                    ' coeff of -1 would divide by zero.
                    Return totalHT / (1 + coeff)

                Case Else
                    ' Any option value not listed above stops the calculation instead of returning
                    ' an amount.
                    Throw New System.Exception("CCustomerInvoice.CalculMontantTotalHT : optionCalculInvoice '" & optionCalculInvoice & "' non géré.")
            End Select

        Else
            'rubber casing
            Return part + frais
        End If


    End Function

    ''' <summary>
    ''' Rewrites the invoice-to-order link table for the orders in m_InfosCommandes. The first entry
    ''' decides everything: which table is cleared, and through iLastCmd, which insert branch every
    ''' entry takes. For example, entries [order 12, order 15] delete the invoice's CMDINFACTURE
    ''' rows and then insert two rows. When the array is Nothing the existing links are kept; when
    ''' it is empty, nothing is deleted or inserted.
    ''' </summary>
    Private Sub AjouteCommandes(ByVal IDUser As Integer)
        If m_InfosCommandes Is Nothing Then Exit Sub
        Dim iLastCmd As Integer
        'Effaçement des commandes 
        Dim requeteEff As String = String.Empty
        ' An empty array has upper bound -1, so the loop does not run.
        For i As Integer = 0 To m_InfosCommandes.GetUpperBound(0)
            ' Only one of the three link tables is cleared, the one matching the first entry's
            ' kind. An entry with no identifier at all raises an exception before anything is
            ' deleted.
            If i = 0 Then
                iLastCmd = m_InfosCommandes(i).idCommande
                If iLastCmd <> 0 Then
                    dbAccess.executeRequeteAction("DELETE FROM CMDINFACTURE WHERE IDFACTURE=" & IDFacture)
                Else
                    If m_InfosCommandes(i).idRep_CmdClient > 0 Then
                        dbAccess.executeRequeteAction("DELETE FROM rep_CMDINFACTURE WHERE IDFACTURE=" & IDFacture)
                    Else
                        If m_InfosCommandes(i).idExc_CmdClient > 0 Then
                            dbAccess.executeRequeteAction("delete from exc_cmdinfacture where idfacture=" & IDFacture)
                        Else
                            Throw New Exception("CCustomerInvoice.AjouteCommandes : type de facture inconnu")
                        End If
                    End If
                End If
            End If

            Dim requete As New StringBuilder

            ' iLastCmd keeps the first entry's idCommande. When it is positive, every entry is
            ' inserted into CMDINFACTURE using that entry's own idCommande.
            If iLastCmd > 0 Then
                requete.Append("INSERT INTO CMDINFACTURE(IDFACTURE, IDCMD, [USER], [DATE]) VALUES(")
                requete.Append(IDFacture).Append(", ")
                requete.Append(m_InfosCommandes(i).idCommande).Append(", ")
            Else
                If m_InfosCommandes(i).idRep_CmdClient > 0 Then
                    requete.Append("insert into rep_cmdinfacture (idfacture, idrep_cmdclient, [user], [date]) values (")
                    requete.Append(IDFacture).Append(", ")
                    requete.Append(m_InfosCommandes(i).idRep_CmdClient).Append(", ")
                Else
                    If m_InfosCommandes(i).idExc_CmdClient > 0 Then
                        requete.Append("insert into exc_cmdinfacture (idfacture, idexc_cmdclient, [user], [date]) values (")
                        requete.Append(IDFacture).Append(", ")
                        requete.Append(m_InfosCommandes(i).idExc_CmdClient).Append(", ")
                    Else
                        ' Raised while inserting. Rows already written in earlier iterations stay
                        ' in place.
                        Throw New Exception("CCustomerInvoice.AjouteCommandes : type de facture inconnu")
                    End If
                End If
            End If

            ' The user id and the current time close each VALUES list. The time is written as text
            ' in double quotes, the same way EnregistreInfosEnvoi writes its dates.
            requete.Append(IDUser).Append(", """)
            requete.Append(Date.Now).Append(""")")

            ' Runs one statement per entry.
            dbAccess.executeRequeteAction(requete.ToString)

        Next i

    End Sub

    ''' <summary>
    ''' Récupère la liste des commandes du client
    ''' </summary>
    Public Sub getListeCommande()
        ' Merges with UNION the orders linked to this invoice from the three link tables, tagging
        ' each branch with iscmd 0, 1 or 2. The second and third branches fill the extra columns
        ' with constants so the columns line up by position.
        Dim requete As String = "select cmdclient.idcmdclient as id, cmdclient.numdoc, cmdclient.refclient, 0 as iscmd " _
                              & ",cmdclient.idsite ,cmdfour.Dropshipment as DS, tiers.CODE as OUTLET " _
                              & ",CAST(case when isnull((select top 1 idlgnorigine from lgncmdclient where idcmdclient=cmdclient.idcmdclient),0)=0 then 0 else 1 end as BIT) as FLAGINTERSITE " _
                              & "from facture inner join cmdinfacture on cmdinfacture.idfacture = facture.idfacture inner join cmdclient on cmdclient.idcmdclient = cmdinfacture.idcmd " _
                              & "left join lgncmdclient on cmdclient.idcmdclient = lgncmdclient.idcmdclient " _
                              & "left join lgncmdfour on lgncmdclient.idlgnorigine = lgncmdfour.idlgncmdclient " _
                              & "left join cmdfour on lgncmdfour.idcmdfour=cmdfour.idcmdfour left join tiers on cmdclient.idsite = tiers.idtiers where facture.idfacture = " & IDFacture

        ' UNION rather than UNION ALL removes identical rows. Duplicates produced by the
        ' order-line joins therefore collapse unless their DS or OUTLET values differ.
        requete = requete & "union select rep_cmdclient.id, rep_cmdclient.numdoc, rep_cmdclient.refclient, 1 as iscmd ,0 as idsite ,0 as DS, '' as OUTLET ,0 as FLAGINTERSITE from facture inner join rep_cmdinfacture on rep_cmdinfacture.idfacture = facture.idfacture inner join rep_cmdclient on rep_cmdclient.id = rep_cmdinfacture.idrep_cmdclient where facture.idfacture = " & IDFacture

        requete = requete & "union select exc_cmdclient.id, exc_cmdclient.numdoc, exc_cmdclient.refcustomer as refclient, 2 as iscmd ,0 as idsite ,0 as DS, '' as OUTLET ,0 as FLAGINTERSITE from facture inner join exc_cmdinfacture on exc_cmdinfacture.idfacture = facture.idfacture inner join exc_cmdclient on exc_cmdclient.id = exc_cmdinfacture.idexc_cmdclient where facture.idfacture = " & IDFacture

        Dim dts As DataSet = Me.dbAccess.executeRequeteSelect(requete)
        Dim conv As New CConvert
        ' Anything but exactly one result table is reported as a query failure.
        If dts Is Nothing OrElse dts.Tables.Count <> 1 Then _
            Throw New Exception("Bug dans CCustomerInvoice.getListeCommande: échec de la requete SQL!")

        Dim forQueryIdOrigine As DataSet = Nothing

        ' The origin lookup runs only when at least one returned order has intersite lines.
        Dim hasIntersite As Boolean = False
        For Each rowCmd As DataRow In dts.Tables(0).Rows
            If conv.ConvertDBNull(rowCmd("FLAGINTERSITE"), 0) Then hasIntersite = True
        Next

        If hasIntersite Then
            ' Takes a single origin row for the whole invoice. That one row is copied into every
            ' intersite entry below.
            Dim requeteQueryIdOrigine As String = "select top 1 VCMDCLIENT_ORIGINE.* from CMDINFACTURE left join VCMDCLIENT_ORIGINE on VCMDCLIENT_ORIGINE.idcmdclient=CMDINFACTURE.idcmd where CMDINFACTURE.idfacture = " & IDFacture
            forQueryIdOrigine = Me.dbAccess.executeRequeteSelect(requeteQueryIdOrigine)
        End If

        Dim nbCmds As Integer = dts.Tables(0).Rows.Count
        ' Zero rows give upper bound -1, an empty array, so AjouteCommandes later inserts nothing.
        ReDim m_InfosCommandes(nbCmds - 1)

        For i As Integer = 0 To nbCmds - 1
            ' Resets the structure to its default values before the fields for its kind are
            ' filled.
            m_InfosCommandes(i) = Nothing

            ' The discriminator added by the query: 0 for customer orders, 1 for the rep branch, 2
            ' for the exc branch.
            Dim iscmd As Integer = CInt(dts.Tables(0).Rows(i)("iscmd"))
            If iscmd = 0 Then

                m_InfosCommandes(i).idCommande = conv.ConvertDBNull(dts.Tables(0).Rows(i)("ID"), 0)
                m_InfosCommandes(i).NumCommande = conv.ConvertDBNull(dts.Tables(0).Rows(i)("NUMDOC"), "")
                m_InfosCommandes(i).flgDS = conv.ConvertDBNull(dts.Tables(0).Rows(i)("DS"), 0)
                m_InfosCommandes(i).flgIntersite = conv.ConvertDBNull(dts.Tables(0).Rows(i)("FLAGINTERSITE"), 0)
                m_InfosCommandes(i).idRep_CmdClient = 0
                m_InfosCommandes(i).RefClient = conv.ConvertDBNull(dts.Tables(0).Rows(i)("REFCLIENT"), "")
                m_InfosCommandes(i).idSite = conv.ConvertDBNull(dts.Tables(0).Rows(i)("IDSITE"), "")
                m_InfosCommandes(i).RefOutlet = conv.ConvertDBNull(dts.Tables(0).Rows(i)("OUTLET"), "")

                ' flgIntersite comes from the same rows that set hasIntersite, so
                ' forQueryIdOrigine has been loaded whenever this branch runs.
                If m_InfosCommandes(i).flgIntersite Then
                    m_InfosCommandes(i).idClient_Origine = conv.ConvertDBNull(forQueryIdOrigine.Tables(0).Rows(0)("IDCLIENT_ORIGINE"), "")
                    m_InfosCommandes(i).idSite_Origine = conv.ConvertDBNull(forQueryIdOrigine.Tables(0).Rows(0)("IDCLIENT"), "")
                    m_InfosCommandes(i).NomClient_origine = conv.ConvertDBNull(forQueryIdOrigine.Tables(0).Rows(0)("NOM_ORIGINE"), "")
                End If

            Else
                If iscmd = 1 Then
                    ' Only the rep identifier, number and reference are filled. The site, outlet
                    ' and flags keep their defaults.
                    m_InfosCommandes(i).idRep_CmdClient = conv.ConvertDBNull(dts.Tables(0).Rows(i)("ID"), 0)
                    m_InfosCommandes(i).idCommande = 0
                    m_InfosCommandes(i).NumCommande = conv.ConvertDBNull(dts.Tables(0).Rows(i)("NUMDOC"), "")
                    m_InfosCommandes(i).RefClient = conv.ConvertDBNull(dts.Tables(0).Rows(i)("REFCLIENT"), "")
                Else
                    If iscmd = 2 Then
                        m_InfosCommandes(i).idExc_CmdClient = conv.ConvertDBNull(dts.Tables(0).Rows(i)("ID"), 0)
                        m_InfosCommandes(i).idCommande = 0
                        m_InfosCommandes(i).NumCommande = conv.ConvertDBNull(dts.Tables(0).Rows(i)("NUMDOC"), "")
                        m_InfosCommandes(i).RefClient = conv.ConvertDBNull(dts.Tables(0).Rows(i)("REFCLIENT"), "")
                    Else
                        ' Unreachable with the three-branch query above unless a new branch with
                        ' another iscmd value is added.
                        Throw New Exception("CCustomerInvoice.GetListeCommande : type de facture inconnu")
                    End If
                End If
            End If
        Next i

    End Sub


#Region "Liste des FACTUREs de COMMANDEs Clients"


    ''' <summary>
    ''' Loads the CNC list view with the adapter's filtering type set to SansFiltre. It applies the
    ''' chosen blocking mode and returns the adapter together with the filled dataset.
    ''' </summary>
    Friend Function getListeCNC(ByVal modeloading As eModeLoading, Optional ByVal ligneFiltre As IList(Of DataRow) = Nothing, Optional ByVal filtreManuel As String = "") As CListResult


        Dim invoiceAdapter As New CDataSetAdapter(CGridDescriptor_MISC.GRID_LIST_CNC, Me.dbAccess, CAllGridDescriptor.GetInstance(), CDataSetAdapter.ETypeFiltrage.SansFiltre)
        invoiceAdapter.setBlockingMode(modeloading)
        Dim dtsProjet As New dts_listeCNC

        invoiceAdapter.load(dtsProjet.TBL_VLIST_CNC, ligneFiltre, filtreManuel)

        Return CListResult.GetListResult(invoiceAdapter, dtsProjet)

    End Function
#End Region

    ''' <summary>
    ''' Récupère la listes des factures clients
    ''' </summary>
    Friend Function getListe(ByVal modeloading As eModeLoading, Optional ByVal ligneFiltre As IList(Of DataRow) = Nothing, Optional ByVal filtreManuel As String = "") As CListResult


        ' Same pattern as getListeCNC, applied to the customer invoice list view.
        Dim invoiceAdapter As New CDataSetAdapter(CGridDescriptor_MISC.GRID_LIST_FACTURES, Me.dbAccess, CAllGridDescriptor.GetInstance)
        invoiceAdapter.setBlockingMode(modeloading)
        Dim dtsProjet As New dts_listeFactureClient

        invoiceAdapter.load(dtsProjet.TBL_VLISTE_FACTURECLIENT, ligneFiltre, filtreManuel)

        Return CListResult.GetListResult(invoiceAdapter, dtsProjet)

    End Function
    ''' <summary>
    ''' Older list query built by Tool.CreerRequeteFiltre. IDTYPEFACTURE 1 selects invoices and 3
    ''' selects credit notes, matching the type that save passes to saveGeneralInfos.
    ''' </summary>
    Public Function getListe(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean, ByVal isCN As Boolean) As DataSet
        ' Tool must receive the connection before it builds the query.
        Tool.setAccesBD(Me.dbAccess)
        If Not isCN Then
            getListe = Me.dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, _
                               "FACTURE.DATEDEBUTECH,FACTURE.IDFACTURE, FACTURE.IDSTATUT", _
            "FROM FACTURE LEFT JOIN TIERS ON FACTURE.IDTIERS = TIERS.IDTIERS LEFT JOIN STATUT " & _
            "ON FACTURE.IDSTATUT = STATUT.IDSTATUT LEFT JOIN BANETTE ON FACTURE.IDBANETTE = " & _
            "BANETTE.IDBANETTE", Filtre, _
            "WHERE FACTURE.IDTYPEFACTURE = 1", _
            True, DisplayAll, _
            "", "", _
            "", ""))

        Else
            Return Me.dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, _
                               "FACTURE.DATEDEBUTECH,FACTURE.IDFACTURE, FACTURE.IDSTATUT", _
            "FROM FACTURE LEFT JOIN TIERS ON FACTURE.IDTIERS = TIERS.IDTIERS LEFT JOIN STATUT " & _
           "ON FACTURE.IDSTATUT = STATUT.IDSTATUT LEFT JOIN BANETTE ON FACTURE.IDBANETTE = " & _
           "BANETTE.IDBANETTE", Filtre, _
           "WHERE FACTURE.IDTYPEFACTURE = 3", _
           True, DisplayAll, _
           "", "", _
           "", ""))
        End If
    End Function


    ''' <summary>
    ''' Loads a full invoice. The general information comes first because getInfosLignes and
    ''' getListeCommande select by IDFacture, and getInfosLignes also branches on idTypeDoc.
    ''' </summary>
    Public Sub getGeneralInfos(ByVal Spread As String, ByVal IDUser As Integer, ByVal isCN As Boolean)
        getInfosGeneral(Spread, IDUser)
        getInfosLignes(Spread, IDUser, isCN)
        getListeCommande()
        ' MAX returns NULL when nothing has been sent yet, and ConvertDBNull turns that into
        ' version 0.
        Me.InfosEnvoi.NumVersion = ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT MAX(NUMVERSION) FROM INFOSENVOIFACTURE WHERE IDFACTURE = " & IDFacture), 0)
    End Sub

    ''' <summary>
    ''' Builds new, unsaved invoice lines from a customer order and delivery. Each line leaves with
    ''' IDLigne 0, so EnregistreLignes inserts it.
    ''' </summary>
    Public Sub getInfosLignesCmd(ByVal IDCmdClient As Integer, ByVal IDExpedition As Integer, ByVal Spread As String, ByVal IDUser As Integer)
        Dim oLigneInvoice As New CLigneInvoice
        oLigneInvoice.setAccesBD(Me.dbAccess)
        Dim dts As DataSet = oLigneInvoice.getListeCmdClient(IDCmdClient, IDExpedition, Spread, IDUser)
        If dts.Tables(0).Rows.Count > 0 Then
            ' When the query returns no rows, Lignes is left as it was instead of being emptied.
            ReDim Me.Lignes(dts.Tables(0).Rows.Count - 1)

            ' Read once for the order's customer. Option 2 stamps every line with the current
            ' time; any other value keeps the date from the row.
            Dim intExchangeRateDateOption As Integer = CInt(dbAccess.executeRequeteSelectUnique("SELECT EXCHANGERATEDATEOPTION FROM INFOSCLIENT INNER JOIN CMDCLIENT ON CMDCLIENT.IDCLIENT = INFOSCLIENT.IDTIERS WHERE CMDCLIENT.IDCMDCLIENT=" & CStr(IDCmdClient)))
            For j As Integer = 0 To dts.Tables(0).Rows.Count - 1
                Me.Lignes(j) = New CLigneInvoice
                Me.Lignes(j).setAccesBD(Me.dbAccess)
                Me.Lignes(j).Condition = ConvertDBNull(dts.Tables(0).Rows(j)("COND"), "")
                Me.Lignes(j).Description = ConvertDBNull(dts.Tables(0).Rows(j)("DESCRIPTION"), "")
                Me.Lignes(j).IDCond = ConvertDBNull(dts.Tables(0).Rows(j)("IDCOND"), 0)
                Me.Lignes(j).IDDevise = ConvertDBNull(dts.Tables(0).Rows(j)("IDDEVISEV"), 0)
                Me.Lignes(j).IDLigneMouvement = ConvertDBNull(dts.Tables(0).Rows(j)("IDLGNS"), 0)
                Me.Lignes(j).IDPN = ConvertDBNull(dts.Tables(0).Rows(j)("IDREF"), 0)
                Me.Lignes(j).IDCommande = ConvertDBNull(dts.Tables(0).Rows(j)("IDCMDCLIENT"), 0)
                Me.Lignes(j).IDUOM = ConvertDBNull(dts.Tables(0).Rows(j)("IDUOM"), 0)
                Me.Lignes(j).NumeroMouvement = ConvertDBNull(dts.Tables(0).Rows(j)("EXP"), "")
                Me.Lignes(j).PN = ConvertDBNull(dts.Tables(0).Rows(j)("PN"), "")
                Me.Lignes(j).PrixUnitaire = ConvertDBNull(dts.Tables(0).Rows(j)("PRIXUNITV"), 0)
                ' Overwritten further down by the prixremise column, which is the value that
                ' stays.
                Me.Lignes(j).PrixUnitaireRemise = ConvertDBNull(dts.Tables(0).Rows(j)("PRIXUNITV"), 0)
                Me.Lignes(j).IduomV = ConvertDBNull(dts.Tables(0).Rows(j)("IDUOMV"), 0)
                Me.Lignes(j).QteTotale = ConvertDBNull(dts.Tables(0).Rows(j)("QTETOTALE"), 0)
                Me.Lignes(j).QteRestante = ConvertDBNull(dts.Tables(0).Rows(j)("QTERESTANTE"), 0)
                Me.Lignes(j).Qte = ConvertDBNull(dts.Tables(0).Rows(j)("QTE"), 0)
                Me.Lignes(j).IDUOMBase = ConvertDBNull(dts.Tables(0).Rows(j)("IDUOMBASE"), 0)
                Me.Lignes(j).SN = ConvertDBNull(dts.Tables(0).Rows(j)("SN"), "")
                Me.Lignes(j).BN = ConvertDBNull(dts.Tables(0).Rows(j)("BN"), "")
                Me.Lignes(j).DateFab = ConvertDBNull(dts.Tables(0).Rows(j)("DATEFAB"), Nothing)
                Me.Lignes(j).DatePeremption = ConvertDBNull(dts.Tables(0).Rows(j)("DATEPEREMPTION"), Nothing)
                Me.Lignes(j).DateSortie = ConvertDBNull(dts.Tables(0).Rows(j)("DATESORTIE"), Nothing)
                Me.Lignes(j).DropShipment = ConvertDBNull(dts.Tables(0).Rows(j)("DROPSHIPMENT"), False)
                ' CInt fails on a null Item here, whereas getInfosLignes falls back to 1.
                Me.Lignes(j).m_Item = CInt(dts.Tables(0).Rows(j)("Item"))
                Me.lignes(j).PrixUnitaireRemise = ConvertDBNull(dts.Tables(0).Rows(j)("prixremise"), 0)

                Me.Lignes(j).Rang = j

                If (intExchangeRateDateOption = 2) Then
                    Me.Lignes(j).m_ExchangeRateDate = DateTime.Now
                Else
                    ' Assigned without a DBNull conversion.
                    Me.Lignes(j).m_ExchangeRateDate = dts.Tables(0).Rows(j)("EXCHANGERATEDATE")
                End If

                Me.Lignes(j).getUOM()
                ' IDLigne temporarily holds the movement line id so getCertifications reads the
                ' certifications of the source line. It is set back to 0 afterwards so the line is
                ' still saved as new.
                Me.Lignes(j).IDLigne = Me.Lignes(j).IDLigneMouvement
                Me.Lignes(j).getCertifications()

                Me.Lignes(j).IDLigne = 0


            Next j
        End If
    End Sub


    ''' <summary>
    ''' Récupère les informations lignes de la facture client
    ''' </summary>
    Public Sub getInfosLignes(ByVal Spread As String, ByVal IDUser As Integer, ByVal isCN As Boolean)
        ' Loads the saved lines of the invoice. idTypeDoc picks the query: 0 or 1 standard, 2 RRQ,
        ' 3 EXC. Type 4 returns with Lignes untouched, and any other value raises an exception.
        Dim dts As DataSet
        Dim i As Integer

        Dim oLigneInvoice As New CLigneInvoice
        oLigneInvoice.setAccesBD(Me.dbAccess)
        If idTypeDoc = 0 Or idTypeDoc = 1 Then
            dts = oLigneInvoice.getListeLigneFactureClient(IDFacture, Spread, IDUser, isCN)
        ElseIf idTypeDoc = 2 Then
            dts = oLigneInvoice.getListeLigneFactureClientRRQ(IDFacture)
        ElseIf idTypeDoc = 3 Then
            dts = oLigneInvoice.getListeLigneFactureClientEXC(IDFacture)
        ElseIf idTypeDoc = 4 Then
            Exit Sub
        Else
            Throw New Exception("CCustomerInvoice.getInfosLignes : idtypedoc '" & idTypeDoc & "' non géré.")
        End If

        ' No rows leaves any previous Lignes in place.
        If dts.Tables(0).Rows.Count > 0 Then
            ReDim Me.Lignes(dts.Tables(0).Rows.Count - 1)

            For i = 0 To dts.Tables(0).Rows.Count - 1
                Me.Lignes(i) = New CLigneInvoice
                Me.Lignes(i).setAccesBD(Me.dbAccess)
                Me.Lignes(i).IDLigne = ConvertDBNull(dts.Tables(0).Rows(i)("IDLGNFACTURE"), 0)
                Me.Lignes(i).IDPN = ConvertDBNull(dts.Tables(0).Rows(i)("IDREF"), 0)
                Me.Lignes(i).IDCond = ConvertDBNull(dts.Tables(0).Rows(i)("IDCOND"), 0)
                Me.Lignes(i).IDUOM = ConvertDBNull(dts.Tables(0).Rows(i)("IDUOM"), 0)
                Me.Lignes(i).IDDevise = ConvertDBNull(dts.Tables(0).Rows(i)("IDDEVISE"), 0)
                Me.Lignes(i).IDLigneMouvement = ConvertDBNull(dts.Tables(0).Rows(i)("IDLGNS"), 0)
                Me.Lignes(i).Rang = ConvertDBNull(dts.Tables(0).Rows(i)("RANG"), 0)
                Me.Lignes(i).IDUOMBase = ConvertDBNull(dts.Tables(0).Rows(i)("IDUOMBASE"), 0)

                ' Type 3 leaves IDCommande at its default, because neither column is read for it.
                If idTypeDoc = 0 Or idTypeDoc = 1 Then
                    Me.Lignes(i).IDCommande = ConvertDBNull(dts.Tables(0).Rows(i)("IDCMDCLIENT"), 0)
                ElseIf idTypeDoc = 2 Then
                    Me.Lignes(i).IDCommande = ConvertDBNull(dts.Tables(0).Rows(i)("ID"), 0)
                End If

                Me.Lignes(i).DropShipment = ConvertDBNull(dts.Tables(0).Rows(i)("DROPSHIPMENT"), False)

                Me.Lignes(i).m_SelectionCreditNote = ConvertDBNull(dts.Tables(0).Rows(i)("SELECTIONCREDITNOTE"), False)

                Me.Lignes(i).m_idlgnfactureorigine = ConvertDBNull(dts.Tables(0).Rows(i)("IDLGNFACTUREORIGINE"), Nothing)

                ' Which optional columns exist depends on the query that answered, so each one is
                ' checked before it is read.
                If dts.Tables(0).Columns.Contains("PN") Then Me.Lignes(i).PN = ConvertDBNull(dts.Tables(0).Rows(i)("PN"), "")
                If dts.Tables(0).Columns.Contains("DESCRIPTION") Then Me.Lignes(i).Description = ConvertDBNull(dts.Tables(0).Rows(i)("DESCRIPTION"), "")
                If dts.Tables(0).Columns.Contains("COND") Then Me.Lignes(i).Condition = ConvertDBNull(dts.Tables(0).Rows(i)("COND"), "")
                If dts.Tables(0).Columns.Contains("QTE") Then Me.Lignes(i).Qte = ConvertDBNull(dts.Tables(0).Rows(i)("QTE"), 0)
                If dts.Tables(0).Columns.Contains("PRIXUNIT") Then Me.Lignes(i).PrixUnitaire = ConvertDBNull(dts.Tables(0).Rows(i)("PRIXUNIT"), 0)
                If dts.Tables(0).Columns.Contains("PRIXREMISE") Then Me.Lignes(i).PrixUnitaireRemise = ConvertDBNull(dts.Tables(0).Rows(i)("PRIXREMISE"), 0)
                If dts.Tables(0).Columns.Contains("EXP") Then Me.Lignes(i).NumeroMouvement = ConvertDBNull(dts.Tables(0).Rows(i)("EXP"), "")
                If dts.Tables(0).Columns.Contains("QTETOTALE") Then Me.Lignes(i).QteTotale = ConvertDBNull(dts.Tables(0).Rows(i)("QTETOTALE"), 0)
                ' Adds the line's base quantity to the remaining quantity: QTERESTANTE 3 and
                ' QTEUOMBASE 2 give 5. QTEUOMBASE must be present whenever QTERESTANTE is.
                If dts.Tables(0).Columns.Contains("QTERESTANTE") Then Me.Lignes(i).QteRestante = ConvertDBNull(dts.Tables(0).Rows(i)("QTERESTANTE"), 0) + ConvertDBNull(dts.Tables(0).Rows(i)("QTEUOMBASE"), 0)
                If dts.Tables(0).Columns.Contains("SN") Then Me.Lignes(i).SN = ConvertDBNull(dts.Tables(0).Rows(i)("SN"), "")
                If dts.Tables(0).Columns.Contains("BN") Then Me.Lignes(i).BN = ConvertDBNull(dts.Tables(0).Rows(i)("BN"), "")
                If dts.Tables(0).Columns.Contains("DATEFAB") Then Me.Lignes(i).DateFab = ConvertDBNull(dts.Tables(0).Rows(i)("DATEFAB"), Nothing)
                If dts.Tables(0).Columns.Contains("DATEPEREMPTION") Then Me.Lignes(i).DatePeremption = ConvertDBNull(dts.Tables(0).Rows(i)("DATEPEREMPTION"), Nothing)
                If dts.Tables(0).Columns.Contains("DATESORTIE") Then Me.Lignes(i).DateSortie = ConvertDBNull(dts.Tables(0).Rows(i)("DATESORTIE"), Nothing)

                Me.Lignes(i).m_ExchangeRateDate = ConvertDBNull(dts.Tables(0).Rows(i)("EXCHANGERATEDATE"), Nothing)

                ' Lines with no Item value get item number 1.
                Me.Lignes(i).m_Item = ConvertDBNull(dts.Tables(0).Rows(i)("Item"), 1)

                ' These run with IDLigne set to the saved line id, so units, fees and
                ' certifications come from the saved line.
                Me.Lignes(i).getUOM()
                Me.Lignes(i).getFrais(True)
                Me.Lignes(i).getCertifications()

            Next i

        End If

        dts = Nothing

    End Sub

#Region "Sauvegarde"
    ''' <summary>
    ''' Creates the invoice. The general record is written first because the lines, send record and
    ''' order links all use the IDFacture it produces. A credit note is saved with type 3; a plain
    ''' invoice first looks up its site's default format and is saved with type 1.
    ''' </summary>
    Public Function save(ByVal IDUser As Integer, Optional ByVal checkIfDuplicateName As Boolean = True) As Integer
        If m_isCN Then
            saveGeneralInfos(IDUser, 3, checkIfDuplicateName)
        Else
            ' IDFormat becomes 0 when the site has no default format of either kind.
            IDFormat = ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT FORMAT.IDFORMAT FROM FORMAT LEFT JOIN SOUSTYPEDOC ON FORMAT.IDSOUSTYPEDOC = SOUSTYPEDOC.IDSOUSTYPEDOC LEFT JOIN TYPEDOC ON FORMAT.IDTYPEDOC = TYPEDOC.IDTYPEDOC WHERE IDSITE = " & IDSite & " AND DEFAUT = 1 AND (SOUSTYPEDOC.LIBELLE = 'BD_CustomerInvoice' OR (FORMAT.IDSOUSTYPEDOC = -1 AND TYPEDOC.LIBELLE = 'BD_Order'))"), 0)
            saveGeneralInfos(IDUser, 1, checkIfDuplicateName)
        End If
        EnregistreLignes(IDUser)
        EnregistreInfosEnvoi(Me.InfosEnvoi, IDFacture)
        AjouteCommandes(IDUser)

        Return Me.IDFacture

    End Function

    ''' <summary>
    ''' Updates an existing invoice in the same order of steps as save, plus the line
    ''' characteristics. It returns the adapter results of that characteristics save, or Nothing
    ''' when DTSCaractLignes is not set.
    ''' </summary>
    Public Function modify(ByVal IDUser As Integer) As ArrayList
        modifyGeneralInfos(IDUser)
        EnregistreLignes(IDUser)
        Dim res = EnregistreCaractLignes(IDUser)
        EnregistreInfosEnvoi(Me.InfosEnvoi, IDFacture)
        AjouteCommandes(IDUser)

        Return res

    End Function
#End Region

#Region "Suppression"
    Public Function del() As ArrayList
        ' Only the general record is deleted by this call.
        delGeneralInfos()

    End Function
#End Region

    ''' <summary>
    ''' Each line goes one way: IDPN 0 deletes it, a nonzero IDLigne updates it, and otherwise it is
    ''' inserted under IDFacture. IDFacture must already be set, which save guarantees by calling
    ''' saveGeneralInfos first.
    ''' </summary>
    Private Sub EnregistreLignes(ByVal IDUser As Integer)
        Dim i As Integer

        If Not Me.Lignes Is Nothing Then
            For i = 0 To Me.Lignes.GetUpperBound(0)
                Me.Lignes(i).setAccesBD(Me.dbAccess)
                If Me.Lignes(i).IDPN = 0 Then
                    Me.Lignes(i).del()
                Else
                    If Me.Lignes(i).IDLigne <> 0 Then
                        Me.Lignes(i).modify(IDUser, False)
                    Else
                        Me.Lignes(i).save(Me.IDFacture, IDUser, False)
                    End If
                End If
            Next i
        End If
    End Sub
    ''' <summary>
    ''' Inserts one send record under the next IDENVOI from Tool.getFirstID. Nothing is written when
    ''' IDOperateur is 0.
    ''' </summary>
    Public Sub EnregistreInfosEnvoi(ByVal InfosEnvoi As CCustomerInvoice.SEnvoi, ByVal IDFacture As Integer)
        Dim IDEnvoi As Integer
        Dim Methode As String

        If InfosEnvoi.IDOperateur <> 0 Then
            ' A value outside the enum leaves Methode as Nothing, which the concatenation writes
            ' as an empty string.
            Select Case InfosEnvoi.Methode
                Case CCustomerInvoice.MethodEnvoi.Autre
                    Methode = "AUTR"

                Case CCustomerInvoice.MethodEnvoi.Fax
                    Methode = "FAX"

                Case CCustomerInvoice.MethodEnvoi.Mail
                    Methode = "MAIL"

                Case CCustomerInvoice.MethodEnvoi.SITA
                    Methode = "SITA"
            End Select

            Tool.setAccesBD(Me.dbAccess)
            ' Tool must have the connection before it can compute the next identifier.
            IDEnvoi = Tool.getFirstID("INFOSENVOIFACTURE", "IDENVOI")

            dbAccess.executeRequeteAction("INSERT INTO INFOSENVOIFACTURE(IDENVOI, IDFACTURE, IDOPERATEUR, METHODE, " & _
                                  "AUTRE, DATEENVOI, REMARQUE, NUMVERSION) VALUES(" & IDEnvoi & ", " & _
                                  IDFacture & ", " & InfosEnvoi.IDOperateur & ", """ & _
                                  Methode & """, """ & Replace(InfosEnvoi.Autre, """", """""") & """, """ & _
                                  InfosEnvoi.DateEnvoi & """, """ & Replace(InfosEnvoi.Remarque, """", """""") & """, " & _
                                  InfosEnvoi.NumVersion & ")")
        End If
    End Sub

    ''' <summary>
    ''' Must be called before any method here that queries; all of them use dbAccess directly.
    ''' </summary>
    Public Sub setAccesBD(ByVal dbAccess As CDBAccess)
        Me.dbAccess = dbAccess
    End Sub

#Region "Print"

    ''' <summary>
    ''' Chooses the print builder from the type of the first invoice in the array, and uses it for
    ''' every id passed. A null type reads as 0, the REQ builder; any value above 3 raises
    ''' NotSupportedException.
    ''' </summary>
    Public Function getPrintInfos(ByVal IDFacture() As Integer, ByVal Revision As Integer) As DataSet

        Dim printInvoice As CCustomerInvoice_PrintInfos
        Dim typeDoc As Integer = CInt(Me.dbAccess.executeRequeteSelectUnique("select isnull(idtypedoc,0) from facture where idfacture = " & IDFacture(0)))

        Select Case typeDoc

            Case 0 'req_client
                printInvoice = New CCustomerInvoice_PrintInfos_REQ

            Case 1 'rrq_client
                printInvoice = New CCustomerInvoice_PrintInfos_RRQ

            Case 2 'exc_client
                printInvoice = New CCustomerInvoice_PrintInfos_EXC

            Case 3
                printInvoice = New CCustomerInvoice_PrintInfos_FRAIS

            Case Else
                Throw New NotSupportedException("CCustomerInvoice.getPrintInfos : type de facture '" & typeDoc & "' non géré")

        End Select

        ' The builder receives the connection before it is asked for data.
        printInvoice.setDBAccess(Me.dbAccess)
        getPrintInfos = printInvoice.getPrintInfos(IDFacture, Revision)

    End Function

    ''' <summary>
    ''' Lists the invoice's send history newest first, with the operator's first and last name
    ''' joined. Sends whose operator has no user row drop out because of the inner join.
    ''' </summary>
    Public Function getSentInfos() As DataSet
        getSentInfos = dbAccess.executeRequeteSelect(
        "SELECT NUMVERSION, DATEENVOI, METHODE, AUTRE, REMARQUE, " &
        "UTILISATEUR.PRENOM + ' ' + UTILISATEUR.NOM AS OPERATEUR " &
        "FROM INFOSENVOIFACTURE INNER JOIN UTILISATEUR ON UTILISATEUR.IDUTILISATEUR = INFOSENVOIFACTURE.IDOPERATEUR " &
        "WHERE IDFACTURE = " & IDFacture &
        " ORDER BY DATEENVOI DESC")
    End Function

#End Region

#Region "RRQ CLIENT"
    ''' <summary>
    ''' Récupère les informations lignes de la facture client_RRQ
    ''' </summary>
    Public Sub getInfosLignesRRQ(ByVal IDCmdClient As Integer, ByVal idexp As Integer)
        ' Builds new lines from an RRQ order and delivery, using the same pattern as
        ' getInfosLignesCmd: items are numbered from 1, and IDLigne is reset to 0 so the lines are
        ' inserted on save.
        Dim oLigneInvoice As New CLigneInvoice
        oLigneInvoice.setAccesBD(Me.dbAccess)
        Dim dts As DataSet = oLigneInvoice.getListeRRQ(IDCmdClient, idexp)
        Dim intExchangeRateDateOption As Integer
        If dts.Tables(0).Rows.Count > 0 Then
            ReDim Me.Lignes(dts.Tables(0).Rows.Count - 1)
            For j As Integer = 0 To dts.Tables(0).Rows.Count - 1
                Me.Lignes(j) = New CLigneInvoice
                Me.Lignes(j).setAccesBD(Me.dbAccess)
                Me.Lignes(j).Condition = ConvertDBNull(dts.Tables(0).Rows(j)("COND"), "")
                Me.Lignes(j).Description = ConvertDBNull(dts.Tables(0).Rows(j)("DESCRIPTION"), "")
                Me.Lignes(j).IDCond = ConvertDBNull(dts.Tables(0).Rows(j)("IDCOND"), 0)
                Me.Lignes(j).IDDevise = ConvertDBNull(dts.Tables(0).Rows(j)("IDDEVISEV"), 0)
                Me.Lignes(j).IDLigneMouvement = ConvertDBNull(dts.Tables(0).Rows(j)("IDLGNS"), 0)
                Me.Lignes(j).IDPN = ConvertDBNull(dts.Tables(0).Rows(j)("IDREF"), 0)
                Me.Lignes(j).IDCommande = ConvertDBNull(dts.Tables(0).Rows(j)("IDCMDCLIENT"), 0)
                Me.Lignes(j).IDUOM = ConvertDBNull(dts.Tables(0).Rows(j)("IDUOM"), 0)
                Me.Lignes(j).NumeroMouvement = ConvertDBNull(dts.Tables(0).Rows(j)("EXP"), "")
                Me.Lignes(j).PN = ConvertDBNull(dts.Tables(0).Rows(j)("PN"), "")
                Me.Lignes(j).PrixUnitaire = ConvertDBNull(dts.Tables(0).Rows(j)("PRIXUNITV"), 0)
                Me.Lignes(j).PrixUnitaireRemise = ConvertDBNull(dts.Tables(0).Rows(j)("PRIXUNITV"), 0)
                Me.Lignes(j).QteTotale = ConvertDBNull(dts.Tables(0).Rows(j)("QTETOTALE"), 0)
                Me.Lignes(j).QteRestante = ConvertDBNull(dts.Tables(0).Rows(j)("QTERESTANTE"), 0)


                ' Limits the invoiced quantity to what remains: QTE 10 with 4 remaining gives 4.
                Me.Lignes(j).Qte = Math.Min(ConvertDBNull(dts.Tables(0).Rows(j)("QTE"), 0), _
                                             ConvertDBNull(dts.Tables(0).Rows(j)("QTERESTANTE"), 0))

                Me.Lignes(j).IDUOMBase = ConvertDBNull(dts.Tables(0).Rows(j)("IDUOMBASE"), 0)
                Me.Lignes(j).SN = ConvertDBNull(dts.Tables(0).Rows(j)("SN"), "")
                Me.Lignes(j).BN = ConvertDBNull(dts.Tables(0).Rows(j)("BN"), "")
                Me.Lignes(j).DateFab = ConvertDBNull(dts.Tables(0).Rows(j)("DATEFAB"), Nothing)
                Me.Lignes(j).DatePeremption = ConvertDBNull(dts.Tables(0).Rows(j)("DATEPEREMPTION"), Nothing)
                Me.Lignes(j).DateSortie = ConvertDBNull(dts.Tables(0).Rows(j)("DATESORTIE"), Nothing)
                Me.Lignes(j).DropShipment = ConvertDBNull(dts.Tables(0).Rows(j)("DROPSHIPMENT"), False)
                Me.Lignes(j).Rang = j
                Me.Lignes(j).m_Item = j + 1

                ' Get RRQ Client Exchange Rate
                intExchangeRateDateOption = CInt(dbAccess.executeRequeteSelectUnique("SELECT EXCHANGERATEDATEOPTION FROM INFOSCLIENT INNER JOIN REP_CMDCLIENT ON REP_CMDCLIENT.IDCLIENT = INFOSCLIENT.IDTIERS WHERE REP_CMDCLIENT.ID = " & CStr(IDCmdClient)))

                ' Option 2 stamps the line with the current time; otherwise the row's date is kept
                ' as it is.
                If (intExchangeRateDateOption = 2) Then
                    Me.Lignes(j).m_ExchangeRateDate = DateTime.Now
                Else
                    Me.Lignes(j).m_ExchangeRateDate = dts.Tables(0).Rows(j)("EXCHANGERATEDATE")
                End If


                Me.Lignes(j).getUOM()
                ' Same temporary IDLigne swap as in getInfosLignesCmd, so certifications come from
                ' the source line before the line is marked new again.
                Me.Lignes(j).IDLigne = Me.Lignes(j).IDLigneMouvement
                Me.Lignes(j).getCertifications()

                Me.Lignes(j).IDLigne = 0

            Next j
        End If
    End Sub
#End Region

#Region "EXC CLIENT"
    ''' <summary>
    ''' Récupère les informations lignes de la facture client_exc
    ''' </summary>
    Public Sub getInfosLignesEXC(ByVal IDEXC As Integer, ByVal idexp As Integer)
        ' EXC counterpart of getInfosLignesRRQ. It applies the same quantity limit, item numbering
        ' from 1, exchange-date rule and IDLigne reset.
        Dim oLigneInvoice As New CLigneInvoice
        oLigneInvoice.setAccesBD(Me.dbAccess)
        Dim dts As DataSet = oLigneInvoice.getListeEXC(IDEXC, idexp)
        Dim intExchangeRateDateOption As Integer
        If dts.Tables(0).Rows.Count > 0 Then
            ReDim Me.Lignes(dts.Tables(0).Rows.Count - 1)
            For j As Integer = 0 To dts.Tables(0).Rows.Count - 1
                Me.Lignes(j) = New CLigneInvoice
                Me.Lignes(j).setAccesBD(Me.dbAccess)
                Me.Lignes(j).Condition = ConvertDBNull(dts.Tables(0).Rows(j)("COND"), "")
                Me.Lignes(j).Description = ConvertDBNull(dts.Tables(0).Rows(j)("DESCRIPTION"), "")
                Me.Lignes(j).IDCond = ConvertDBNull(dts.Tables(0).Rows(j)("IDCOND"), 0)
                Me.Lignes(j).IDDevise = ConvertDBNull(dts.Tables(0).Rows(j)("IDDEVISEV"), 0)
                Me.Lignes(j).IDLigneMouvement = ConvertDBNull(dts.Tables(0).Rows(j)("IDLGNS"), 0)
                Me.Lignes(j).IDPN = ConvertDBNull(dts.Tables(0).Rows(j)("IDREF"), 0)
                Me.Lignes(j).IDCommande = ConvertDBNull(dts.Tables(0).Rows(j)("IDCMDCLIENT"), 0)
                Me.Lignes(j).IDUOM = ConvertDBNull(dts.Tables(0).Rows(j)("IDUOM"), 0)
                Me.Lignes(j).NumeroMouvement = ConvertDBNull(dts.Tables(0).Rows(j)("EXP"), "")
                Me.Lignes(j).PN = ConvertDBNull(dts.Tables(0).Rows(j)("PN"), "")
                Me.Lignes(j).PrixUnitaire = ConvertDBNull(dts.Tables(0).Rows(j)("PRIXUNITV"), 0)
                Me.Lignes(j).PrixUnitaireRemise = ConvertDBNull(dts.Tables(0).Rows(j)("PRIXUNITV"), 0)
                Me.Lignes(j).QteTotale = ConvertDBNull(dts.Tables(0).Rows(j)("QTETOTALE"), 0)
                Me.Lignes(j).QteRestante = ConvertDBNull(dts.Tables(0).Rows(j)("QTERESTANTE"), 0)

                ' QTE 7 with 9 remaining keeps 7; the smaller of the two values wins.
                Me.Lignes(j).Qte = Math.Min(ConvertDBNull(dts.Tables(0).Rows(j)("QTE"), 0), _
                                            ConvertDBNull(dts.Tables(0).Rows(j)("QTERESTANTE"), 0))


                Me.Lignes(j).IDUOMBase = ConvertDBNull(dts.Tables(0).Rows(j)("IDUOMBASE"), 0)
                Me.Lignes(j).SN = ConvertDBNull(dts.Tables(0).Rows(j)("SN"), "")
                Me.Lignes(j).BN = ConvertDBNull(dts.Tables(0).Rows(j)("BN"), "")
                Me.Lignes(j).DateFab = ConvertDBNull(dts.Tables(0).Rows(j)("DATEFAB"), Nothing)
                Me.Lignes(j).DatePeremption = ConvertDBNull(dts.Tables(0).Rows(j)("DATEPEREMPTION"), Nothing)
                Me.Lignes(j).DateSortie = ConvertDBNull(dts.Tables(0).Rows(j)("DATESORTIE"), Nothing)
                Me.Lignes(j).DropShipment = ConvertDBNull(dts.Tables(0).Rows(j)("DROPSHIPMENT"), False)
                Me.Lignes(j).Rang = j
                Me.Lignes(j).m_Item = j + 1

                ' Get EXC Client Exchange Rate
                intExchangeRateDateOption = CInt(dbAccess.executeRequeteSelectUnique("SELECT EXCHANGERATEDATEOPTION FROM INFOSCLIENT INNER JOIN REP_CMDCLIENT ON REP_CMDCLIENT.IDCLIENT = INFOSCLIENT.IDTIERS WHERE REP_CMDCLIENT.ID = " & CStr(IDEXC)))

                ' Option 2 uses the current time; any other value uses the row's EXCHANGERATEDATE.
                If (intExchangeRateDateOption = 2) Then
                    Me.Lignes(j).m_ExchangeRateDate = DateTime.Now
                Else
                    Me.Lignes(j).m_ExchangeRateDate = dts.Tables(0).Rows(j)("EXCHANGERATEDATE")
                End If

                Me.Lignes(j).getUOM()
                Me.Lignes(j).IDLigne = Me.Lignes(j).IDLigneMouvement
                Me.Lignes(j).getCertifications()

                Me.Lignes(j).IDLigne = 0
            Next j
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Saves the characteristics table through the grid adapter, keyed on the invoice id as text.
    ''' It returns the adapter's result list, and Nothing when no characteristics were set.
    ''' </summary>
    Public Function EnregistreCaractLignes(ByVal IDUser As Integer) As ArrayList
        If Me.m_dtsCaractLigne Is Nothing Then Return Nothing

        Dim adp As New CDataSetAdapter(CGridDescriptor_MISC.GRID_LGNFACTURE_CARACT, dbAccess, CAllGridDescriptor.GetInstance, Nothing)
        Dim oReturns As ArrayList = adp.save(IDUser, Me.m_dtsCaractLigne.TBL_LGNFACTURE_CARACT, CStr(Me.IDFacture), True)

        Return oReturns

    End Function

    ''' <summary>
    ''' Loads the stored characteristics of all lines of the current invoice into a new dataset,
    ''' which can be edited and assigned back through DTSCaractLignes.
    ''' </summary>
    Public Function getCaractLignesFacture() As DTS_LGNFACTURE_CARACT
        Dim adp As New CDataSetAdapter(CGridDescriptor_MISC.GRID_LGNFACTURE_CARACT, Me.dbAccess, CAllGridDescriptor.GetInstance, Nothing)
        Dim dts As New DTS_LGNFACTURE_CARACT

        adp.load(dts.TBL_LGNFACTURE_CARACT, Me.IDFacture)

        Return dts

    End Function

#Region "Certifications"
    ''' <summary>
    ''' Régénère les caractéristiques correspondant aux certifications des lignes de la facture client
    ''' </summary>
    Public Sub RegenerateCaracteristiques(ByVal IDUser As Integer)
        ' Rebuilds the certification characteristics of every saved line, reading the lines from
        ' the database rather than from Lignes. One CLigneInvoice is reused: for each line its
        ' IDLigne is switched, then it generates and saves characteristics for that line.
        Dim oLigneInvoice As New CLigneInvoice
        oLigneInvoice.setAccesBD(Me.dbAccess)
        Dim requete As String = "Select idlgnfacture from lgnfacture where idfacture = " & IDFacture
        Dim dts As DataSet = dbAccess.executeRequeteSelect(requete)
        ' An invoice with no saved lines does nothing.
        If (dts.Tables(0).Rows.Count > 0) Then
            For i As Integer = 0 To dts.Tables(0).Rows.Count - 1
                oLigneInvoice.IDLigne = ConvertDBNull(dts.Tables(0).Rows(i)(0), "")
                oLigneInvoice.generateCaract()
                oLigneInvoice.EnregistreCaract(oLigneInvoice.IDLigne, IDUser)
            Next
        End If
    End Sub
#End Region
End Class
