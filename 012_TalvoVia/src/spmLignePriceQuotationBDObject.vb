Imports DRADEREX_DBTools
Imports System.Text

''' <summary>
''' Class CLigneDevisClient
''' </summary>
''' <remarks>A dériver pour créer une lignedevis en mémoire, en stockage ou pour gérer l'affichage</remarks>
<Serializable()> Public MustInherit Class CLigneDevisClient

    ''' <summary>
    ''' Special cases of a quote line, stored by save and modify in IDCASPARTDEVISCLIENT. Several
    ''' names share one value, so a test against an alias matches its base case. For example, Aucun
    ''' is 0 like NORMAL, and UnknowPN, UnknownPN and pn_INEXISTANT_ou_noPrices are all 3 like
    ''' UNKNOWN_PN.
    ''' </summary>
    Public Enum TypeCasParticulier
        NORMAL = 0
        TBA = 1
        NOQUOTE = 2
        UNKNOWN_PN = 3
        ALTERNATE = 4
        ' Names used by the client, on the values above where they mean the same.
        Aucun = NORMAL
        Alternative = ALTERNATE
        UnknowPN = UNKNOWN_PN
        UnknownPN = UNKNOWN_PN
        pn_INEXISTANT_ou_noPrices = UNKNOWN_PN
    End Enum

    ''' <summary>
    ''' Defaults to NORMAL. It decides whether save and modify write PN into UNKNOWN_PN, and it
    ''' drives IsLineReadyToBeTransformedIntoRequisition.
    ''' </summary>
    Public m_CasParticulier As TypeCasParticulier = TypeCasParticulier.NORMAL

    ' 09/03/2010 : gestion de la date de taux de change REF 39 V4
    Public m_ExchangeRateDate As Date = Date.Now 'date du taux de change

#Region "Déclaration des variables"
    ''' <summary>
    ''' Key of the LGNDEVISCLIENT row. Every loader, del and each Enregistre method filters on it,
    ''' so it must hold the right row before any of them run. save overwrites it with a newly
    ''' obtained ID.
    ''' </summary>
    Public IDLigne As Integer
    ''' <summary>
    ''' Written to the IDREFPARENT column, not to a rank column.
    ''' </summary>
    Public RangParent As Integer          ' Ajouté 08022008 "Rang ref"
    ''' <summary>
    ''' Written to the IDKITPARENT column.
    ''' </summary>
    Public RangKitParent As Integer       ' Rang Ref ILP Kit : 01/08/2009
    ''' <summary>
    ''' Part key passed to the UOM and characteristic lists in getUOM and getCaracteristiques, and
    ''' written to IDREF on insert.
    ''' </summary>
    Public IDPN As Integer
    Public IDCond As Integer
    Public IDUOMAchat As Integer
    Public IDUOMVente As Integer
    Public IDDeviseAchat As Integer
    Public IDDeviseVente As Integer
    ''' <summary>
    ''' Stored in the IDFOUR column.
    ''' </summary>
    Public IDTiersOrigine As Integer
    Public IDIncoterm As Integer
    ''' <summary>
    ''' Stored in the IDLGNE column.
    ''' </summary>
    Public IDLigneEntree As Integer
    Public PNDuStock As Boolean
    ''' <summary>
    ''' Written as 1 or 0 through Convert.ToSingle. Except for ALTERNATE lines, a line must be
    ''' selected to be ready for requisition.
    ''' </summary>
    Public Selection As Boolean
    ''' <summary>
    ''' Persisted only for UNKNOWN_PN lines, in the UNKNOWN_PN column; for other cases that column
    ''' is set to NULL.
    ''' </summary>
    Public PN As String
    Public Description As String
    Public Condition As String
    ''' <summary>
    ''' Qte, MinQte and MaxQte map to the QTE, BORNEMIN and BORNEMAX columns.
    ''' </summary>
    Public Qte As Decimal
    Public MinQte As Decimal
    Public MaxQte As Decimal
    Public PrixUnitaireVente As Decimal
    Public PrixUnitaireAchat As Decimal
    Public PrixUnitaireRemise As Decimal
    Public Origine As String
    Public Rang As Integer
    Public DelaisVente As Integer
    Public CommAgent As Decimal
    Public MOQVente As Decimal
    Public DelaisAchat As Integer
    Public MOQAchat As Decimal
    Public MOVAchat As Decimal
    Public MLVAchat As Decimal
    ''' <summary>
    ''' Entry state drives EnregistreCommentaires: Rang 0 deletes the row, a non-zero IDCommentaire
    ''' updates it, and anything else is inserted.
    ''' </summary>
    Public Commentaires() As SCommentaire
    Public Kit As Boolean
    ''' <summary>
    ''' Filled by getCaracteristiques and fully rewritten by EnregistreCaracteristiques.
    ''' </summary>
    Public Caracteristiques() As SCaracteristique
    ''' <summary>
    ''' Filled by getUOM from the part's unit list; not persisted by this class.
    ''' </summary>
    Public UOM() As CUOM

    Public IDRequisition As Integer
    Public RequisitionNumber As String

    Public TypeInterchange As String
    ''' <summary>
    ''' Written to the ITEM column with embedded double quotes doubled.
    ''' </summary>
    Public m_Item As String      ' // Item de la linePN ( utiliser pour oragnixer les PN : (eq si parent, parent +.1+.1...

    ''' <summary>
    ''' Fee lines of this quote line. EnregistreFrais replaces them all, giving each a new
    ''' IDFraisLigne.
    ''' </summary>
    Public Frais() As CFrais
    ''' <summary>
    ''' Group whose entry under key -1 is the only certification this class loads and saves.
    ''' </summary>
    Public Certif As CCertGroupe


    ''' <summary>
    ''' One comment row of COMLGNDEVISCLIENT; its Rang doubles as a delete marker when 0.
    ''' </summary>
    <Serializable()> Public Structure SCommentaire
        Public IDCommentaire As Integer
        Public Rang As Integer
        Public valeur As String
    End Structure
    ''' <summary>
    ''' Pairs a characteristic definition with this line's value for it.
    ''' </summary>
    <Serializable()> Public Structure SCaracteristique
        Public Caracteristique As CCharacteristic
        Public Valeur As String
    End Structure
#End Region

#Region "Variables internes"
    ''' <summary>
    ''' Not serialized, so a deserialized instance has no connection until setAccesBD is called.
    ''' </summary>
    <NonSerialized()> Protected dbAccess As New CDBAccess
    ''' <summary>
    ''' Scratch builder shared by the save methods; each statement assigns a fresh instance before
    ''' appending.
    ''' </summary>
    Protected StringBuilder As StringBuilder
    Protected Tool As New CTools
    Protected Converter As New CConvert
#End Region

#Region "Creation / chargement"

    ''' <summary>
    ''' Returns every line of one quotation from the VLGNDEVISCLIENT view, ordered by RANG. The
    ''' column list, FROM clause and WHERE clause are handed to CreerRequeteFiltre separately, after
    ''' the tool is pointed at this object's connection.
    ''' </summary>
    Public Function getListe(ByVal IDQuotation As Integer, ByVal Spread As String, ByVal IDUser As Integer) As Data.DataSet
        Tool.setAccesBD(dbAccess)
        getListe = dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre( _
            Spread, _
            IDUser, _
            "IDLGNDEVISCLIENT, IDCMDCLIENT, IDREF, IDREFPARENT, IDKITPARENT, IDLGNE, EXCHANGERATEDATE," & _
            "IDCOND, IDUOMV, IDUOMA, IDDEVISEV, IDDEVISEA," & _
            "IDFOUR, IDCASPARTDEVISCLIENT, UNKNOWN_PN, IDINCOTERM, IDPRESTATION, SN, SELECTION, RANG, KIT, ITEM," & _
            "PNDUSTOCK ", _
            "FROM VLGNDEVISCLIENT ", _
            Nothing, _
            "WHERE IDDEVISCLIENT = " & IDQuotation & " ORDER BY RANG ASC", True, True))
    End Function
    ''' <summary>
    ''' Loads this line's comments in RANG order into Commentaires. When no row exists it returns
    ''' early and leaves any previous array untouched.
    ''' </summary>
    Public Sub getCommentaires()
        Dim DS As Data.DataSet
        DS = dbAccess.executeRequeteSelect( _
            "SELECT COMLGNDEVISCLIENT.IDCOMLGNDEVISCLIENT, COMLGNDEVISCLIENT.RANG, COMLGNDEVISCLIENT.VALEUR " & _
            "FROM COMLGNDEVISCLIENT " & _
            "WHERE COMLGNDEVISCLIENT.IDLGNDEVISCLIENT = " & IDLigne & " " & _
            "ORDER BY COMLGNDEVISCLIENT.RANG ASC")
        ' No rows: Commentaires keeps its former value, possibly Nothing.
        If DS.Tables(0).Rows.Count = 0 Then Exit Sub
        ReDim Commentaires(DS.Tables(0).Rows.Count - 1)
        Dim i As Integer
        For i = 0 To DS.Tables(0).Rows.Count - 1
            Commentaires(i).IDCommentaire = DS.Tables(0).Rows(i)("IDCOMLGNDEVISCLIENT")
            Commentaires(i).Rang = DS.Tables(0).Rows(i)("RANG")
            Commentaires(i).valeur = DS.Tables(0).Rows(i)("VALEUR")
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds UOM from the unit list of IDPN, turning database nulls into 0, False or "". With no
    ''' rows, the old array is kept.
    ''' </summary>
    Public Sub getUOM()
        Dim PNUOM As New CUOM
        Dim DS As Data.DataSet
        Dim i As Integer
        PNUOM.setAccesBD(dbAccess)
        DS = PNUOM.getListe(IDPN)
        If DS.Tables(0).Rows.Count <= 0 Then Exit Sub
        ReDim UOM(DS.Tables(0).Rows.Count - 1)
        For i = 0 To DS.Tables(0).Rows.Count - 1
            UOM(i) = New CUOM
            UOM(i).IDUOM = CInt(Converter.ConvertDBNull(DS.Tables(0).Rows(i)("IDUOM"), 0))
            UOM(i).Divisible = CBool(Converter.ConvertDBNull(DS.Tables(0).Rows(i)("DIVISIBLE"), False))
            UOM(i).UOM = CStr(Converter.ConvertDBNull(DS.Tables(0).Rows(i)("LIBELLE"), ""))
            ' A null VALEUR becomes CDec(False), which is 0.
            UOM(i).Valeur = CDec(Converter.ConvertDBNull(DS.Tables(0).Rows(i)("VALEUR"), False))
        Next
    End Sub
    ''' <summary>
    ''' Cette procedure retourne les valeurs existantes dans la base de données pour une ligne
    ''' </summary>
    ''' <remarks>
    ''' 17/01/2007 - Modification de la récupération des valeurs pour trier par rapport à "VALEUR DEFAULT"
    '''  avant la "LISTE" au lieu de l'inverse
    '''  La caracteristique pouvant se definir un à plusieurs Valeurs et obtenir une liste de valeurs recursivement
    '''  par la suite il convient de trier la liste afin d'identifier en tout premier les "VALEUR DEFAULT"
    '''  ( retour d'expérience problématique lors d'une mise à jour ( Suite à erreur de géré)
    ''' </remarks>
    Public Sub getCaracteristiques(ByVal GetValue As Boolean)
        Dim LPNCaract As New CCharacteristic
        Dim DS As DataSet
        Dim i As Integer
        LPNCaract.setAccesBD(dbAccess)
        DS = LPNCaract.getListe(IDPN)
        If DS.Tables(0).Rows.Count > 0 Then
            ReDim Caracteristiques(DS.Tables(0).Rows.Count - 1)


            For i = 0 To DS.Tables(0).Rows.Count - 1

                Caracteristiques(i).Caracteristique = New CCharacteristic
                With Caracteristiques(i).Caracteristique
                    .setAccesBD(dbAccess)
                    .IDCaracteristique = CInt(Converter.ConvertDBNull(DS.Tables(0).Rows(i)("IDCARACT"), 0))
                End With

                ' Default value, which is the final value when GetValue is False.
                Caracteristiques(i).Valeur = CStr(Converter.ConvertDBNull(DS.Tables(0).Rows(i)("VALEURDEF"), Nothing))
                ' Loads the definition so that its Liste flag is known for the fallback test
                ' below.
                Caracteristiques(i).Caracteristique.GetInfos()

                If GetValue Then
                    ' The stored value replaces the default even when the query finds nothing.
                    Caracteristiques(i).Valeur = _
                        CStr(Converter.ConvertDBNull( _
                          dbAccess.executeRequeteSelectUnique( _
                            "SELECT VALEUR FROM CARACTLGNDEVISCLIENT WHERE IDCARACT = " & _
                              Caracteristiques(i).Caracteristique.IDCaracteristique & " AND IDLGNDEVISCLIENT = " & IDLigne), Nothing))
                    ' REF 22 // 15/12/2009 : pour les caracteristiques qui sont des listes, 
                    'si la valeur est à vide et qu'un défaut est paramétré, on "choppe" le défaut
                    If (Caracteristiques(i).Caracteristique.Liste AndAlso Caracteristiques(i).Valeur = "") Then
                        ' VB treats Nothing as equal to "", so a missing row also takes this
                        ' fallback.
                        Caracteristiques(i).Valeur = CStr(Converter.ConvertDBNull(DS.Tables(0).Rows(i)("VALEURDEF"), Nothing))
                    End If
                    ' FIN REF 22
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Reloads the fees attached to this line, using the quote-line fee type, with nulls converted
    ''' to 0 or "". With no rows, Frais is left as it was.
    ''' </summary>
    Public Sub getFrais()
        Dim DS As Data.DataSet
        Dim LF As New CFrais
        Dim i As Integer
        LF.setAccesBD(dbAccess)
        DS = LF.getListe(CFrais.ETypeDeFrais.DevisClient, IDLigne)
        If DS.Tables(0).Rows.Count <= 0 Then Exit Sub
        ReDim Frais(DS.Tables(0).Rows.Count - 1)
        For i = 0 To DS.Tables(0).Rows.Count - 1
            Frais(i) = New CFrais
            Frais(i).setAccesBD(dbAccess)
            Frais(i).IDFraisLigne = CInt(Converter.ConvertDBNull(DS.Tables(0).Rows(i)("IDFRAISLGN"), 0))
            Frais(i).IDFrais = CInt(Converter.ConvertDBNull(DS.Tables(0).Rows(i)("IDFRAIS"), 0))
            Frais(i).Frais = CStr(Converter.ConvertDBNull(DS.Tables(0).Rows(i)("LIBELLE"), ""))
            Frais(i).Valeur = CDec(Converter.ConvertDBNull(DS.Tables(0).Rows(i)("VALEUR"), 0))
            Frais(i).IDDevise = CInt(Converter.ConvertDBNull(DS.Tables(0).Rows(i)("IDDEVISE"), 0))
        Next
    End Sub
    ''' <summary>
    ''' Récupération des certifications
    ''' </summary>
    Public Sub getCertifications()
        Dim LS_certif As New CCertif_lgndevisclient(dbAccess)
        Dim LC_ligneCertif As CCert
        LC_ligneCertif = LS_certif.load(IDLigne)
        ' Modif 2007-06-20
        Certif = New CCertGroupe
        Certif.addCertif(-1, LC_ligneCertif)
        ' Fin modif
    End Sub
    ''' <summary>
    ''' Deletes the line row, then its comments, characteristics and fees, each by IDLigne in a
    ''' separate statement.
    ''' </summary>
    Public Sub del()
        dbAccess.executeRequeteAction("DELETE FROM LGNDEVISCLIENT WHERE IDLGNDEVISCLIENT = " & IDLigne)
        dbAccess.executeRequeteAction("DELETE FROM COMLGNDEVISCLIENT WHERE IDLGNDEVISCLIENT = " & IDLigne)
        dbAccess.executeRequeteAction("DELETE FROM CARACTLGNDEVISCLIENT WHERE IDLGNDEVISCLIENT = " & IDLigne)
        dbAccess.executeRequeteAction("DELETE FROM FRAISLGNDEVISCLIENT WHERE IDLGNDEVISCLIENT = " & IDLigne)
    End Sub
#End Region

#Region "Enregistrements"
    ''' <summary>
    ''' Saves comments entry by entry, and only when Commentaires is set. Rank 0 deletes by ID, a
    ''' known ID updates rank, text, user and timestamp, and any other entry is inserted under a new
    ''' ID. That ID is written back into the array, so a second save updates the row instead of
    ''' inserting it again.
    ''' </summary>
    Protected Sub EnregistreCommentaires(ByVal IDUser As Integer)
        Dim i As Integer
        If Not Commentaires Is Nothing Then
            For i = 0 To Commentaires.GetUpperBound(0)
                If Commentaires(i).Rang = 0 Then
                    dbAccess.executeRequeteAction("DELETE FROM COMLGNDEVISCLIENT WHERE IDCOMLGNDEVISCLIENT = " & Commentaires(i).IDCommentaire)
                ElseIf Commentaires(i).IDCommentaire <> 0 Then
                    StringBuilder = New StringBuilder
                    StringBuilder.Append("UPDATE COMLGNDEVISCLIENT SET ")
                    StringBuilder.Append("RANG = ").Append(Commentaires(i).Rang).Append(", ")
                    StringBuilder.Append("VALEUR = """).Append(qt(Commentaires(i).valeur)).Append(""", ")
                    StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
                    StringBuilder.Append("DATE = """).Append(Date.Now).Append(""" ")
                    StringBuilder.Append("WHERE COMLGNDEVISCLIENT.IDCOMLGNDEVISCLIENT = ").Append(Commentaires(i).IDCommentaire)
                    dbAccess.executeRequeteAction(StringBuilder.ToString)
                Else
                    Tool.setAccesBD(dbAccess)
                    ' The new key is kept in the entry itself so later saves take the update
                    ' branch.
                    Commentaires(i).IDCommentaire = Tool.getFirstID("COMLGNDEVISCLIENT", "IDCOMLGNDEVISCLIENT")
                    StringBuilder = New StringBuilder
                    StringBuilder.Append("INSERT INTO COMLGNDEVISCLIENT(")
                    StringBuilder.Append("IDCOMLGNDEVISCLIENT, ")
                    StringBuilder.Append("IDLGNDEVISCLIENT, ")
                    StringBuilder.Append("RANG, VALEUR, [USER], DATE")
                    StringBuilder.Append(") VALUES(")
                    StringBuilder.Append(Commentaires(i).IDCommentaire).Append(", ")
                    StringBuilder.Append(IDLigne).Append(", ")
                    StringBuilder.Append(Commentaires(i).Rang).Append(", """)
                    StringBuilder.Append(qt(Commentaires(i).valeur)).Append(""", ")
                    StringBuilder.Append(IDUser).Append(", """)
                    StringBuilder.Append(Date.Now).Append(""")")
                    dbAccess.executeRequeteAction(StringBuilder.ToString)
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Replace-all save: deletes every characteristic row of the line, then inserts one row per
    ''' entry. An empty or Nothing array therefore clears them all. Embedded double quotes are
    ''' doubled, so 5"x is written as 5""x.
    ''' </summary>
    Protected Sub EnregistreCaracteristiques(ByVal IDUser As Integer)
        Dim i As Integer

        dbAccess.executeRequeteAction("DELETE FROM CARACTLGNDEVISCLIENT WHERE IDLGNDEVISCLIENT = " & IDLigne)

        If Not Caracteristiques Is Nothing Then
            For i = 0 To Caracteristiques.GetUpperBound(0)

                dbAccess.executeRequeteAction( _
                  "INSERT INTO CARACTLGNDEVISCLIENT(" & _
                      "IDCARACT, IDLGNDEVISCLIENT, VALEUR, [USER], DATE" & _
                  ") VALUES(" & Caracteristiques(i).Caracteristique.IDCaracteristique & ", " & _
                      IDLigne & ", """ & Replace(Caracteristiques(i).Valeur, """", """""") & """, " & _
                      IDUser & ", """ & Date.Now.ToString & """)")
            Next
        End If
    End Sub
    ''' <summary>
    ''' Replace-all save of fees: deletes the line's fee rows, then inserts each fee under a newly
    ''' obtained ID that is written back into the entry.
    ''' </summary>
    Protected Sub EnregistreFrais(ByVal IDUser As Integer)
        Dim i As Integer
        dbAccess.executeRequeteAction("DELETE FROM FRAISLGNDEVISCLIENT WHERE IDLGNDEVISCLIENT = " & IDLigne)
        If Not Frais Is Nothing Then
            For i = 0 To Frais.GetUpperBound(0)
                Tool.setAccesBD(dbAccess)
                Frais(i).IDFraisLigne = Tool.getFirstID("FRAISLGNDEVISCLIENT", "IDFRAISLGNDEVISCLIENT")
                dbAccess.executeRequeteAction( _
                  "INSERT INTO FRAISLGNDEVISCLIENT(" & _
                      "IDFRAISLGNDEVISCLIENT, IDFRAIS, IDLGNDEVISCLIENT, VALEUR, IDDEVISE, [USER], DATE" & _
                  ") VALUES(" & _
                      Frais(i).IDFraisLigne & ", " & _
                      Frais(i).IDFrais & ", " & _
                      IDLigne & ", " & _
                      Frais(i).Valeur.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", " & _
                      Frais(i).IDDevise & ", " & _
                      IDUser & ", """ & _
                      Date.Now.ToString & """)")
            Next
        End If
    End Sub
    ''' <summary>
    ''' Saves only when a group exists and holds an entry under key -1, as set up by
    ''' getCertifications.
    ''' </summary>
    Protected Sub EnregistreCertifications(ByVal IDUser As Integer)
        ' Modif 20070620
        If Not Certif Is Nothing AndAlso Not Certif.certif(-1) Is Nothing Then
            Dim LI_certif As CCert
            LI_certif = Certif.certif(-1)
            ' le save s'occupe de minimiser les actions SQL
            Dim LS_certifDevisCli As New CCertif_lgndevisclient(dbAccess)
            LS_certifDevisCli.save(IDLigne, LI_certif, IDUser)
        End If
        ' Fin modif
    End Sub
#End Region

    ''' <summary>
    ''' Replaces the connection used by every query here. It must be called after deserialization
    ''' and whenever lines should share a caller's connection.
    ''' </summary>
    Public Sub setAccesBD(ByVal dbAccess As CDBAccess)
        Me.dbAccess = dbAccess
    End Sub

    'fonctions "métier" supplémentaires notamment de la transformation en réquisition

    Public Function IsLineReadyToBeTransformedIntoRequisition() As Boolean
        ' ALTERNATE lines return True whether or not they are selected. For every other case, the
        ' line must be selected and NORMAL. For example, a selected TBA line gives False, an
        ' unselected NORMAL line gives False, and an unselected ALTERNATE line gives True.
        If Me.m_CasParticulier = TypeCasParticulier.ALTERNATE Then ' lignes alternates toujours transformées en réquis
            '      // cas des alternates sans prix
            '      // donc toujours à true car depuis le devis, une décision contraire doit avoir été prise négativement
            Return True
        Else
            '      // cas des lignes TBA : la ligne est à false sauf si 
            '      // par conséquent cette ligne tba a été créée par un echange
            '      // ou un mise à jour depuis un leadtime/prix : la ligne est à false puis deviens à true
        End If
        ' Reached only for non-ALTERNATE cases, so from here the result is true only for a
        ' selected NORMAL line.
        If Not Selection Then Return False

        ' cas normal par défaut
        Return (m_CasParticulier = TypeCasParticulier.NORMAL _
                  OrElse m_CasParticulier = TypeCasParticulier.ALTERNATE)
    End Function

End Class
''' <summary>
''' Concrete quote line that adds inserting and updating the LGNDEVISCLIENT row and its dependent
''' rows.
''' </summary>
<Serializable()> Public Class CLigneQuotation
    Inherits CLigneDevisClient
    ''' <summary>
    ''' Always inserts a new row under a newly obtained ID, overwriting IDLigne, and then saves
    ''' comments, characteristics, fees and certifications under that ID. The ID must be assigned
    ''' before the child saves, since each of them filters on IDLigne.
    ''' </summary>
    Public Sub save(ByVal IDQuotation As Integer, _
                    ByVal IDUser As Integer)
        Tool.setAccesBD(dbAccess)
        IDLigne = Tool.getFirstID("LGNDEVISCLIENT", "IDLGNDEVISCLIENT")
        StringBuilder = New StringBuilder
        ' Values are appended below in exactly this column order, 35 in all. Any added or removed
        ' column needs a matching value at the same position.
        StringBuilder.Append("INSERT INTO LGNDEVISCLIENT(" & _
                "IDLGNDEVISCLIENT, " & _
                "SELECTION, " & _
                "IDREF, " & _
                "IDREFPARENT, " & _
                "IDDEVISCLIENT, " & _
                "IDCOND, " & _
                "IDDEVISEV, " & _
                "IDDEVISEA, " & _
                "IDFOUR, " & _
                "IDLGNE, " & _
                "QTE, " & _
                "BORNEMIN, " & _
                "BORNEMAX, " & _
                "PRIXUNITV, " & _
                "PRIXREMISE, " & _
                "RANG, " & _
                "DELAIS, " & _
                "PRIXUNITA, " & _
                "IDUOMA, " & _
                "IDUOMV, " & _
                "IDINCOTERM, " & _
                "MOQ, " & _
                "DELAISA, " & _
                "MOQA, " & _
                "MOVA, " & _
                "MLVA, " & _
                "AGENT, " & _
                "KIT, " & _
                "IDKITPARENT, " & _
                "EXCHANGERATEDATE, " & _
                "[USER], DATE,IDCASPARTDEVISCLIENT,ITEM,UNKNOWN_PN) VALUES(")
        StringBuilder.Append(IDLigne).Append(", ")
        ' Booleans become 1 or 0.
        StringBuilder.Append(Convert.ToSingle(Selection)).Append(", ")
        StringBuilder.Append(IDPN).Append(", ")
        StringBuilder.Append(RangParent).Append(", ")
        StringBuilder.Append(IDQuotation).Append(", ")
        StringBuilder.Append(IDCond).Append(", ")
        StringBuilder.Append(IDDeviseVente).Append(", ")
        StringBuilder.Append(IDDeviseAchat).Append(", ")
        StringBuilder.Append(IDTiersOrigine).Append(", ")
        StringBuilder.Append(IDLigneEntree).Append(", ")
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
        ' The trailing quote opens the quoted exchange-rate date written next.
        StringBuilder.Append(RangKitParent).Append(", """)
        ' 26/02/2010 : EXCHANGERATEDATE
        StringBuilder.Append(m_ExchangeRateDate).Append(""", ")
        ' Fin 26/02/2010
        StringBuilder.Append(IDUser).Append(", """)
        ' 15/03/2010 : ajout CasParticulier et Item pour le devis
        StringBuilder.Append(Date.Now).Append(""", ")
        ' Special case goes into IDCASPARTDEVISCLIENT.
        StringBuilder.Append(m_CasParticulier).Append(", ")
        StringBuilder.Append("""").Append(Replace(m_Item, """", """""")).Append(""", ")
        ' Only UNKNOWN_PN lines store their PN text; all others store NULL, which closes the
        ' VALUES list either way.
        If (m_CasParticulier = TypeCasParticulier.UNKNOWN_PN) Then
            StringBuilder.Append("""").Append(Replace(PN, """", """""")).Append(""")")
        Else
            StringBuilder.Append("NULL)")
        End If
        ' The main row is written before the child rows that reference it.
        dbAccess.executeRequeteAction(StringBuilder.ToString)

        ' fin 15/03/2010

        ' enregistrement des objets liés
        ' Modif des Commentaires
        EnregistreCommentaires(IDUser)

        ' Modif des Caracteristiques
        EnregistreCaracteristiques(IDUser)

        ' Modif des frais
        EnregistreFrais(IDUser)

        ' Ajouts des certifications
        EnregistreCertifications(IDUser)


    End Sub
    ''' <summary>
    ''' Updates the existing row identified by IDLigne, then rewrites the same dependent rows as
    ''' save. IDREF and IDDEVISCLIENT are not in the SET list, so the part and the quotation of a
    ''' line keep their inserted values.
    ''' </summary>
    Public Sub modify(ByVal IDUser As Integer)
        StringBuilder = New StringBuilder
        StringBuilder.Append("UPDATE LGNDEVISCLIENT SET SELECTION = ").Append(Convert.ToSingle(Selection)).Append(", ")
        StringBuilder.Append("IDCOND = ").Append(IDCond).Append(", ")
        StringBuilder.Append("IDDEVISEV = ").Append(IDDeviseVente).Append(", ")
        StringBuilder.Append("IDDEVISEA = ").Append(IDDeviseAchat).Append(", ")
        StringBuilder.Append("IDFOUR = ").Append(IDTiersOrigine).Append(", ")
        StringBuilder.Append("IDLGNE = ").Append(IDLigneEntree).Append(", ")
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
        ' RangParent and RangKitParent go to the same columns as in save.
        StringBuilder.Append("IDREFPARENT = ").Append(RangParent).Append(", ")
        ' 26/02/2010 : EXCHANGERATEDATE
        StringBuilder.Append("EXCHANGERATEDATE = """).Append(m_ExchangeRateDate).Append(""", ")
        ' Fin 26/02/2010
        StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")

        ' 15/03/2010 : ajout CasParticulier et Item pour le devis
        StringBuilder.Append("DATE = """).Append(Date.Now).Append(""", ")
        ' Same special-case and PN rule as save, so switching a line away from UNKNOWN_PN clears
        ' its stored PN.
        StringBuilder.Append("IDCASPARTDEVISCLIENT = ").Append(m_CasParticulier).Append(", ")
        StringBuilder.Append("ITEM = """).Append(Replace(m_Item, """", """""")).Append(""", ")
        If (m_CasParticulier = TypeCasParticulier.UNKNOWN_PN) Then
            StringBuilder.Append("UNKNOWN_PN = """).Append(Replace(PN, """", """""")).Append(""" ")
        Else
            StringBuilder.Append("UNKNOWN_PN = NULL ")
        End If
        ' Targets the single row whose key is IDLigne; if IDLigne matches no row, nothing is
        ' updated, yet the child saves below still run.
        StringBuilder.Append("WHERE LGNDEVISCLIENT.IDLGNDEVISCLIENT = ").Append(IDLigne)
        dbAccess.executeRequeteAction(StringBuilder.ToString)
        ' fin 15/03/2010

        ' enregistrement des objets liés
        ' Modif des Commentaires
        EnregistreCommentaires(IDUser)

        ' Modif des Caracteristiques
        EnregistreCaracteristiques(IDUser)

        ' Modif des frais
        EnregistreFrais(IDUser)

        ' Modif des certifications
        EnregistreCertifications(IDUser)


    End Sub

End Class
