Imports DRADEREX_DBTools
Imports System
Imports System.Text

<Serializable()> _
Public Class CLigneRepairRequisition
    Inherits CLigneCmdClient

    'id de la prestation qui engendre la réquisition de pièces pour la réparation
    Public IDPrestation As Integer
    'identifiant du produit pour la SN associée
    Public SN As String

#Region "Sauvegardes"
    '*************************** FONCTIONS DE SAUVEGARDE (INSERT/UPDATE) ****************************
    Public Overloads Sub save(ByVal IDReq As Integer, ByVal IDUser As Integer)
        ' Inserts a new LGNCMDCLIENT row for a repair requisition line under requisition IDReq.
        ' The Try block only decides whether stock must be re-reserved; the Finally block always
        ' builds and runs the INSERT and the follow-up saves.
        Dim TabRes() As SReservation = Nothing
        Dim RengagementSurStock As Boolean = False
        Try
            ' Reads the TYPETIERS label of the origin third party. The reservation path is taken
            ' only when that label equals "D".
            If dbAccess.executeRequeteSelectUnique("SELECT TYPETIERS.LIBELLE FROM TYPETIERS INNER JOIN TIERSTYPETIERS ON TIERSTYPETIERS.IDTYPETIERS = TYPETIERS.IDTYPETIERS INNER JOIN TIERS ON TIERS.IDTIERS = TIERSTYPETIERS.IDTIERS WHERE TIERS.IDTIERS =  " & Me.IDTiersOrigine) = "D" Then
                'On rend le bien réservé indisponible
                RengagementSurStock = True
                ' The flag is set before the call, so if VerifieQtesDispo throws, the Finally
                ' block still sees RengagementSurStock as True. The returned array is kept for
                ' ReserveNouvelleLgne after the INSERT.
                TabRes = VerifieQtesDispo(-1, 0)

                ' Leaving the Sub from inside Try still runs the Finally block, so the row is
                ' inserted on this path too.
                Exit Sub
            End If

        Catch exOutOfRange As ArgumentOutOfRangeException
            ' Qte is zeroed before the rethrow, and Finally runs before the exception leaves the
            ' method. The row is therefore inserted with QTE 0. If the exception came from the
            ' earlier VerifieQtesDispo call, the flag is already True, so Finally reserves with
            ' the array returned here.
            Qte = 0
            TabRes = VerifieQtesDispo(0, 0)
            'Réinitialisation de la quantité d'origine
            Throw exOutOfRange
        Finally
            ' Tool is pointed at this line's dbAccess before asking it for the next key. m_ID then
            ' becomes the key of the inserted row.
            Tool.setAccesBD(dbAccess)
            m_ID = Tool.getFirstID("LGNCMDCLIENT", "IDLGNCMDCLIENT")

            StringBuilder = New StringBuilder()
            ' The values below must follow this column order exactly. Note the name mismatches:
            ' IDPN goes to IDREF, RangParent to IDREFPARENT, IDReq to IDCMDCLIENT, IDLigneQuot to
            ' IDLGNDEVISCLIENT and RangKitParent to IDKITPARENT.
            StringBuilder.Append("INSERT INTO LGNCMDCLIENT(IDLGNCMDCLIENT, SELECTION, IDREF, IDPRESTATION, IDREFPARENT, IDCMDCLIENT, IDCOND, IDLGNDEVISCLIENT, IDDEVISEV, IDDEVISEA, IDTIERSORIGINE, SN, QTE, BORNEMIN, BORNEMAX, PRIXUNITV, PRIXREMISE, RANG, DELAIS, PRIXUNITA, IDUOMA, IDUOMV, IDINCOTERM, MOQ, DELAISA, MOQA, MOVA, MLVA, KIT, IDKITPARENT, [USER], DATE) VALUES(")
            StringBuilder.Append(m_ID).Append(", ")
            ' Convert.ToSingle turns the Boolean into 1 or 0 for the SQL text.
            StringBuilder.Append(Convert.ToSingle(Selection)).Append(", ")
            StringBuilder.Append(IDPN).Append(", ")
            StringBuilder.Append(IDPrestation).Append(", ")
            StringBuilder.Append(RangParent).Append(", ")
            StringBuilder.Append(IDReq).Append(", ")
            StringBuilder.Append(IDCond).Append(", ")
            StringBuilder.Append(IDLigneQuot).Append(", ")
            StringBuilder.Append(IDDeviseVente).Append(", ")
            StringBuilder.Append(IDDeviseAchat).Append(", ")
            StringBuilder.Append(IDTiersOrigine).Append(", """)
            ' SN is written between double quotes with each embedded quote doubled, so ab"c
            ' becomes "ab""c".
            StringBuilder.Append(Replace(SN, """", """""")).Append(""", ")
            StringBuilder.Append(Qte).Append(", ")
            StringBuilder.Append(MinQte).Append(", ")
            StringBuilder.Append(MaxQte).Append(", ")
            StringBuilder.Append(PrixUnitaireVente).Append(", ")
            StringBuilder.Append(PrixUnitaireRemise).Append(", ")
            StringBuilder.Append(Rang).Append(", ")
            StringBuilder.Append(DelaisVente).Append(", ")
            StringBuilder.Append(PrixUnitaireAchat).Append(", ")
            StringBuilder.Append(IDUOMAchat).Append(", ")
            StringBuilder.Append(IDUOMVente).Append(", ")
            StringBuilder.Append(IDIncoterm).Append(", ")
            StringBuilder.Append(MOQVente).Append(", ")
            StringBuilder.Append(DelaisAchat).Append(", ")
            StringBuilder.Append(MOQAchat).Append(", ")
            StringBuilder.Append(MOVAchat).Append(", ")
            StringBuilder.Append(MLVAchat).Append(", ")
            StringBuilder.Append(Convert.ToSingle(Kit)).Append(", ")
            StringBuilder.Append(RangKitParent).Append(", ")
            StringBuilder.Append(IDUser).Append(", """)
            ' DateTime.Now is appended with the current culture's default format, inside quotes.
            StringBuilder.Append(System.DateTime.Now).Append(""")")

            dbAccess.executeRequeteAction(StringBuilder.ToString())

            ' Reservation is replayed only after the INSERT has run, and only when the "D" branch
            ' was taken.
            If RengagementSurStock = True Then
                ReserveNouvelleLgne(TabRes)
            End If
            ' These four saves run on every call, including when a caught exception is about to be
            ' rethrown.
            EnregistreCommentaires(IDUser)
            EnregistreCaracteristiques(IDUser)
            EnregistreFrais(IDUser)
            EnregistreCertifications(IDUser)
        End Try
    End Sub

    Public Overloads Sub modify(ByVal IDUser As Integer)
    End Sub
    '***********************************************************************************************
#End Region
End Class

<Serializable()> _
Public Class CLigneRequisition
    Inherits CLigneCmdClient

#Region "Sauvegardes"
    '*************************** FONCTIONS DE SAUVEGARDE (INSERT/UPDATE) ****************************
    Public Overloads Function save(ByVal IDReq As Integer, ByVal IDSite As Integer, ByVal IDUser As Integer) As Integer
        ' Inserts a new LGNCMDCLIENT row for requisition IDReq and returns its new key. IDSite is
        ' used only to check the link between the site and the origin third party. As in the other
        ' save, the Finally block always performs the INSERT.
        Dim TabRes() As SReservation = Nothing
        Dim RengagementSurStock As Boolean = False
        Try
            Dim Requete As String
            'Si les autres tiers sont une prospection ou un grossiste
            If dbAccess.executeRequeteSelectUnique("SELECT TYPETIERS.LIBELLE FROM TYPETIERS INNER JOIN TIERSTYPETIERS ON TIERSTYPETIERS.IDTYPETIERS = TYPETIERS.IDTYPETIERS INNER JOIN TIERS ON TIERS.IDTIERS = TIERSTYPETIERS.IDTIERS WHERE TIERS.IDTIERS =  " & Me.IDTiersOrigine) = "D" Then

                ' Counts RELATIONTIERS rows where IDSite is IDTIERS1 and the origin third party is
                ' IDTIERS2. Stock is reserved only if at least one such row exists and Qte is
                ' positive.
                Requete = "SELECT count(IDTIERS1) FROM RELATIONTIERS WHERE IDTIERS2 = " & IDTiersOrigine & " and idtiers1 = " & IDSite
                If dbAccess.executeRequeteSelectUnique(Requete) > 0 Then
                    'et qu'elle a de la quantité à emprunter, on lui décline une réservation
                    If Qte > 0 Then
                        'C'est dans le cas où la quantité dispo était à 0 mais que l'approvisionnement pouvait mettre de la quantité à disposition
                        'alors si la quantité passe à quelque chose de supérieur à 0, il faut renseigner la ligne comme réservée
                        RengagementSurStock = True
                        TabRes = VerifieQtesDispo(-1, 0)
                    End If
                End If

            End If

        Catch exNull As ArgumentNullException
            ' On a null argument, the quantity is zeroed and the flag cleared. Finally then
            ' inserts the row with QTE 0 and makes no reservation.
            Qte = 0
            If RengagementSurStock Then
                RengagementSurStock = False
            End If
            Throw exNull
        Catch exOutOfRange As ArgumentOutOfRangeException
            Qte = 0
            ' When this line was built by CopieContenu from another line, IDLigneReqOrigine holds
            ' that line's key. That source line's QTE is also set to 0 in the database before
            ' Finally inserts this row with QTE 0.
            If Not IDLigneReqOrigine = 0 Then

                dbAccess.executeRequeteAction("UPDATE LGNCMDCLIENT SET QTE = 0 WHERE IDLGNCMDCLIENT = " & IDLigneReqOrigine)
            End If
            'Réinitialisation de la quantité d'origine
            Throw exOutOfRange
        Finally
            Tool.setAccesBD(dbAccess)
            m_ID = Tool.getFirstID("LGNCMDCLIENT", "IDLGNCMDCLIENT")

            StringBuilder = New StringBuilder()
            ' Values must follow this column order. IDLGNE takes IDLigneEntreeForcee, AGENT takes
            ' CommAgent, and IDCASPARTCMDCLIENT takes m_CasParticulier.
            StringBuilder.Append("INSERT INTO LGNCMDCLIENT(IDLGNCMDCLIENT, IDLGNORIGINE, SELECTION, IDREF, IDREFPARENT, IDCMDCLIENT, IDCOND, IDLGNDEVISCLIENT, IDDEVISEV, IDDEVISEA, IDTIERSORIGINE, IDLGNE, QTE, BORNEMIN, BORNEMAX, PRIXUNITV, PRIXREMISE, RANG, DELAIS, PRIXUNITA, IDUOMA, IDUOMV, IDINCOTERM, MOQ, DELAISA, MOQA, MOVA, MLVA, AGENT, KIT, IDKITPARENT, IDCASPARTCMDCLIENT ,ITEM, idkit_workorder, DROPSHIPMENT, EXCHANGERATEDATE,  [USER], DATE) VALUES(")
            StringBuilder.Append(m_ID).Append(", ")
            StringBuilder.Append(CConvert.ValueToDbString(IDLigneReqOrigine)).Append(", ")
            StringBuilder.Append(Convert.ToSingle(Selection)).Append(", ")
            StringBuilder.Append(IDPN).Append(", ")
            ' A RangParent of 0 means no parent and is stored as SQL null. For example, 0 gives
            ' "null, " and 3 gives "3, ".
            If RangParent = 0 Then
                StringBuilder.Append("null").Append(", ")
            Else
                StringBuilder.Append(RangParent).Append(", ")
            End If
            StringBuilder.Append(IDReq).Append(", ")
            StringBuilder.Append(IDCond).Append(", ")
            StringBuilder.Append(IDLigneQuot).Append(", ")
            StringBuilder.Append(IDDeviseVente).Append(", ")
            StringBuilder.Append(IDDeviseAchat).Append(", ")
            StringBuilder.Append(IDTiersOrigine).Append(", ")
            StringBuilder.Append(IDLigneEntreeForcee).Append(", ")
            StringBuilder.Append(Qte).Append(", ")
            StringBuilder.Append(MinQte).Append(", ")
            StringBuilder.Append(MaxQte).Append(", ")
            StringBuilder.Append(PrixUnitaireVente).Append(", ")
            StringBuilder.Append(PrixUnitaireRemise).Append(", ")
            StringBuilder.Append(Rang).Append(", ")
            StringBuilder.Append(DelaisVente).Append(", ")
            StringBuilder.Append(PrixUnitaireAchat).Append(", ")
            StringBuilder.Append(IDUOMAchat).Append(", ")
            StringBuilder.Append(IDUOMVente).Append(", ")
            StringBuilder.Append(IDIncoterm).Append(", ")
            StringBuilder.Append(MOQVente).Append(", ")
            StringBuilder.Append(DelaisAchat).Append(", ")
            StringBuilder.Append(MOQAchat).Append(", ")
            StringBuilder.Append(MOVAchat).Append(", ")
            StringBuilder.Append(MLVAchat).Append(", ")
            StringBuilder.Append(CommAgent).Append(", ")
            StringBuilder.Append(Convert.ToSingle(Kit)).Append(", ")
            StringBuilder.Append(RangKitParent).Append(", ")
            StringBuilder.Append(m_CasParticulier).Append(", ")
            ' The binary If keeps m_Item when it has a value and writes the literal NULL when it
            ' is Nothing. For example, 4 gives "4" and Nothing gives NULL.
            StringBuilder.Append(If(m_Item, "NULL")).Append(", ")
            StringBuilder.Append(CConvert.ValueToDbString(IDKIT_WorkOrder)).Append(", ")
            StringBuilder.Append(Convert.ToSingle(DropShipment)).Append(", """)
            ' The exchange-rate date is written between quotes with its default string form.
            StringBuilder.Append(m_ExchangeRateDate).Append(""", ")
            StringBuilder.Append(IDUser).Append(", """)
            StringBuilder.Append(System.DateTime.Now).Append(""")")

            dbAccess.executeRequeteAction(StringBuilder.ToString())

            ' Reservation runs only after the INSERT and only when the flag survived the catch
            ' blocks.
            If RengagementSurStock Then
                ReserveNouvelleLgne(TabRes)
            End If

            EnregistreCommentaires(IDUser)
            EnregistreCaracteristiques(IDUser)
            EnregistreFrais(IDUser)
            EnregistreCertifications(IDUser)
        End Try
        ' This is reached only without an exception, since both catch blocks rethrow.
        Return m_ID
    End Function

    ''' <summary>
    ''' Updates the stored line m_ID and, unless its origin type is Indeterminee, adjusts reserved
    ''' stock to the new quantity and selection. The stored QTE, SELECTION and IDUOMV are read
    ''' before the UPDATE overwrites them.
    ''' </summary>
    Public Overloads Sub modify(ByVal IDSite As Integer, ByVal IDUser As Integer)
        'Déclaration des variables
        Dim QteAvantModif As Decimal = 0
        Dim Origine As CLigneCmdClient.TypeOrigine

        ' Exactly one row must come back for m_ID. Zero rows or several rows throw before anything
        ' is changed.
        Dim Reader As DataSet = dbAccess.executeRequeteSelect("select qtedelivered, typeorigine from vlgncmdclient where idlgncmdclient=" & m_ID)
        If Reader.Tables(0).Rows.Count = 0 Then Throw New System.Exception("Bug dans CLigneRequisition.modify: pas de ligne dans vlgncmdclient!")
        If Reader.Tables(0).Rows.Count > 1 Then Throw New System.Exception("Bug dans CLigneRequisition.modify: plusieurs requisitions intersite sont attachées à cette ligne de commande!")

        Origine = Reader.Tables(0).Rows(0).Item("TypeOrigine")

        ' An Indeterminee origin skips all reservation work, but the UPDATE below still runs.
        If Not Origine = CLigneCmdClient.TypeOrigine.Indeterminee Then
            QteAvantModif = CDec(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT QTE FROM LGNCMDCLIENT WHERE IDLGNCMDCLIENT = " & m_ID)))
            Dim LgneSelectionne As Boolean = CBool(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT SELECTION FROM LGNCMDCLIENT WHERE IDLGNCMDCLIENT = " & m_ID)))
            QteDelivered = Reader.Tables(0).Rows(0).Item("qtedelivered")
            Dim IDUOMAvantModif As Integer = CInt(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT IDUOMV FROM LGNCMDCLIENT WHERE IDLGNCMDCLIENT = " & m_ID)))

            ' Delivered quantity is converted with the stored unit (IDUOMAvantModif), while the
            ' new Qte uses the new IDUOMVente. This lets both be compared in the reference unit.
            Dim QteDeliveredUOMRef As Decimal = 0
            If QteDelivered > 0 Then
                Tool.setAccesBD(dbAccess)
                QteDeliveredUOMRef = Tool.ConvertQteUOMRef(QteDelivered, IDPN, IDUOMAvantModif)
            End If

            Dim QResActuelleUOMRef As Decimal
            ' A Qte of zero or less leaves the reference quantity at 0.
            If Qte > 0 Then
                Tool.setAccesBD(dbAccess)
                QResActuelleUOMRef = Tool.ConvertQteUOMRef(Qte, IDPN, IDUOMVente)
            End If

            ' The quantity cannot drop below what was delivered. For example, if Qte is 2, giving
            ' 20 in the reference unit, and 30 were delivered, Qte becomes 30 * (2 / 20) = 3. A
            ' zero quantity is converted straight back from the delivered amount instead.
            If QResActuelleUOMRef < QteDeliveredUOMRef Then
                Dim QReservOK As Decimal = QteDeliveredUOMRef
                If QResActuelleUOMRef = 0 Then
                    Qte = Tool.ConvertQteUOMOther(QReservOK, IDPN, IDUOMVente)
                Else
                    Qte = QReservOK * (Qte / QResActuelleUOMRef)
                End If
                If Qte > 0 Then
                    Tool.setAccesBD(dbAccess)
                    QResActuelleUOMRef = Tool.ConvertQteUOMRef(Qte, IDPN, IDUOMVente)
                End If
            End If
            Dim QteAvantModifUOMRef As Decimal = 0
            If QteAvantModif > 0 Then
                Tool.setAccesBD(dbAccess)
                QteAvantModifUOMRef = Tool.ConvertQteUOMRef(QteAvantModif, IDPN, IDUOMAvantModif)
            End If

            ' Reservations change only when the reference quantity or the selection flag differs
            ' from what is stored.
            If Not QteAvantModifUOMRef = QResActuelleUOMRef Or Not LgneSelectionne = Selection Then
                ' A deselected line counts as nothing reserved, and every LGNCMDFOUR row linked to
                ' it is unlinked.
                If Not Selection Then
                    QResActuelleUOMRef = 0
                    dbAccess.executeRequeteAction("update lgncmdfour set idlgncmdclient = null where idlgncmdclient = " & m_ID)
                End If

                ' A line that was unselected before counts as having had nothing reserved.
                If Not LgneSelectionne Then
                    QteAvantModifUOMRef = 0
                End If

                ' Stock-origin lines hand the before, after and delivered quantities to
                ' ModifieReserveAuto. Other origins can only see their QUANTITERESERVE amount
                ' reduced, never raised.
                If Origine = CLigneCmdClient.TypeOrigine.Stock Then
                    ModifieReserveAuto(QteAvantModifUOMRef, QResActuelleUOMRef, QteDeliveredUOMRef)
                Else
                    Dim QActuelleReservee As Decimal = dbAccess.executeRequeteSelectUnique("select QTERESERVEUOMBASE from quantitereserve where idlgncmdclient=" & m_ID)
                    ' For example, with 50 reserved, a new quantity of 40 and 15 delivered, 25 are
                    ' still needed, so the reservation is reduced by 25.
                    Dim QReservOK As Decimal = QResActuelleUOMRef - QteDeliveredUOMRef
                    If QActuelleReservee > QReservOK Then
                        ReduitReservation(QActuelleReservee - QReservOK)
                    End If
                End If

            End If
        Else
            'Rien à faire, c'est du fantome
        End If

        ' The UPDATE runs for every origin type. IDREF, IDCMDCLIENT, IDLGNDEVISCLIENT and
        ' IDLGNORIGINE are not in the SET list and keep their stored values.
        StringBuilder = New StringBuilder()
        StringBuilder.Append("UPDATE LGNCMDCLIENT SET SELECTION = ").Append(Convert.ToSingle(Selection)).Append(", ")
        StringBuilder.Append("IDCOND = ").Append(IDCond).Append(", ")
        StringBuilder.Append("IDDEVISEV = ").Append(IDDeviseVente).Append(", ")
        StringBuilder.Append("IDDEVISEA = ").Append(IDDeviseAchat).Append(", ")
        StringBuilder.Append("IDTIERSORIGINE = ").Append(IDTiersOrigine).Append(", ")
        StringBuilder.Append("IDLGNE = ").Append(IDLigneEntreeForcee).Append(", ")
        StringBuilder.Append("QTE = ").Append(Qte).Append(", ")
        StringBuilder.Append("BORNEMIN = ").Append(MinQte).Append(", ")
        StringBuilder.Append("BORNEMAX = ").Append(MaxQte).Append(", ")
        StringBuilder.Append("PRIXUNITV = ").Append(PrixUnitaireVente).Append(", ")
        StringBuilder.Append("PRIXREMISE = ").Append(PrixUnitaireRemise).Append(", ")
        StringBuilder.Append("RANG = ").Append(Rang).Append(", ")
        StringBuilder.Append("DELAIS = ").Append(DelaisVente).Append(", ")
        StringBuilder.Append("PRIXUNITA = ").Append(PrixUnitaireAchat).Append(", ")
        StringBuilder.Append("IDUOMV = ").Append(IDUOMVente).Append(", ")
        StringBuilder.Append("IDUOMA = ").Append(IDUOMAchat).Append(", ")
        StringBuilder.Append("IDINCOTERM = ").Append(IDIncoterm).Append(", ")
        StringBuilder.Append("MOQ = ").Append(MOQVente).Append(", ")
        StringBuilder.Append("DELAISA = ").Append(DelaisAchat).Append(", ")
        StringBuilder.Append("MOQA = ").Append(MOQAchat).Append(", ")
        StringBuilder.Append("MOVA = ").Append(MOVAchat).Append(", ")
        StringBuilder.Append("MLVA = ").Append(MLVAchat).Append(", ")
        StringBuilder.Append("AGENT = ").Append(CommAgent).Append(", ")
        StringBuilder.Append("KIT = ").Append(Convert.ToSingle(Kit)).Append(", ")
        StringBuilder.Append("IDKITPARENT = ").Append(RangKitParent).Append(", ")
        ' This uses the same rule as the insert: a RangParent of 0 is stored as null.
        If RangParent = 0 Then
            StringBuilder.Append("IDREFPARENT = null, ")
        Else
            StringBuilder.Append("IDREFPARENT = ").Append(RangParent).Append(", ")
        End If
        StringBuilder.Append("ITEM = ").Append(If(m_Item, "NULL")).Append(", ")
        StringBuilder.Append("IDKIT_WORKORDER = ").Append(CConvert.ValueToDbString(IDKIT_WorkOrder)).Append(", ")
        StringBuilder.Append("DROPSHIPMENT = ").Append(Convert.ToSingle(DropShipment)).Append(", ")
        StringBuilder.Append("EXCHANGERATEDATE = """).Append(m_ExchangeRateDate).Append(""", ")
        StringBuilder.Append("IDCASPARTcmdCLIENT = ").Append(m_CasParticulier).Append(", ")
        StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
        StringBuilder.Append("DATE = """).Append(System.DateTime.Now).Append(""" ")
        StringBuilder.Append("WHERE LGNCMDCLIENT.IDLGNCMDCLIENT = ").Append(m_ID)

        dbAccess.executeRequeteAction(StringBuilder.ToString())
        EnregistreCommentaires(IDUser)
        EnregistreCaracteristiques(IDUser)
        EnregistreFrais(IDUser)
        EnregistreCertifications(IDUser)

    End Sub

#End Region

    ''' <summary>
    ''' Fills this line from Ligne with a new quantity, rank and item number, recording Ligne.m_ID
    ''' as the origin line. RangParent, IDLigneQuot, IDLigneEntreeForcee, CommAgent, DropShipment,
    ''' m_CasParticulier and IDKIT_WorkOrder are not copied and keep this instance's values.
    ''' </summary>
    Public Sub CopieContenu(ByVal Ligne As CLigneCmdClient, ByVal QUANTITE As Decimal, ByVal NouveauRang As Integer, ByVal numItem As Integer, ByVal RemiseClientAuto As Integer)

        ' save uses this link to zero the source line's QTE when an ArgumentOutOfRangeException
        ' occurs.
        IDLigneReqOrigine = Ligne.m_ID

        IDPN = Ligne.IDPN

        IDCond = Ligne.IDCond

        IDUOMAchat = Ligne.IDUOMAchat
        IDUOMVente = Ligne.IDUOMVente
        IDDeviseAchat = Ligne.IDDeviseAchat
        IDDeviseVente = Ligne.IDDeviseVente

        IDTiersOrigine = Ligne.IDTiersOrigine

        Selection = Ligne.Selection
        Qte = QUANTITE
        PrixUnitaireAchat = Ligne.PrixUnitaireAchat
        PrixUnitaireVente = Ligne.PrixUnitaireVente
        ' The discount is a percentage of the copied sale price. For example, a price of 200 with
        ' RemiseClientAuto 15 gives 200 * (1 - 0.15) = 170. The 100D keeps the result Decimal.
        PrixUnitaireRemise = Ligne.PrixUnitaireVente * (1 - RemiseClientAuto / 100D)
        MaxQte = Ligne.MaxQte
        MinQte = Ligne.MinQte
        MOQAchat = Ligne.MOQAchat
        MOQVente = Ligne.MOQVente
        MLVAchat = Ligne.MLVAchat
        DelaisAchat = Ligne.DelaisAchat
        DelaisVente = Ligne.DelaisVente
        MOVAchat = Ligne.MOVAchat
        RangKitParent = Ligne.RangKitParent
        Kit = Ligne.Kit
        IDIncoterm = Ligne.IDIncoterm
        Rang = NouveauRang
        Certif = Ligne.Certif
        m_ExchangeRateDate = Ligne.m_ExchangeRateDate

        m_Item = numItem
    End Sub

    Public Overrides Function toString() As String
        Return MyBase.toString()
    End Function

End Class
