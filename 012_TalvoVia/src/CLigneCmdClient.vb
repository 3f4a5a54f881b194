Imports Microsoft.VisualBasic
Imports DRADEREX_DBTools

<Serializable()> _
Public MustInherit Class CLigneCmdClient

#Region " Types de données "

    ''' <summary>
    ''' Origin of the line's goods, kept in m_TypeOrigine and read from the TYPEORIGINE column.
    ''' IsFromStock groups Stock with StockIntersite, IsFromFour groups Fournisseur with
    ''' FournisseurIntersite, and IsIntersite groups the two intersite values. Indeterminee (0)
    ''' belongs to none of these groups.
    ''' </summary>
    Public Enum TypeOrigine As Integer
        Indeterminee = 0
        Stock = 1
        Fournisseur = 2
        StockIntersite = 3
        FournisseurIntersite = 4
        ' Names used by the client, on the values above where they mean the same.
        ' Broker: bought through another site of the network.
        Supplier = Fournisseur
        Broker = FournisseurIntersite
    End Enum

    ''' <summary>
    ''' Special-case kind held in m_CasParticulier, which defaults to NORMAL.
    ''' </summary>
    Public Enum TypeCasParticulier
        NORMAL = 0
        ALTERNATE = 4
        ' A generic line served by another division of the network (no equal above).
        GeneriqueInterDivision = 5
    End Enum

    ''' <summary>
    ''' One characteristic of the line's part. getCaracteristiques first sets Valeur to the part's
    ''' default and can then overwrite it with the value stored for this order line.
    ''' </summary>
    <Serializable()> _
    Public Structure SCaracteristique
        Public Caracteristique As CCharacteristic
        Public Valeur As String
    End Structure

    ''' <summary>
    ''' Comment attached to the line. EnregistreCommentaires treats Rang = 0 as a request to delete
    ''' the comment. A zero IDCommentaire means the comment is not yet stored, so it gets a new ID
    ''' and is inserted.
    ''' </summary>
    <Serializable()> _
    Public Structure SCommentaire
        Public IDCommentaire As Integer
        Public Rang As Integer
        Public Valeur As String
    End Structure

    ''' <summary>
    ''' One stock allocation built by VerifieQtesDispo, with QteRese in the part's base unit.
    ''' ReserveNouvelleLgne writes only IDLgnE and QteRese; IDLoca is carried along but not stored.
    ''' </summary>
    Protected Structure SReservation
        Public IDLgnE As Integer
        Public IDLoca As Integer
        Public QteRese As Decimal
    End Structure

#End Region

#Region " Déclarations "

    ''' <summary>
    ''' A field initializer does not run when an instance is deserialized, so after deserialization
    ''' setAccesBD must supply a connection before any query method is called.
    ''' </summary>
    <NonSerialized()> Protected dbAccess As CDBAccess = New CDBAccess()
    ''' <summary>
    ''' Shared scratch builder, replaced with a new instance by each method that assembles SQL text,
    ''' so its content never carries over between calls.
    ''' </summary>
    Protected StringBuilder As Text.StringBuilder
    Protected Tool As CTools = New CTools()
    Protected Converter As CConvert = New CConvert

#End Region

#Region " Propriétés "

    Public Function IsFromStock() As Boolean
        If m_TypeOrigine = TypeOrigine.Stock OrElse m_TypeOrigine = TypeOrigine.StockIntersite Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function IsFromFour() As Boolean
        If m_TypeOrigine = TypeOrigine.Fournisseur OrElse m_TypeOrigine = TypeOrigine.FournisseurIntersite Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Only a selected, supplier-sourced line is checked; every other line counts as in sync.
    ''' Example: selected, Fournisseur, Qte 10, m_QteToReceiveInPo 8 gives False, while the same
    ''' line unselected gives True.
    ''' </summary>
    Public Function IsQteInPurchaseOrderSynchro() As Boolean
        If Not Selection Then
            Return True
        ElseIf Not IsFromFour() Then
            Return True
        ElseIf Qte = m_QteToReceiveInPo Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Lists every line of one customer order from the VLGNCMDCLIENT view, ordered by RANG. Spread
    ''' and IDUser are passed through to the filter builder, which produces the final query text.
    ''' </summary>
    Public Function getListe(ByVal IDCmdClient As Integer, ByVal Spread As String, ByVal IDUser As Integer) As DataSet

        Tool.setAccesBD(dbAccess)
        Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "IDLGNCMDCLIENT, IDLGNORIGINE, IDREF, ITEM,IDREFPARENT, IDKITPARENT, IDLGNE, IDCOND, IDUOMV, IDUOMA, IDLGNDEVISCLIENT, IDDEVISEA, IDDEVISEV, IDTIERSORIGINE, IDINCOTERM, IDPRESTATION, SN, SELECTION, RANG, KIT, IDDEVISCLIENT, TYPEORIGINE,  LIENLGNPO ,QTETORECEIVEINPO,QTEBOOKEDTODELIVER, QTEPREPARED, EXCHANGERATEDATE, IDKIT_WORKORDER, idcaspartcmdclient ", _
                                                                                  "FROM VLGNCMDCLIENT ", _
                                                                                  Nothing, _
                                                                                  "WHERE IDCMDCLIENT = " & IDCmdClient, _
                                                                                  True, True, _
                                                                                  , , _
                                                                                  "ORDER BY RANG ASC", ""))

    End Function

    ''' <summary>
    ''' Requires m_ID to be set. Comments come back ordered by RANG. When the line has none, the
    ''' method exits before touching Commentaires, so any earlier array is left in place.
    ''' </summary>
    Public Sub getCommentaires()

        Dim DS As DataSet = dbAccess.executeRequeteSelect("SELECT COMLGNCMDCLIENT.IDCOMLGNCMDCLIENT, COMLGNCMDCLIENT.RANG, COMLGNCMDCLIENT.VALEUR FROM COMLGNCMDCLIENT WHERE COMLGNCMDCLIENT.IDLGNCMDCLIENT = " & m_ID & " ORDER BY COMLGNCMDCLIENT.RANG ASC")

        If DS.Tables(0).Rows.Count = 0 Then Exit Sub

        ' ReDim without Preserve discards any previously loaded comments before refilling.
        ReDim Commentaires(DS.Tables(0).Rows.Count - 1)

        For i As Integer = 0 To DS.Tables(0).Rows.Count - 1

            Commentaires(i).IDCommentaire = DS.Tables(0).Rows(i)("IDCOMLGNCMDCLIENT")
            Commentaires(i).Rang = DS.Tables(0).Rows(i)("RANG")
            Commentaires(i).Valeur = DS.Tables(0).Rows(i)("VALEUR")

        Next

    End Sub

    ''' <summary>
    ''' Loads the characteristics defined for part IDPN. With GetValue False only part defaults are
    ''' kept; with True each value is replaced by the row stored in CARACTLGNCMDCLIENT for this line
    ''' and m_ID. No rows leaves Caracteristiques unchanged.
    ''' </summary>
    Public Sub getCaracteristiques(ByVal GetValue As Boolean)

        Dim i As Integer = 0

        Dim Cara As New CCharacteristic
        Cara.setAccesBD(dbAccess)
        Dim DS As DataSet = Cara.getListe(IDPN)

        If DS.Tables(0).Rows.Count > 0 Then

            ReDim Caracteristiques(DS.Tables(0).Rows.Count - 1)

            For i = 0 To DS.Tables(0).Rows.Count - 1

                Caracteristiques(i).Caracteristique = New CCharacteristic
                Caracteristiques(i).Caracteristique.setAccesBD(dbAccess)
                Caracteristiques(i).Caracteristique.IDCaracteristique = Converter.ConvertDBNull(DS.Tables(0).Rows(i)("IDCARACT"), 0)
                Caracteristiques(i).Valeur = Converter.ConvertDBNull(DS.Tables(0).Rows(i)("VALEURDEF"), Nothing)
                ' GetInfos runs after the ID is set; it loads the Liste flag tested below.
                Caracteristiques(i).Caracteristique.GetInfos()

                If GetValue Then

                    Caracteristiques(i).Valeur = Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT VALEUR FROM CARACTLGNCMDCLIENT WHERE IDCARACT = " & Caracteristiques(i).Caracteristique.IDCaracteristique & " AND IDLGNCMDCLIENT = " & m_ID), Nothing)

                    ' For list-type characteristics, an empty stored value is turned into Nothing
                    ' so it reads as "no choice" rather than an empty choice.
                    If Caracteristiques(i).Caracteristique.Liste AndAlso Caracteristiques(i).Valeur = "" Then
                        Caracteristiques(i).Valeur = Nothing
                    End If

                End If

            Next

        End If

    End Sub

    ''' <summary>
    ''' Fills UOM with the units of measure available for part IDPN, one new CUOM per row. When the
    ''' part has none, the existing array is kept.
    ''' </summary>
    Public Sub getUOM()

        Dim i As Integer = 0

        Dim UOMObj As New CUOM()
        UOMObj.setAccesBD(dbAccess)
        Dim DS As DataSet = UOMObj.getListe(IDPN)

        If DS.Tables(0).Rows.Count > 0 Then

            ReDim UOM(DS.Tables(0).Rows.Count - 1)

            For i = 0 To DS.Tables(0).Rows.Count - 1

                UOM(i) = New CUOM()
                UOM(i).IDUOM = Converter.ConvertDBNull(DS.Tables(0).Rows(i)("IDUOM"), 0)
                UOM(i).Divisible = Converter.ConvertDBNull(DS.Tables(0).Rows(i)("DIVISIBLE"), False)
                UOM(i).UOM = Converter.ConvertDBNull(DS.Tables(0).Rows(i)("LIBELLE"), "")
                UOM(i).Valeur = Converter.ConvertDBNull(DS.Tables(0).Rows(i)("VALEUR"), False)

            Next

        End If

    End Sub

    ''' <summary>
    ''' Loads the fees attached to this order line (fee type CommandeClient, keyed by m_ID). The
    ''' IDFraisLigne read here is replaced by a fresh ID when EnregistreFrais saves the fees.
    ''' </summary>
    Public Sub getFrais()

        Dim i As Integer = 0

        Dim Frais As New CFrais()
        Frais.setAccesBD(dbAccess)
        Dim DS As DataSet = Frais.getListe(CFrais.ETypeDeFrais.CommandeClient, m_ID)

        If DS.Tables(0).Rows.Count > 0 Then

            ReDim Me.Frais(DS.Tables(0).Rows.Count - 1)

            For i = 0 To DS.Tables(0).Rows.Count - 1

                Me.Frais(i) = New CFrais()
                Me.Frais(i).setAccesBD(dbAccess)
                Me.Frais(i).IDFraisLigne = Converter.ConvertDBNull(DS.Tables(0).Rows(i)("IDFRAISLGN"), 0)
                Me.Frais(i).IDFrais = Converter.ConvertDBNull(DS.Tables(0).Rows(i)("IDFRAIS"), 0)
                Me.Frais(i).Frais = Converter.ConvertDBNull(DS.Tables(0).Rows(i)("LIBELLE"), "")
                Me.Frais(i).Valeur = Converter.ConvertDBNull(DS.Tables(0).Rows(i)("VALEUR"), 0)
                Me.Frais(i).IDDevise = Converter.ConvertDBNull(DS.Tables(0).Rows(i)("IDDEVISE"), 0)

            Next

        End If

    End Sub

    ''' <summary>
    ''' Loads the certification group for this line, then adds the manually entered vendor
    ''' certificate on top when one exists. On save, only the entry at key -1 is written back.
    ''' </summary>
    Public Sub getCertifications()
        Dim CertifGroupe As New CCertifGroupe_REQ(dbAccess)
        Certif = CertifGroupe.loadFromLgncmdclient(m_ID)
        Dim CertifLgn As New CCertif_lgncmdclient(dbAccess)

        Dim cert As CCert = CertifLgn.load(m_ID)
        If cert.empty = False Then
            'Il a y une certification vendeur "manuelle" pour cette ligne on l'a rajoute
            Certif.addCertifVendor(cert)
        End If
    End Sub

    ''' <summary>
    ''' Runs one statement per comment in array order: delete, update or insert. New IDs are written
    ''' back into the array, so saving again updates those rows instead of inserting duplicates. The
    ''' date is appended with the current culture's default formatting.
    ''' </summary>
    Protected Sub EnregistreCommentaires(ByVal IDUser As Integer)

        If Not Commentaires Is Nothing Then

            For i As Integer = 0 To Commentaires.GetUpperBound(0)

                If Commentaires(i).Rang = 0 Then
                    dbAccess.executeRequeteAction("DELETE FROM COMLGNCMDCLIENT WHERE IDCOMLGNCMDCLIENT = " & Commentaires(i).IDCommentaire)
                    Continue For
                End If

                ' The Integer is converted to Boolean, so any nonzero ID selects the UPDATE
                ' branch.
                If Commentaires(i).IDCommentaire Then

                    StringBuilder = New Text.StringBuilder()
                    StringBuilder.Append("UPDATE COMLGNCMDCLIENT SET ")
                    StringBuilder.Append("RANG = ").Append(Commentaires(i).Rang).Append(", ")
                    StringBuilder.Append("VALEUR = """).Append(qt(Commentaires(i).Valeur)).Append(""", ")
                    StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
                    StringBuilder.Append("DATE = """).Append(Date.Now()).Append(""" ")
                    StringBuilder.Append("WHERE COMLGNCMDCLIENT.IDCOMLGNCMDCLIENT = ").Append(Commentaires(i).IDCommentaire)

                    dbAccess.executeRequeteAction(StringBuilder.ToString())

                Else

                    Tool.setAccesBD(dbAccess)
                    Commentaires(i).IDCommentaire = Tool.getFirstID("COMLGNCMDCLIENT", "IDCOMLGNCMDCLIENT")

                    StringBuilder = New Text.StringBuilder()
                    StringBuilder.Append("INSERT INTO COMLGNCMDCLIENT(IDCOMLGNCMDCLIENT, IDLGNCMDCLIENT, RANG, VALEUR, [USER], DATE) VALUES(")
                    StringBuilder.Append(Commentaires(i).IDCommentaire).Append(", ")
                    StringBuilder.Append(m_ID).Append(", ")
                    StringBuilder.Append(Commentaires(i).Rang).Append(", """)
                    StringBuilder.Append(qt(Commentaires(i).Valeur)).Append(""", ")
                    StringBuilder.Append(IDUser).Append(", """)
                    StringBuilder.Append(Date.Now()).Append(""")")

                    dbAccess.executeRequeteAction(StringBuilder.ToString())

                End If

            Next
        End If

    End Sub

    ''' <summary>
    ''' Replaces all characteristic values of the line: every stored row is deleted first, then one
    ''' row is inserted per array entry. Double quotes inside Valeur are doubled so the value stays
    ''' inside its quoted SQL literal.
    ''' </summary>
    Protected Sub EnregistreCaracteristiques(ByVal IDUser As Integer)

        dbAccess.executeRequeteAction("DELETE FROM CARACTLGNCMDCLIENT WHERE IDLGNCMDCLIENT = " & m_ID)

        If Not Caracteristiques Is Nothing Then

            For i As Integer = 0 To Caracteristiques.GetUpperBound(0)

                dbAccess.executeRequeteAction("INSERT INTO CARACTLGNCMDCLIENT(IDCARACT, IDLGNCMDCLIENT, VALEUR, [USER], DATE) VALUES(" & _
                                               Caracteristiques(i).Caracteristique.IDCaracteristique & ", " & m_ID & ", """ & _
                                               Replace(Caracteristiques(i).Valeur, """", """""") & """, " & IDUser & ", """ & _
                                               Date.Now.ToString & """)")

            Next

        End If

    End Sub

    ''' <summary>
    ''' Same delete-then-reinsert pattern as characteristics, but each fee gets a fresh ID from
    ''' getFirstID. Valeur is written with the invariant culture so the decimal separator is always
    ''' a point, e.g. 12,5 under a French culture becomes 12.5.
    ''' </summary>
    Protected Sub EnregistreFrais(ByVal IDUser As Integer)

        dbAccess.executeRequeteAction("DELETE FROM FRAISLGNCMDCLIENT WHERE IDLGNCMDCLIENT = " & m_ID)

        If Not Frais Is Nothing Then

            For i As Integer = 0 To Frais.GetUpperBound(0)

                Tool.setAccesBD(dbAccess)
                Frais(i).IDFraisLigne = Tool.getFirstID("FRAISLGNCMDCLIENT", "IDFRAISLGNCMDCLIENT")

                dbAccess.executeRequeteAction("INSERT INTO FRAISLGNCMDCLIENT(IDFRAISLGNCMDCLIENT, IDFRAIS, IDLGNCMDCLIENT, VALEUR, IDDEVISE, [USER], DATE) VALUES(" & _
                                              Frais(i).IDFraisLigne & ", " & _
                                              Frais(i).IDFrais & ", " & _
                                              m_ID & ", " & _
                                              Frais(i).Valeur.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", " & _
                                              Frais(i).IDDevise & ", " & _
                                              IDUser & ", """ & _
                                              Date.Now.ToString & """)")

            Next

        End If

    End Sub

    ''' <summary>
    ''' VB names are case-insensitive, so the parameter dbaccess hides the dbAccess field here. The
    ''' save therefore runs on the caller's connection instead of the instance's own, which is the
    ''' only difference from EnregistreCertifications.
    ''' </summary>
    Protected Sub EnregistreCertificationsWithExistingConnection(ByVal IDUser As Integer, ByVal dbaccess As CDBAccess)
        If Certif Is Nothing Then Exit Sub

        If Certif.certif(-1) IsNot Nothing Then
            Dim vendor_cert As CCert = Certif.certif(-1)
            Dim DBCAL As New CCertif_lgncmdclient(dbaccess)
            DBCAL.save(m_ID, vendor_cert, IDUser)
        End If
    End Sub

    ''' <summary>
    ''' Does nothing when Certif is Nothing or holds no entry at key -1; only that vendor
    ''' certificate is persisted.
    ''' </summary>
    Protected Sub EnregistreCertifications(ByVal IDUser As Integer)
        If Certif Is Nothing Then Exit Sub

        If Certif.certif(-1) IsNot Nothing Then
            Dim vendor_cert As CCert = Certif.certif(-1)
            Dim DBCAL As New CCertif_lgncmdclient(dbAccess)
            DBCAL.save(m_ID, vendor_cert, IDUser)
        End If

    End Sub

    ''' <summary>
    ''' Removes every stock reservation held by this line, whatever its RESESTOCK rank.
    ''' </summary>
    Public Sub AnnuleResa()

        Dim DS As DataSet

        'Recuperation des infos utiles avant de supprimer
        DS = dbAccess.executeRequeteSelect("SELECT LGNE.IDREF, LGNE.IDDEPOT, LGNE.IDLOCALISATION, RESESTOCK.QTEUOMBASE FROM LGNE " & _
                                           "LEFT JOIN " & _
                                           "RESESTOCK " & _
                                                "ON RESESTOCK.IDLGNE = LGNE.IDLGNE " & _
                                           "WHERE RESESTOCK.IDLGNCMDCLIENT = " & m_ID)
        dbAccess.executeRequeteAction("DELETE FROM RESESTOCK WHERE IDLGNCMDCLIENT = " & m_ID)

    End Sub

    ''' <summary>
    ''' Finds the requisition line whose IDLGNORIGINE points at the given line and deletes only the
    ''' first match. Returns that requisition's order ID, or -1 when nothing matched, so the caller
    ''' can tell whether cleanup is needed.
    ''' </summary>
    Private Function supprLgnReqInterSite(ByVal IDLgnASuppr As Integer) As Integer 'retourne l'id de la cmd client

        Dim DS As DataSet
        Dim IDCmdClient As Integer = -1

        DS = dbAccess.executeRequeteSelect("SELECT IDCMDCLIENT, IDLGNCMDCLIENT, IDREF, IDTIERSORIGINE " & _
                                           "FROM LGNCMDCLIENT " & _
                                           "WHERE IDLGNORIGINE = " & IDLgnASuppr)
        If DS.Tables(0).Rows.Count = 0 Then Return IDCmdClient

        IDCmdClient = DS.Tables(0).Rows(0)("IDCMDCLIENT")

        Dim LgnReq As New CLigneRequisition
        LgnReq.setAccesBD(dbAccess)
        LgnReq.m_ID = DS.Tables(0).Rows(0)("IDLGNCMDCLIENT")
        LgnReq.del()

        Return IDCmdClient

    End Function

    'Fonction créée pour factoriser cette partie du code
    Protected Function supprLgnPOInterSite(ByVal IDLgnASuppr As Integer, ByVal IDUser As Integer) As Integer 'retourne l'id de la cmd four

        ' Returns -1 when no purchase order line is linked to the given line. Otherwise the first
        ' linked PO is loaded in full: the linked line keeps its slot with IDPN set to 0, every
        ' other line is dropped, and modify saves the PO under IDUser.
        Dim DS As DataSet
        Dim IDCmdFour As Integer = -1
        Dim O As CPO = New CPO

        DS = dbAccess.executeRequeteSelect("SELECT IDLGNCMDFOUR, IDCMDFOUR FROM LGNCMDFOUR WHERE IDLGNCMDCLIENT = " & IDLgnASuppr)

        If DS.Tables(0).Rows.Count = 0 Then Return IDCmdFour

        Dim tabPOLnToDelete As ArrayList = New ArrayList()
        IDCmdFour = DS.Tables(0).Rows(0)("IDCMDFOUR")

        Dim i As Integer
        O.IDPO = DS.Tables(0).Rows(0)("IDCMDFOUR")
        O.setAccesBD(dbAccess)
        O.getPO()
        O.getInfosCoord("L"c)
        O.getInfosCoord("F"c)

        'Modification des lignes
        For i = 0 To O.Lignes.GetUpperBound(0)
            ' Only the first linked row's IDLGNCMDFOUR is matched; the indexes of all other PO
            ' lines are collected for removal.
            If O.Lignes(i).IDLigne = DS.Tables(0).Rows(0)("IDLGNCMDFOUR") Then
                O.Lignes(i).IDPN = 0
            Else
                tabPOLnToDelete.Add(i)
            End If
        Next

        'On commence par les index les plus élevés (sinon on va repeupler avec la mauvaise ligne)
        If Not tabPOLnToDelete Is Nothing Then
            ' Example: lines [A, B, C] with B linked gives indexes [0, 2]. Removing 2 first leaves
            ' [A, B]; removing 0 then shifts B to slot 0, leaving [B]. Ascending order would shift
            ' C into slot 1 before index 2 was removed.
            For j As Integer = tabPOLnToDelete.Count - 1 To 0 Step -1

                'Reconstruction du tableau des lignes
                For k As Integer = tabPOLnToDelete(j) + 1 To O.Lignes.GetUpperBound(0)
                    O.Lignes(k - 1) = O.Lignes(k)
                Next
                'Supprimer une case (la dernière), en retaillant le tableau
                If O.Lignes.GetUpperBound(0) > 0 Then
                    ReDim Preserve O.Lignes(O.Lignes.GetUpperBound(0) - 1)
                Else
                    O.Lignes = Nothing
                End If
            Next
        End If
        O.modify(IDUser, True)
        Return IDCmdFour

    End Function

    ''' <summary>
    ''' Called with user 0. After the linked PO line is stripped, the whole PO is deleted once no
    ''' LGNCMDFOUR rows remain for it.
    ''' </summary>
    Public Sub DeleteLienPO()

        Dim O As CPO
        Dim i As Integer
        Dim IDCmdFour As Integer

        IDCmdFour = supprLgnPOInterSite(m_ID, 0)

        If IDCmdFour <> -1 Then
            i = dbAccess.executeRequeteSelectUnique("SELECT COUNT(IDLGNCMDFOUR) FROM LGNCMDFOUR WHERE IDCMDFOUR = " & IDCmdFour)
            If i = 0 Then
                O = New CPO
                O.IDPO = IDCmdFour
                O.setAccesBD(dbAccess)
                O.del(True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Mirrors DeleteLienPO for the intersite requisition: the requisition order is deleted once
    ''' its last line is gone.
    ''' </summary>
    Private Sub DeleteLienReq()

        Dim R As CRequisition
        Dim i As Integer
        Dim IDCmdClient As Integer

        IDCmdClient = supprLgnReqInterSite(m_ID)

        If IDCmdClient <> -1 Then
            i = dbAccess.executeRequeteSelectUnique("SELECT COUNT(IDLGNCMDCLIENT) FROM LGNCMDCLIENT WHERE IDCMDCLIENT = " & IDCmdClient)
            If i = 0 Then
                R = New CRequisition
                R.IDCmdClient = IDCmdClient
                R.setAccesBD(dbAccess)
                R.del(True)
            End If
        End If

    End Sub

    Public Sub DeleteLienIntersite()

        Dim DS As DataSet
        Dim s As String

        s = "SELECT * FROM VLGNCMDCLIENT WHERE IDLGNCMDCLIENT=" & m_ID
        DS = dbAccess.executeRequeteSelect(s)

        If DS.Tables(0).Rows.Count = 1 Then
            ' The double negation reduces to "TYPEORIGINE is StockIntersite or
            ' FournisseurIntersite"; only intersite lines have requisition and PO links to remove.
            If Not ((Not (DS.Tables(0).Rows(0)("TYPEORIGINE") = TypeOrigine.StockIntersite)) AndAlso (Not (DS.Tables(0).Rows(0)("TYPEORIGINE") = TypeOrigine.FournisseurIntersite))) Then
                DeleteLienReq()
                DeleteLienPO()
            End If
        End If

    End Sub

    ''' <summary>
    ''' The order of steps matters. DeleteLienIntersite reads this line from VLGNCMDCLIENT and finds
    ''' PO lines through LGNCMDFOUR.IDLGNCMDCLIENT, so it must run before those links are nulled and
    ''' before the line row is deleted.
    ''' </summary>
    Public Sub del()

        'Suppression des références à l'expédition de cette ligne client
        If dbAccess.executeRequeteSelectUnique("select count(lgns.idlgns)  from lgns left join lgnexpclient on lgnexpclient.idlgns=lgns.idlgns where selection<>0 and idlgncmdclient = " & m_ID) <> 0 Then
            Dim s As String = "update lgnexpclient set idlgncmdclient = null where idlgncmdclient = " & m_ID
            dbAccess.executeRequeteAction(s)
        End If
        'S'il y avait des resa on les supprime
        AnnuleResa()

        'Supprime le lien intersite si existant
        DeleteLienIntersite()

        ' Quote lines and PO lines are unlinked rather than deleted, so they outlive the order
        ' line.
        dbAccess.executeRequeteAction("UPDATE LGNDEVISCLIENT SET IDLGNCMDCLIENT = NULL WHERE IDLGNCMDCLIENT = " & m_ID)
        dbAccess.executeRequeteAction("UPDATE LGNCMDFOUR SET IDLGNCMDCLIENT = NULL WHERE IDLGNCMDCLIENT = " & m_ID)
        dbAccess.executeRequeteAction("DELETE FROM LGNEXPCLIENT WHERE IDLGNCMDCLIENT = " & m_ID)
        dbAccess.executeRequeteAction("DELETE FROM LGNCMDCLIENT WHERE IDLGNCMDCLIENT = " & m_ID)
        dbAccess.executeRequeteAction("DELETE FROM COMLGNCMDCLIENT WHERE IDLGNCMDCLIENT = " & m_ID)
        dbAccess.executeRequeteAction("DELETE FROM CARACTLGNCMDCLIENT WHERE IDLGNCMDCLIENT = " & m_ID)
        dbAccess.executeRequeteAction("DELETE FROM FRAISLGNCMDCLIENT WHERE IDLGNCMDCLIENT = " & m_ID)

    End Sub

#End Region

#Region " Fonctions diverses "

    'Fonction recherchant toutes les localisations avec la quantité dispo
    'et retournant un tableau de structure de la localisation et la qté dispo
    Protected Function VerifieQtesDispo(Optional ByVal QteCommandeUOMBase As Decimal = -1, Optional ByVal QteDeliveredUOMBase As Decimal = 0) As SReservation()

        ' Greedy allocation over the rows GETLGNEDISPO returns, taken in that order. Example: need
        ' 10 with rows offering 4, 3 and 5 gives allocations 4, 3 and 3. No rows raises
        ' ArgumentNullException, and a shortfall raises ArgumentOutOfRangeException.
        Tool.setAccesBD(dbAccess)

        'Conversion de la qté d'achat en qté d'origine (en UOMBASE)
        If QteCommandeUOMBase < 0 Then
            QteCommandeUOMBase = Tool.ConvertQteUOMRef(Qte, IDPN, IDUOMVente)
        Else
            QteCommandeUOMBase = QteCommandeUOMBase - QteDeliveredUOMBase
        End If

        ' This tests the Qte field, not the parameter, so an unselected line or a zero quantity
        ' yields Nothing without calling the procedure.
        If Qte = 0 OrElse Not Selection Then Return Nothing

        Dim DS As DataSet
        StringBuilder = New Text.StringBuilder()
        StringBuilder.Append("EXEC GETLGNEDISPO ").Append(m_ID)
        StringBuilder.Append(",").Append(IDPN)
        StringBuilder.Append(",").Append(IDTiersOrigine)
        StringBuilder.Append(",").Append(IDCond)
        StringBuilder.Append(",").Append(IDUOMAchat)
        StringBuilder.Append(",").Append(IDLigneEntreeForcee)
        DS = dbAccess.executeRequeteSelect(StringBuilder.ToString)
        If DS.Tables(0).Rows.Count = 0 Then Throw New ArgumentNullException()

        Dim QteTotaleReservee As Decimal
        Dim Index As Integer
        Dim i As Integer
        Dim Retour() As SReservation

        QteTotaleReservee = 0

        While QteTotaleReservee < QteCommandeUOMBase And Index < DS.Tables(0).Rows.Count

            ' When this row covers the whole remainder, only the remainder is taken and the total
            ' reaches the target, which ends the loop.
            If QteCommandeUOMBase - QteTotaleReservee <= Converter.ConvertDBNull(DS.Tables(0).Rows(Index)("QTEDISPOUOMBASE"), 0) Then

                If Retour Is Nothing Then
                    ReDim Retour(0)
                    Retour(0).IDLgnE = Converter.ConvertDBNull(DS.Tables(0).Rows(Index)("IDLGNE"), 0)
                    Retour(0).IDLoca = Converter.ConvertDBNull(DS.Tables(0).Rows(Index)("IDLOCALISATION"), 0)
                    Retour(0).QteRese = QteCommandeUOMBase - QteTotaleReservee
                Else
                    i = Retour.GetUpperBound(0) + 1
                    ReDim Preserve Retour(i)
                    Retour(i).IDLgnE = Converter.ConvertDBNull(DS.Tables(0).Rows(Index)("IDLGNE"), 0)
                    Retour(i).IDLoca = Converter.ConvertDBNull(DS.Tables(0).Rows(Index)("IDLOCALISATION"), 0)
                    Retour(i).QteRese = QteCommandeUOMBase - QteTotaleReservee
                End If

                QteTotaleReservee = QteCommandeUOMBase

            Else

                ' Otherwise the row's entire available quantity is taken and the next row is
                ' tried.
                If Retour Is Nothing Then
                    ReDim Retour(0)
                    Retour(0).IDLgnE = Converter.ConvertDBNull(DS.Tables(0).Rows(Index)("IDLGNE"), 0)
                    Retour(0).IDLoca = Converter.ConvertDBNull(DS.Tables(0).Rows(Index)("IDLOCALISATION"), 0)
                    Retour(0).QteRese = Converter.ConvertDBNull(DS.Tables(0).Rows(Index)("QTEDISPOUOMBASE"), 0)
                Else
                    i = Retour.GetUpperBound(0) + 1
                    ReDim Preserve Retour(i)
                    Retour(i).IDLgnE = Converter.ConvertDBNull(DS.Tables(0).Rows(Index)("IDLGNE"), 0)
                    Retour(i).IDLoca = Converter.ConvertDBNull(DS.Tables(0).Rows(Index)("IDLOCALISATION"), 0)
                    Retour(i).QteRese = Converter.ConvertDBNull(DS.Tables(0).Rows(Index)("QTEDISPOUOMBASE"), 0)
                End If

                'Mise à jour de la qté totale réservée
                QteTotaleReservee += Converter.ConvertDBNull(DS.Tables(0).Rows(Index)("QTEDISPOUOMBASE"), 0)

            End If

            Index += 1

        End While

        'Fermeture du dataset
        DS = Nothing

        'Retour de la colonne de réservation
        'Nothing si QteTotaleReservée < Qte
        'Colonne si QteTotaleReservée = Qte
        If QteTotaleReservee <> QteCommandeUOMBase Then
            Retour = Nothing
            Throw New ArgumentOutOfRangeException()
        End If

        Return Retour

    End Function

    ''' <summary>
    ''' Overwrites m_ID, IDPN, IDCond, IDTiersOrigine, IDUOMAchat, Selection and Qte on this
    ''' instance, then replaces the line's reservations. QTERese is treated as a base-unit quantity
    ''' with nothing delivered.
    ''' </summary>
    Public Sub RecomputeResaForThisLgnCMDClient(ByVal IDLGNCMDCLIENT As Integer, ByVal QTERese As Decimal, ByVal idref As Integer, ByVal cond As Integer, ByVal tiers As Integer, ByVal Uoma As Integer, ByVal lgnselect As Boolean)

        Me.m_ID = IDLGNCMDCLIENT
        Me.IDPN = idref
        Me.IDCond = cond
        Me.IDTiersOrigine = tiers
        Me.IDUOMAchat = Uoma
        Me.Selection = lgnselect
        Me.Qte = QTERese

        'Verification stock dispo
        Dim LgnERese As SReservation() = VerifieQtesDispo(QTERese)

        'Enregistrement des modifications de reservation
        Me.ReserveNouvelleLgne(LgnERese, 0)

    End Sub


    ''' <summary>
    ''' Every existing reservation of the line is deleted first, row by row by IDLGNE. New rows are
    ''' then written only when the line is selected and an allocation exists; an unselected line
    ''' ends with no reservations at all.
    ''' </summary>
    Protected Sub ReserveNouvelleLgne(ByVal LgnERese As SReservation(), Optional ByVal Quantitedejareserve As Decimal = 0)

        'Suppression des anciennes réservations
        'Formation de la requete limitant aux reservations du client
        StringBuilder = New Text.StringBuilder()
        StringBuilder.Append("SELECT RESESTOCK.IDLGNE, LGNE.IDLOCALISATION, RESESTOCK.QTEUOMBASE FROM RESESTOCK INNER JOIN LGNE ON LGNE.IDLGNE = RESESTOCK.IDLGNE WHERE IDLGNCMDCLIENT = ").Append(m_ID)
        StringBuilder.Append(" ORDER BY RESESTOCK.RANG DESC")
        Dim DS As DataSet = dbAccess.executeRequeteSelect(StringBuilder.ToString)

        'supression des lignes existantes
        Dim Index As Integer = 0
        For Index = 0 To DS.Tables(0).Rows.Count - 1
            dbAccess.executeRequeteAction("DELETE RESESTOCK WHERE IDLGNCMDCLIENT = " & m_ID & " AND IDLGNE = " & DS.Tables(0).Rows(Index)("IDLGNE"))
        Next
        'si la ligne s'est retrouvé nouvellement décochée (ou sans réservation) on s'arrete ici
        If Not Selection OrElse LgnERese Is Nothing Then
            Exit Sub
        End If
        'Sinon on continue et enregistre d'abord les nouvelles réservations

        Dim i As Integer = 1
        ' Entries with zero quantity are skipped. RANG is numbered 1, 2, 3 in array order without
        ' gaps, and ReduitReservation later releases from the highest RANG down.
        For Index = 0 To LgnERese.GetUpperBound(0)

            If LgnERese(Index).QteRese > 0 Then
                StringBuilder = New Text.StringBuilder()
                StringBuilder.Append("INSERT INTO RESESTOCK(IDLGNCMDCLIENT, IDLGNE, QTEUOMBASE, RANG) VALUES(")
                StringBuilder.Append(m_ID).Append(", ")
                StringBuilder.Append(LgnERese(Index).IDLgnE).Append(", ")
                StringBuilder.Append(LgnERese(Index).QteRese.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
                StringBuilder.Append(i).Append(")")
                dbAccess.executeRequeteAction(StringBuilder.ToString())
                i += 1
            End If

        Next

    End Sub

    ''' <summary>
    ''' Releases quantity starting from the newest reservation (highest RANG). Whole rows are
    ''' deleted while the remainder covers them, then the next row is reduced. Example: ranks 1:4,
    ''' 2:3, 3:3 and releasing 5 deletes rank 3 (2 left), then reduces rank 2 from 3 to 1.
    ''' </summary>
    Protected Sub ReduitReservation(ByVal QteARetirer As Decimal)

        'Formation de la requete limitant aux reservations du client
        StringBuilder = New Text.StringBuilder()
        StringBuilder.Append("SELECT RESESTOCK.IDLGNE, LGNE.IDLOCALISATION, RESESTOCK.QTEUOMBASE FROM RESESTOCK INNER JOIN LGNE ON LGNE.IDLGNE = RESESTOCK.IDLGNE WHERE IDLGNCMDCLIENT = ").Append(m_ID)
        StringBuilder.Append(" ORDER BY RESESTOCK.RANG DESC")
        Dim DS As DataSet = dbAccess.executeRequeteSelect(StringBuilder.ToString)
        If DS.Tables(0).Rows.Count <= 0 Then Exit Sub

        Dim i As Integer = 0
        ' A request larger than everything reserved stops once all rows are deleted.
        While QteARetirer > 0 AndAlso i < DS.Tables(0).Rows.Count AndAlso QteARetirer >= DS.Tables(0).Rows(i)("QTEUOMBASE")
            QteARetirer -= DS.Tables(0).Rows(i)("QTEUOMBASE")

            dbAccess.executeRequeteAction("DELETE RESESTOCK WHERE IDLGNCMDCLIENT = " & m_ID & " AND IDLGNE = " & DS.Tables(0).Rows(i)("IDLGNE"))

            i += 1
        End While

        If QteARetirer > 0 AndAlso i < DS.Tables(0).Rows.Count AndAlso QteARetirer < DS.Tables(0).Rows(i)("QTEUOMBASE") Then
            dbAccess.executeRequeteAction("UPDATE RESESTOCK SET RESESTOCK.QTEUOMBASE = ISNULL(RESESTOCK.QTEUOMBASE, 0) - " & QteARetirer.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE IDLGNCMDCLIENT = " & m_ID & " AND IDLGNE = " & DS.Tables(0).Rows(i)("IDLGNE"))
        End If

    End Sub

    'Fonction de modification de la résa auto d'une ligne client
    Protected Sub ModifieReserveAuto(ByVal AncQte As Decimal, ByVal NvQte As Decimal, ByVal QteDelivered As Decimal)

        ' An equal quantity changes nothing. A decrease releases only the difference from the
        ' newest reservations. An increase recomputes the whole allocation for NvQte minus
        ' QteDelivered and replaces every existing reservation.
        If AncQte = NvQte Then Exit Sub

        'Cas ou on a une réduction de la quantité commandée
        If NvQte < AncQte Then

            'Qté à retirer aux reservations
            Dim QteARetirer As Decimal = AncQte - NvQte

            'Suppression/Reduction des reservations
            ReduitReservation(QteARetirer)

        Else

            'Cas ou on a une augmentation de la quantité commandée

            'Verification stock dispo
            Dim LgnERese As SReservation() = VerifieQtesDispo(NvQte, QteDelivered)

            'Enregistrement des modifications de reservation :
            'On commence par supprimer les réservations existantes, puis on ajoute les nouvelles
            ReserveNouvelleLgne(LgnERese, AncQte)

        End If

    End Sub

#End Region

#Region " New "

    ''' <summary>
    ''' Replaces the connection used by later queries. Child objects already created in the arrays
    ''' keep the connection they were given when they were built.
    ''' </summary>
    Public Sub setAccesBD(ByVal dbAccess As CDBAccess)
        Me.dbAccess = dbAccess
    End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' Declared without a type, so callers receive the Boolean boxed as Object.
    ''' </summary>
    Public ReadOnly Property IsIntersite()
        Get
            If m_TypeOrigine = TypeOrigine.StockIntersite OrElse m_TypeOrigine = TypeOrigine.FournisseurIntersite Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Compact summary of the identifying and ordering fields, for display and tracing.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return "IDREF=" & IDPN & ", PN=" & PN & ", RANG=" & Rang & ", RANGPARENT=" & RangParent & ", SELECTION=" & Selection
    End Function

    Public m_CasParticulier As TypeCasParticulier = TypeCasParticulier.NORMAL
    ''' <summary>
    ''' RangParent is set elsewhere but is read here only by ToString.
    ''' </summary>
    Public IDPN, IDCond, IDUOMVente, IDUOMAchat, IDLigneQuot, IDDeviseAchat, IDDeviseVente, IDTiersOrigine, _
           IDIncoterm, RangKitParent, IDLigneEntreeForcee, RangParent As Integer 'introduction de RangParent

    'WorkOrder
    Public IDKIT_WorkOrder As Integer
    Public m_qtePrepared As Decimal

    '-- Champs du dataset
    Public m_ID, IDLigneReqOrigine As Integer
    Public m_ExchangeRateDate As Date
    ''' <summary>
    ''' Selection gates the reservation logic: an unselected line never reserves stock, and
    ''' IsQteInPurchaseOrderSynchro treats it as in sync.
    ''' </summary>
    Public PNDuStock, LienLgnPO, DropShipment, Selection As Boolean
    Public PN, Description, Condition As String
    ''' <summary>
    ''' Qte is in the sales unit (IDUOMVente); RESESTOCK quantities are in the part's base unit.
    ''' </summary>
    Public Qte, QteShipped, QteDelivered, m_QteToReceiveInPo, m_QteBookedToDeliver As Decimal
    Public m_TypeOrigine As TypeOrigine
    Public MinQte, MaxQte, PrixUnitaireVente, PrixUnitaireAchat, PrixUnitaireRemise As Decimal
    Public Origine As String
    Public Rang As Integer
    Public DelaisVente, DelaisAchat As Integer
    Public CommAgent, MOQVente, MOQAchat, MOVAchat, MLVAchat As Decimal
    Public typeligne As TypeOrigine

    Public Commentaires() As SCommentaire
    Public Kit As Boolean
    Public Caracteristiques() As SCaracteristique 'type d'une ligne PN
    Public UOM() As CUOM
    Public IDQuotation As Integer   'type d'une ligne Quotation
    Public QuotationNumber As String   'type d'une ligne Quotation
    Public QuantiteQuot As Decimal 'Type d'une ligne Quotation ramenée dans une ligne client
    Public TypeInterchange As String
    Public Frais() As CFrais
    ''' <summary>
    ''' Left as Nothing, both certification save methods return without writing anything.
    ''' </summary>
    Public Certif As CCertGroupe = Nothing
    Public m_Item As String

End Class
