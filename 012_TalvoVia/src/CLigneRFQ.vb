Imports DRADEREX_DBTools
Imports System.Text
Imports System.Globalization

''' <summary>
''' Holds one line of a supplier quote (a row of LGNDEVISFOUR) together with its comments,
''' characteristics, units, charges and certification. The get methods read these parts through one
''' shared CDBAccess, and save or modify write the main row first and then each part keyed by
''' IDLigne.
''' </summary>
<Serializable()> _
Public Class CLigneRFQ

#Region " Variables "

    '****************************************************************************************************************
    '                                               VARIABLES
    '****************************************************************************************************************

    <Serializable()> _
    Public Structure SCaracteristique

        ''' <summary>
        ''' Characteristic definition, loaded by getCaracteristiques with GetInfos so that its Liste
        ''' flag is available.
        ''' </summary>
        Public Caracteristique As CCharacteristic
        ''' <summary>
        ''' Text written to CARACTLGNDEVISFOUR.VALEUR. For list characteristics getCaracteristiques
        ''' turns an empty stored value into Nothing.
        ''' </summary>
        Public Valeur As String

    End Structure

    ''' <summary>
    ''' One comment of the line. EnregistreCommentaires reads Rang 0 as "delete" and IDCommentaire 0
    ''' as "insert as new".
    ''' </summary>
    <Serializable()> _
Public Structure SCommentaire

        Public IDCommentaire As Integer
        Public Rang As Integer
        Public valeur As String

    End Structure

    ''' <summary>
    ''' Key of the LGNDEVISFOUR row. save assigns it, and every child load, save and delete filters
    ''' on it, so it must be set before any of them runs.
    ''' </summary>
    Public IDLigne As Integer
    ''' <summary>
    ''' Stored in IDREFPARENT. getListe joins it to the RANG of another line of the same quote, so
    ''' it holds the parent line's Rang rather than a row ID.
    ''' </summary>
    Public RangParent As Integer
    Public IDPN As Integer
    Public IDCond As Integer
    Public IDUOM As Integer
    Public IDLignePO As Integer
    Public IDDevise As Integer
    Public IDFournisseur As Integer
    ''' <summary>
    ''' Stored in IDKITPARENT, the same way RangParent is stored in IDREFPARENT.
    ''' </summary>
    Public RangKitParent As Integer
    ''' <summary>
    ''' Written as 1 or 0 through Convert.ToSingle.
    ''' </summary>
    Public Selection As Boolean
    Public PN As String
    Public Description As String
    ''' <summary>
    ''' Qte, MinQte and MaxQte map to QTE, BORNEMIN and BORNEMAX.
    ''' </summary>
    Public Qte As Decimal
    Public MinQte As Decimal
    Public MaxQte As Decimal
    Public PrixUnitaire As Decimal
    Public Origine As String
    Public Rang As Integer
    Public Delais As Integer
    Public MOQ As Decimal
    Public Kit As Boolean
    Public Caracteristiques() As SCaracteristique
    Public Commentaires() As SCommentaire
    ''' <summary>
    ''' Filled by getUOM from the units defined for part IDPN.
    ''' </summary>
    Public UOM() As CUOM
    Public TypeInterchange As String
    Public Frais() As CFrais
    Public certif As CCert

    ''' <summary>
    ''' Excluded from serialization, so a deserialized instance has no connection until setAccesBD
    ''' is called. Every query in the class goes through this field.
    ''' </summary>
    <NonSerialized()> Private dbAccess As New CDBAccess
    ''' <summary>
    ''' Shared buffer that each write method recreates before building its own statement.
    ''' </summary>
    Private StringBuilder As StringBuilder
    ''' <summary>
    ''' Tool must be bound to dbAccess before getFirstID or CreerRequeteFiltre, which is why
    ''' setAccesBD is called just before each use.
    ''' </summary>
    Private Tool As New CTools
    Private Converter As New CConvert

#End Region

#Region " Récupération d'informations "

    '****************************************************************************************************************
    '                                               RECUPERATION D'INFORMATIONS
    '****************************************************************************************************************

    Public Function getListe(ByVal IDRFQ As Integer, ByVal Spread As String, ByVal IDUser As Integer) As DataSet

        Tool.setAccesBD(dbAccess)
        ' Tool.CreerRequeteFiltre combines the Spread and IDUser filter with this column list,
        ' FROM clause and WHERE, sorted by RANG. The self-join LGNDEVISFOUR2 finds the parent line
        ' of the same quote whose RANG equals IDREFPARENT. INTERCHANGE then links this part as
        ' IDREF2 to the parent's part as IDREF1. LEFT JOINs keep lines with no supplier, order,
        ' unit or parent.
        Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "LGNDEVISFOUR.IDLGNDEVISFOUR, LGNDEVISFOUR.IDREF, LGNDEVISFOUR.IDREFPARENT, LGNDEVISFOUR.IDKITPARENT, LGNDEVISFOUR.IDCOND, LGNDEVISFOUR.IDUOM, LGNDEVISFOUR.IDLGNCMDFOUR, LGNDEVISFOUR.IDDEVISE, LGNDEVISFOUR.IDFOUR, LGNDEVISFOUR.SELECTION, LGNDEVISFOUR.RANG, LGNDEVISFOUR.KIT, LGNDEVISFOUR.PRIXUNIT, LGNDEVISFOUR.QTE ", _
                                                                     "FROM LGNDEVISFOUR INNER JOIN REF ON LGNDEVISFOUR.IDREF = REF.IDREF LEFT JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION LEFT JOIN TIERS ON TIERS.IDTIERS = LGNDEVISFOUR.IDFOUR LEFT JOIN LGNCMDFOUR ON LGNCMDFOUR.IDLGNCMDFOUR = LGNDEVISFOUR.IDLGNCMDFOUR LEFT JOIN CMDFOUR ON CMDFOUR.IDCMDFOUR = LGNCMDFOUR.IDCMDFOUR LEFT JOIN UOM ON UOM.IDUOM = LGNDEVISFOUR.IDUOM LEFT JOIN LGNDEVISFOUR AS LGNDEVISFOUR2 ON LGNDEVISFOUR.IDREFPARENT = LGNDEVISFOUR2.RANG AND LGNDEVISFOUR.IDDEVISFOUR = LGNDEVISFOUR2.IDDEVISFOUR LEFT JOIN INTERCHANGE ON LGNDEVISFOUR.IDREF = INTERCHANGE.IDREF2 AND INTERCHANGE.IDREF1 = LGNDEVISFOUR2.IDREF LEFT JOIN RELATIONTYPEINTERCHANGE ON RELATIONTYPEINTERCHANGE.IDRELATION = INTERCHANGE.IDRELATION", _
                                                                     , "WHERE LGNDEVISFOUR.IDDEVISFOUR = " & IDRFQ & " ORDER BY LGNDEVISFOUR.RANG ASC", True, True))

    End Function

    ''' <summary>
    ''' Unfiltered list of one quote's lines for a single supplier, in RANG order. Unlike the other
    ''' overload it returns BORNEMIN, BORNEMAX, MOQ and DELAIS and uses no joins.
    ''' </summary>
    Public Function getListe(ByVal IDDevisFourPal As Integer, ByVal IDFournisseur As Integer) As DataSet

        Tool.setAccesBD(dbAccess)
        Return dbAccess.executeRequeteSelect("SELECT LGNDEVISFOUR.IDLGNDEVISFOUR, LGNDEVISFOUR.IDREF, LGNDEVISFOUR.IDCOND, LGNDEVISFOUR.IDDEVISE, LGNDEVISFOUR.QTE, LGNDEVISFOUR.PRIXUNIT, LGNDEVISFOUR.IDUOM, LGNDEVISFOUR.IDREFPARENT, LGNDEVISFOUR.BORNEMIN, " & _
                                              " LGNDEVISFOUR.BORNEMAX, " & _
                                              " LGNDEVISFOUR.SELECTION, LGNDEVISFOUR.MOQ, LGNDEVISFOUR.DELAIS, LGNDEVISFOUR.IDKITPARENT, LGNDEVISFOUR.KIT FROM LGNDEVISFOUR WHERE LGNDEVISFOUR.IDDEVISFOUR = " & IDDevisFourPal & " AND IDFOUR = " & IDFournisseur & " ORDER BY LGNDEVISFOUR.RANG ASC")

    End Function

    Public Sub getCommentaires()

        ' Requires IDLigne. Rows come back by RANG, so array index follows comment rank.
        Dim Resultat As DataSet = dbAccess.executeRequeteSelect("SELECT COMLGNDEVISFOUR.IDCOMLGNDEVISFOUR, COMLGNDEVISFOUR.RANG, COMLGNDEVISFOUR.VALEUR FROM COMLGNDEVISFOUR WHERE COMLGNDEVISFOUR.IDLGNDEVISFOUR = " & IDLigne & " ORDER BY COMLGNDEVISFOUR.RANG ASC")
        Dim i As Integer

        ' With no rows, Commentaires is left as it was rather than cleared.
        If Resultat.Tables(0).Rows.Count = 0 Then Exit Sub

        ' ReDim without Preserve replaces the array, sized to the row count. For example, three
        ' rows give indices 0 to 2.
        ReDim Commentaires(Resultat.Tables(0).Rows.Count - 1)
        For i = 0 To Resultat.Tables(0).Rows.Count - 1
            Commentaires(i).IDCommentaire = Resultat.Tables(0).Rows(i).Item("IDCOMLGNDEVISFOUR")
            Commentaires(i).Rang = Resultat.Tables(0).Rows(i).Item("RANG")
            Commentaires(i).valeur = Resultat.Tables(0).Rows(i).Item("VALEUR")
        Next

    End Sub

    ''' <summary>
    ''' Loads the units of part IDPN through CUOM.getListe, mapping DBNull columns to the defaults
    ''' given to ConvertDBNull. An empty result leaves UOM unchanged.
    ''' </summary>
    Public Sub getUOM()

        Dim oUOM As New CUOM
        Dim dsUOM As DataSet
        Dim i As Integer
        oUOM.setAccesBD(dbAccess)
        dsUOM = oUOM.getListe(IDPN)
        If dsUOM.Tables(0).Rows.Count > 0 Then

            ReDim UOM(dsUOM.Tables(0).Rows.Count - 1)

            For i = 0 To dsUOM.Tables(0).Rows.Count - 1

                UOM(i) = New CUOM
                UOM(i).IDUOM = Converter.ConvertDBNull(dsUOM.Tables(0).Rows(i)("IDUOM"), 0)
                UOM(i).Divisible = Converter.ConvertDBNull(dsUOM.Tables(0).Rows(i)("DIVISIBLE"), False)
                UOM(i).UOM = Converter.ConvertDBNull(dsUOM.Tables(0).Rows(i)("LIBELLE"), "")
                UOM(i).Valeur = Converter.ConvertDBNull(dsUOM.Tables(0).Rows(i)("VALEUR"), False)
            Next

        End If

    End Sub

    ''' <summary>
    ''' Builds one entry per characteristic defined for IDPN, starting from its default VALEURDEF.
    ''' When GetValue is True, the value stored for this line (IDLigne) replaces the default.
    ''' </summary>
    Public Sub getCaracteristiques(ByVal GetValue As Boolean)

        Dim oCaracteristique As New CCharacteristic
        oCaracteristique.setAccesBD(dbAccess)
        Dim dsCaracteristiques As DataSet
        Dim i As Integer

        dsCaracteristiques = oCaracteristique.getListe(IDPN)

        If dsCaracteristiques.Tables(0).Rows.Count > 0 Then

            ReDim Caracteristiques(dsCaracteristiques.Tables(0).Rows.Count - 1)
            For i = 0 To dsCaracteristiques.Tables(0).Rows.Count - 1
                Caracteristiques(i).Caracteristique = New CCharacteristic
                Caracteristiques(i).Caracteristique.setAccesBD(dbAccess)
                Caracteristiques(i).Caracteristique.IDCaracteristique = Converter.ConvertDBNull(dsCaracteristiques.Tables(0).Rows(i)("IDCARACT"), 0)
                Caracteristiques(i).Valeur = Converter.ConvertDBNull(dsCaracteristiques.Tables(0).Rows(i)("VALEURDEF"), )
                ' Runs after IDCaracteristique and setAccesBD are set, since GetInfos loads the
                ' Liste flag tested below.
                Caracteristiques(i).Caracteristique.GetInfos()
                If GetValue Then
                    Caracteristiques(i).Valeur = Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT VALEUR FROM CARACTLGNDEVISFOUR WHERE IDCARACT = " & Caracteristiques(i).Caracteristique.IDCaracteristique & " AND IDLGNDEVISFOUR = " & IDLigne))
                    ' For a list characteristic, an empty stored value becomes Nothing instead of
                    ' an empty text.
                    If Caracteristiques(i).Caracteristique.Liste = True AndAlso Caracteristiques(i).Valeur = "" Then
                        Caracteristiques(i).Valeur = Nothing
                    End If
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Loads charges of type DevisFournisseur attached to IDLigne. Each charge gets the shared
    ''' connection so it can run its own queries.
    ''' </summary>
    Public Sub getFrais()

        Dim oFrais As New CFrais
        Dim dsFrais As DataSet
        Dim i As Integer
        oFrais.setAccesBD(dbAccess)
        dsFrais = oFrais.getListe(CFrais.ETypeDeFrais.DevisFournisseur, IDLigne)
        If dsFrais.Tables(0).Rows.Count > 0 Then

            ReDim Frais(dsFrais.Tables(0).Rows.Count - 1)

            For i = 0 To dsFrais.Tables(0).Rows.Count - 1

                Frais(i) = New CFrais
                Frais(i).setAccesBD(dbAccess)
                Frais(i).IDFraisLigne = Converter.ConvertDBNull(dsFrais.Tables(0).Rows(i)("IDFRAISLGN"), 0)
                Frais(i).IDFrais = Converter.ConvertDBNull(dsFrais.Tables(0).Rows(i)("IDFRAIS"), 0)
                Frais(i).Frais = Converter.ConvertDBNull(dsFrais.Tables(0).Rows(i)("LIBELLE"), "")
                Frais(i).Valeur = Converter.ConvertDBNull(dsFrais.Tables(0).Rows(i)("VALEUR"), 0)
                Frais(i).IDDevise = Converter.ConvertDBNull(dsFrais.Tables(0).Rows(i)("IDDEVISE"), 0)
            Next

        End If


    End Sub

    ''' <summary>
    ''' certif receives whatever load returns for IDLigne. EnregistreCertifications writes it back
    ''' only when it is not Nothing.
    ''' </summary>
    Public Sub getCertifications()

        Dim oCertif As New CCertif_lgndevisfour(dbAccess)
        certif = oCertif.load(IDLigne)


    End Sub

#End Region

#Region " Enregistrements "

    '****************************************************************************************************************
    '                                               ENREGISTREMENTS
    '****************************************************************************************************************

    Public Sub save(ByVal IDRFQ As Integer, ByVal IDUser As Integer)

        ' Binds Tool before getFirstID allocates the new IDLigne below.
        Tool.setAccesBD(dbAccess)

        ' Crée les informations principales
        IDLigne = Tool.getFirstID("LGNDEVISFOUR", "IDLGNDEVISFOUR")
        ' The 21 values appended below must follow the column list exactly. Adding a column means
        ' adding its value at the same position.
        StringBuilder = New StringBuilder
        StringBuilder.Append("INSERT INTO LGNDEVISFOUR(IDLGNDEVISFOUR, SELECTION, IDREF, IDREFPARENT, IDDEVISFOUR, IDCOND, IDLGNCMDFOUR, IDDEVISE, IDFOUR, QTE, BORNEMIN, BORNEMAX, PRIXUNIT, RANG, DELAIS, IDUOM, MOQ, KIT, IDKITPARENT, [USER], DATE) VALUES(")
        StringBuilder.Append(IDLigne).Append(", ")
        ' Convert.ToSingle maps True to 1 and False to 0.
        StringBuilder.Append(Convert.ToSingle(Selection)).Append(", ")
        StringBuilder.Append(IDPN).Append(", ")
        StringBuilder.Append(RangParent).Append(", ")
        StringBuilder.Append(IDRFQ).Append(", ")
        StringBuilder.Append(IDCond).Append(", ")
        StringBuilder.Append(IDLignePO).Append(", ")
        StringBuilder.Append(IDDevise).Append(", ")
        StringBuilder.Append(IDFournisseur).Append(", ")
        ' InvariantCulture writes 12.5 as "12.5". Under a French culture it would be "12,5", and
        ' the comma would split it into two values.
        StringBuilder.Append(Qte.ToString(CultureInfo.InvariantCulture)).Append(", ")
        StringBuilder.Append(MinQte.ToString(CultureInfo.InvariantCulture)).Append(", ")
        StringBuilder.Append(MaxQte.ToString(CultureInfo.InvariantCulture)).Append(", ")
        StringBuilder.Append(PrixUnitaire.ToString(CultureInfo.InvariantCulture)).Append(", ")
        StringBuilder.Append(Rang).Append(", ")
        StringBuilder.Append(Delais).Append(", ")
        StringBuilder.Append(IDUOM).Append(", ")
        StringBuilder.Append(MOQ.ToString(CultureInfo.InvariantCulture)).Append(", ")
        StringBuilder.Append(Convert.ToSingle(Kit)).Append(", ")
        StringBuilder.Append(RangKitParent).Append(", ")
        StringBuilder.Append(IDUser).Append(", """)
        ' The timestamp is appended with the current culture's format inside double quotes.
        StringBuilder.Append(DateTime.Now).Append(""")")


        ' The main row is inserted before its children, which all carry the IDLigne assigned
        ' above.
        dbAccess.executeRequeteAction(StringBuilder.ToString)

        ' Crée les commentaires
        EnregistreCommentaires(IDUser)

        ' Crée les caracteristiques
        EnregistreCaracteristiques(IDUser)

        ' crée les frais
        EnregistreFrais(IDUser)

        ' Crée les Certifications
        EnregistreCertifications(IDUser)

    End Sub

    ''' <summary>
    ''' Rewrites every editable column of row IDLigne, leaving IDREF, IDDEVISFOUR and IDLGNCMDFOUR
    ''' unchanged. It then resaves comments, characteristics, charges and certification.
    ''' </summary>
    Public Sub modify(ByVal IDUser As Integer)

        StringBuilder = New System.Text.StringBuilder
        StringBuilder.Append("UPDATE LGNDEVISFOUR SET SELECTION = ").Append(Convert.ToSingle(Selection)).Append(", ")
        StringBuilder.Append("IDCOND = ").Append(IDCond).Append(", ")
        StringBuilder.Append("IDDEVISE = ").Append(IDDevise).Append(", ")
        StringBuilder.Append("IDFOUR = ").Append(IDFournisseur).Append(", ")
        StringBuilder.Append("QTE = ").Append(Qte.ToString(CultureInfo.InvariantCulture)).Append(", ")
        StringBuilder.Append("BORNEMIN = ").Append(MinQte.ToString(CultureInfo.InvariantCulture)).Append(", ")
        StringBuilder.Append("BORNEMAX = ").Append(MaxQte.ToString(CultureInfo.InvariantCulture)).Append(", ")
        StringBuilder.Append("PRIXUNIT = ").Append(PrixUnitaire.ToString(CultureInfo.InvariantCulture)).Append(", ")
        StringBuilder.Append("RANG = ").Append(Rang).Append(", ")
        StringBuilder.Append("DELAIS = ").Append(Delais).Append(", ")
        StringBuilder.Append("IDUOM = ").Append(IDUOM).Append(", ")
        StringBuilder.Append("MOQ = ").Append(MOQ.ToString(CultureInfo.InvariantCulture)).Append(", ")
        StringBuilder.Append("KIT = ").Append(Convert.ToSingle(Kit)).Append(", ")
        StringBuilder.Append("IDKITPARENT = ").Append(RangKitParent).Append(", ")
        StringBuilder.Append("IDREFPARENT = ").Append(RangParent).Append(", ")
        ' USER is an SQL keyword, hence the brackets.
        StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
        StringBuilder.Append("DATE = """).Append(DateTime.Now).Append(""" ")
        StringBuilder.Append("WHERE LGNDEVISFOUR.IDLGNDEVISFOUR = ").Append(IDLigne)
        dbAccess.executeRequeteAction(StringBuilder.ToString)

        ' Enregistre les commentaires
        EnregistreCommentaires(IDUser)

        ' Enregistre les caracteristiques
        EnregistreCaracteristiques(IDUser)

        ' Charges are deleted and reinserted, so each call gives them new row IDs.
        EnregistreFrais(IDUser)

        EnregistreCertifications(IDUser)

    End Sub

    ''' <summary>
    ''' Removes the line and then its comment, characteristic and charge rows, all matched on
    ''' IDLigne.
    ''' </summary>
    Public Sub del()

        Dbaccess.executeRequeteAction("DELETE FROM LGNDEVISFOUR WHERE IDLGNDEVISFOUR = " & IDLigne)
        Dbaccess.executeRequeteAction("DELETE FROM COMLGNDEVISFOUR WHERE IDLGNDEVISFOUR = " & IDLigne)
        Dbaccess.executeRequeteAction("DELETE FROM CARACTLGNDEVISFOUR WHERE IDLGNDEVISFOUR = " & IDLigne)
        Dbaccess.executeRequeteAction("DELETE FROM FRAISLGNDEVISFOUR WHERE IDLGNDEVISFOUR = " & IDLigne)

    End Sub

#End Region

#Region " Modifications "

    '****************************************************************************************************************
    '                                               MODIFICATIONS
    '****************************************************************************************************************

    Private Sub EnregistreCommentaires(ByVal IDUser As Integer)

        Dim i As Integer

        ' Nothing means there are no pending comment changes, so rows already stored stay
        ' untouched.
        If Commentaires Is Nothing Then Exit Sub

        For i = 0 To Commentaires.GetUpperBound(0)
            ' Three cases per element. Rang 0 deletes the row by its ID, a nonzero ID updates the
            ' row, and otherwise a new row is inserted.
            If Commentaires(i).Rang = 0 Then
                dbAccess.executeRequeteAction("DELETE FROM COMLGNDEVISFOUR WHERE IDCOMLGNDEVISFOUR = " & Commentaires(i).IDCommentaire)
            ElseIf Commentaires(i).IDCommentaire Then
                StringBuilder = New System.Text.StringBuilder
                StringBuilder.Append("UPDATE COMLGNDEVISFOUR SET ")
                StringBuilder.Append("RANG = ").Append(Commentaires(i).Rang).Append(", ")
                ' Embedded double quotes are doubled so the text stays one literal. For example,
                ' 2" pipe becomes "2"" pipe".
                StringBuilder.Append("VALEUR = """).Append(Replace(Commentaires(i).valeur, """", """""")).Append(""", ")
                StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
                StringBuilder.Append("DATE = """).Append(DateTime.Now).Append(""" ")
                StringBuilder.Append("WHERE COMLGNDEVISFOUR.IDCOMLGNDEVISFOUR = ").Append(Commentaires(i).IDCommentaire)
                dbAccess.executeRequeteAction(StringBuilder.ToString)
            Else
                Tool.setAccesBD(dbAccess)
                ' The new ID is written back into the array, so a later modify updates this
                ' comment instead of inserting it again.
                Commentaires(i).IDCommentaire = Tool.getFirstID("COMLGNDEVISFOUR", "IDCOMLGNDEVISFOUR")
                StringBuilder = New System.Text.StringBuilder
                StringBuilder.Append("INSERT INTO COMLGNDEVISFOUR(IDCOMLGNDEVISFOUR, IDLGNDEVISFOUR, RANG, VALEUR, [USER], DATE) VALUES(")
                StringBuilder.Append(Commentaires(i).IDCommentaire).Append(", ")
                StringBuilder.Append(IDLigne).Append(", ")
                StringBuilder.Append(Commentaires(i).Rang).Append(", """)
                StringBuilder.Append(Replace(Commentaires(i).valeur, """", """""")).Append(""", ")
                StringBuilder.Append(IDUser).Append(", """)
                StringBuilder.Append(DateTime.Now).Append(""")")
                dbAccess.executeRequeteAction(StringBuilder.ToString)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Deletes every stored value of the line and reinserts the array, so the array must hold the
    ''' full set. Nothing leaves the line with no values.
    ''' </summary>
    Protected Sub EnregistreCaracteristiques(ByVal IDUser As Integer)

        Dim i As Integer

        dbAccess.executeRequeteAction("DELETE FROM CARACTLGNDEVISFOUR WHERE IDLGNDEVISFOUR = " & IDLigne)
        If Caracteristiques Is Nothing Then Exit Sub

        For i = 0 To Caracteristiques.GetUpperBound(0)
            ' Each value is quoted with embedded double quotes doubled, as for comments.
            dbAccess.executeRequeteAction("INSERT INTO CARACTLGNDEVISFOUR(IDCARACT, IDLGNDEVISFOUR, VALEUR, [USER], DATE) VALUES(" & Caracteristiques(i).Caracteristique.IDCaracteristique & ", " & IDLigne & ", """ & Replace(Caracteristiques(i).Valeur, """", """""") & """, " & IDUser & ", """ & DateTime.Now.ToString & """)")
        Next

    End Sub

    ''' <summary>
    ''' Same delete-then-reinsert pattern as characteristics. Previous IDFraisLigne values are
    ''' discarded and replaced below.
    ''' </summary>
    Protected Sub EnregistreFrais(ByVal IDUser As Integer)

        Dim i As Integer

        dbAccess.executeRequeteAction("DELETE FROM FRAISLGNDEVISFOUR WHERE IDLGNDEVISFOUR = " & IDLigne)
        If Frais Is Nothing Then Exit Sub

        For i = 0 To Frais.GetUpperBound(0)
            Tool.setAccesBD(dbAccess)
            Frais(i).IDFraisLigne = Tool.getFirstID("FRAISLGNDEVISFOUR", "IDFRAISLGNDEVISFOUR")
            ' Valeur uses InvariantCulture so a decimal comma cannot break the VALUES list.
            dbAccess.executeRequeteAction("INSERT INTO FRAISLGNDEVISFOUR(IDFRAISLGNDEVISFOUR, IDFRAIS, IDLGNDEVISFOUR, VALEUR, IDDEVISE, [USER], DATE) VALUES(" & Frais(i).IDFraisLigne & ", " & Frais(i).IDFrais & ", " & IDLigne & ", " & Frais(i).Valeur.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", " & Frais(i).IDDevise & ", " & IDUser & ", """ & DateTime.Now.ToString & """)")
        Next


    End Sub

    ''' <summary>
    ''' Delegates to CCertif_lgndevisfour.save for IDLigne. Nothing means nothing is written.
    ''' </summary>
    Protected Sub EnregistreCertifications(ByVal IDUser As Integer)

        If certif Is Nothing Then
            Exit Sub
        Else
            Dim oCertif As New CCertif_lgndevisfour(dbAccess)
            oCertif.save(IDLigne, certif, IDUser)
        End If


    End Sub

    ''' <summary>
    ''' Replaces the connection used by every later query. Objects created afterwards by the get
    ''' methods receive it too.
    ''' </summary>
    Public Sub setAccesBD(ByVal dbAccess As CDBAccess)

        Me.dbAccess = dbAccess

    End Sub

#End Region

End Class
