' Reads and writes supplier price quotes. Each quote is a catalogue row linking a third party
' (IDTIERS) to a part reference (IDREF), with one or more price rows under that catalogue row;
' CPriceList uses CATALOGUE and PRIXCAT, and CPriceListReparation uses CATALOGUEREPARATION and
' PRIXCATREPARATION. Callers must pass a CDBAccess through setAccesBD before anything else,
' because every query goes through it and it is not serialized. save finds or creates the REF row
' from PN, then inserts or updates the catalogue row, then always inserts a new price row; modify
' and del work on the IDCat and IDPrixCat already held in the fields. All SQL is built as text by
' joining field values.
Imports System.Data
Imports DRADEREX_DBTools

''' <summary>
''' One supplier quote for standard parts: the fields mirror a CATALOGUE row and one PRIXCAT row,
''' and save, modify and del write them out as they stand.
''' </summary>
<Serializable()> Public Class CPriceList
    Public IDCat As Integer
    Public IDPrixCat As Integer
    Public IDTiers As Integer
    Public IDRef As Integer
    ''' <summary>
    ''' Set only through setAccesBD and left out of serialization, so a deserialized instance needs
    ''' setAccesBD again before any query.
    ''' </summary>
    <NonSerialized()> Private dbAccess As CDBAccess
    Public PN As String
    Public IDDescription As Integer
    Public Description As String
    Public Code As String
    Public Nom As String
    Public MOQ As Integer

    Public IDCond As Integer
    Public IDUOM As Integer
    ''' <summary>
    ''' Filled by getUOM with one entry per unit of measure read for IDRef; left as it was when that
    ''' list is empty.
    ''' </summary>
    Public UOM() As CUOM
    ''' <summary>
    ''' BorneMin, BorneMax and Prix are written with the invariant culture, so the decimal separator
    ''' in the SQL is always a point.
    ''' </summary>
    Public BorneMin As Decimal
    Public BorneMax As Decimal

    Public Prix As Decimal
    Public IDDevise As Integer
    Public Delais As Integer
    Public DatePrix As Date

    Public Certif As CCert
    ''' <summary>
    ''' Not filled by the code here; getPriceList returns it as a column, 1 when the joined
    ''' INFOSFOUR row has a DATEAPPROVED and 0 otherwise, including when no INFOSFOUR row matches.
    ''' </summary>
    Public isSupplier As Boolean

    ''' <summary>
    ''' Replaced by a new builder before each statement, so text from one query never carries into
    ''' the next.
    ''' </summary>
    <NonSerialized()> Private StringBuilder As System.Text.StringBuilder = New System.Text.StringBuilder
    Private Converter As CConvert = New CConvert
    Private Tool As CTools = New CTools
    ''' <summary>
    ''' Needs setAccesBD and IDRef set first. Each row of the first table becomes a new CUOM, with
    ''' ConvertDBNull turning DBNull columns into 0, False or an empty string.
    ''' </summary>
    Public Sub getUOM()
        Dim UOMDS As DataSet
        Dim UOMObj As CUOM

        UOMObj = New CUOM
        UOMObj.setAccesBD(dbAccess)
        UOMDS = UOMObj.getListe(Me.IDRef)

        If UOMDS.Tables(0).Rows.Count > 0 Then
            ' ReDim without Preserve drops the earlier contents, so the array holds exactly the
            ' rows just read; for example, 3 rows give indexes 0 to 2.
            ReDim Me.UOM(UOMDS.Tables(0).Rows.Count - 1)
            For i As Integer = 0 To UOMDS.Tables(0).Rows.Count - 1
                Me.UOM(i) = New CUOM
                Me.UOM(i).IDUOM = Converter.ConvertDBNull(UOMDS.Tables(0).Rows(i).Item("IDUOM"), 0)
                Me.UOM(i).Divisible = Converter.ConvertDBNull(UOMDS.Tables(0).Rows(i).Item("DIVISIBLE"), False)
                Me.UOM(i).UOM = Converter.ConvertDBNull(UOMDS.Tables(0).Rows(i).Item("LIBELLE"), "")
                Me.UOM(i).Valeur = Converter.ConvertDBNull(UOMDS.Tables(0).Rows(i).Item("VALEUR"), False)
            Next
        End If
    End Sub
    Public Sub setAccesBD(ByVal dbAccess As CDBAccess)
        Me.dbAccess = dbAccess
    End Sub
    ''' <summary>
    ''' The column list, FROM clause, Filtre and WHERE clause go to Tool.CreerRequeteFiltre, which
    ''' builds the text run here; Tool must be given the connection first.
    ''' </summary>
    Public Function getPriceList(ByVal IDTiers As Integer, ByVal IDRef As Integer, ByVal Spread As String, ByVal Filtre() As String,
                                 ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Tool.setAccesBD(dbAccess)

        ' With a third party given, this lists that party's quotes; otherwise it lists every party
        ' quoting IDRef. The left joins start from REF, so catalogue columns can come back null.
        If IDTiers <> 0 Then
            Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "CATALOGUE.IDCAT, PRIXCAT.IDPRIXCAT, TIERS.IDTIERS, REF.IDREF, REF.PN, case when f.DATEAPPROVED is null then 0 else 1 end as isSupplier ",
                                                        "FROM ref LEFT JOIN CATALOGUE ON CATALOGUE.IDREF = REF.IDREF LEFT JOIN PRIXCAT ON PRIXCAT.IDCAT = CATALOGUE.IDCAT LEFT JOIN TIERS ON CATALOGUE.IDTIERS = TIERS.IDTIERS left join description on description.iddescription = ref.iddescription " &
                                                        " left join INFOSFOUR f on f.IDTIERS = TIERS.IDTIERS ", Filtre, "WHERE TIERS.IDTIERS = " & IDTiers, True, DisplayAll, "", "", "", ""), -1)
        Else
            ' The filter keeps only rows that have a catalogue entry; without it, the left joins
            ' would return IDRef once with nulls when nobody quotes it.
            Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "CATALOGUE.IDCAT, PRIXCAT.IDPRIXCAT, TIERS.IDTIERS, TIERS.CODE, TIERS.NOM, case when f.DATEAPPROVED is null then 0 else 1 end as isSupplier ",
                                                        "FROM ref LEFT JOIN CATALOGUE ON CATALOGUE.IDREF = REF.IDREF LEFT JOIN PRIXCAT ON PRIXCAT.IDCAT = CATALOGUE.IDCAT LEFT JOIN TIERS ON CATALOGUE.IDTIERS = TIERS.IDTIERS  left join INFOSFOUR f on f.IDTIERS = TIERS.IDTIERS ", Filtre, "WHERE REF.IDREF = " & IDRef & " And Not catalogue.idcat Is null", True, DisplayAll, "", "", "", ""), -1)
        End If
    End Function
    'Enregistre la cotation fournisseur, crée si nécessaire un nouveau PN
    Public Sub save(ByVal IDUser As Integer, Optional ByVal NvPNImport As Boolean = False, Optional newidref As Integer = 0)
        Dim nouveauPN As CPN
        ' When newidref is not 0, it replaces any IDRef already in the field.
        If newidref <> 0 Then IDRef = newidref
        'Récéupération du IDRef
        If IDRef = 0 Then
            ' Looks the reference up by part number. Double quotes in PN are doubled so they stay
            ' inside the quoted literal; for example, 12"A is sent as "12""A".
            IDRef = dbAccess.executeRequeteSelectUnique("SELECT IDREF FROM REF WHERE PN=""" & Replace(PN, """", """""") & """", -1)
        End If
        ' And evaluates both sides. A new reference is created only when import mode is on and no
        ' IDRef was found; it takes the default unit of measure, or 0 when no unit has DEFAUT = 1.
        ' If import mode is off and IDRef is still 0, neither branch runs and the catalogue step
        ' goes on with IDRef 0.
        If (NvPNImport And (IDRef = 0)) Then 'Si l'option d'importation est vraie, créer la nouvelle réf
            nouveauPN = New CPN
            nouveauPN.setAccesBD(dbAccess)
            nouveauPN.PN = PN
            nouveauPN.IDDescription = IDDescription
            nouveauPN.IDUOMBase = Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT IDUOM FROM UOM WHERE DEFAUT = 1", -1), 0)
            nouveauPN.SaveNew(IDUser)
            IDRef = nouveauPN.IDRef
        Else 'Si la réf existe déjà
            ' An existing reference gets its description overwritten with IDDescription on every
            ' save.
            If IDRef <> 0 Then
                StringBuilder = New System.Text.StringBuilder
                StringBuilder.Append("UPDATE REF SET IDDESCRIPTION = ").Append(IDDescription).Append(" ")
                StringBuilder.Append("WHERE REF.IDREF = ").Append(IDRef)
                dbAccess.executeRequeteAction(StringBuilder.ToString, -1)
            End If
        End If
        'Catalogue
        IDCat = Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT IDCAT FROM CATALOGUE WHERE IDTIERS = " & IDTiers & " AND IDREF = " & IDRef, -1), 0)

        ' The lookup just above finds the catalogue row for this IDTiers and IDRef pair, or 0 when
        ' there is none; Tool needs the connection before getFirstID.
        Tool.setAccesBD(dbAccess)
        If IDCat = 0 Then 'Insertion
            ' The new key comes from Tool.getFirstID for this table and column, not from the
            ' database on insert.
            IDCat = Tool.getFirstID("CATALOGUE", "IDCAT")
            StringBuilder = New System.Text.StringBuilder
            StringBuilder.Append("INSERT INTO CATALOGUE(IDCAT, IDTIERS, IDREF, MOQ, [USER], DATE) VALUES(")
            StringBuilder.Append(IDCat).Append(", ")
            StringBuilder.Append(IDTiers).Append(", ")
            StringBuilder.Append(IDRef).Append(", ")
            StringBuilder.Append(MOQ).Append(", ")
            StringBuilder.Append(IDUser).Append(", """)
            StringBuilder.Append(Date.Now()).Append(""")")
        Else 'Modification
            StringBuilder = New System.Text.StringBuilder
            StringBuilder.Append("UPDATE CATALOGUE SET ")
            StringBuilder.Append("MOQ = ").Append(MOQ).Append(", ")
            StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
            StringBuilder.Append("DATE = """).Append(Date.Now()).Append(""" ")
            StringBuilder.Append("WHERE IDCAT = ").Append(IDCat)
        End If
        ' Runs whichever statement was built above; the update refreshes only MOQ, user and
        ' timestamp.
        dbAccess.executeRequeteAction(StringBuilder.ToString, -1)

        ' A price row is always inserted, even when the catalogue row already existed, so each
        ' save adds one more PRIXCAT line under IDCat instead of replacing the last one.
        IDPrixCat = Tool.getFirstID("PRIXCAT", "IDPRIXCAT")

        StringBuilder = New System.Text.StringBuilder 'Créer
        StringBuilder.Append("INSERT INTO PRIXCAT(IDPRIXCAT, IDCAT, IDCOND, IDUOM, BORNEMIN, BORNEMAX, PRIX, IDDEVISE, DELAIS, DATEPRIX, [USER], DATE) VALUES(")
        StringBuilder.Append(IDPrixCat).Append(", ")
        StringBuilder.Append(IDCat).Append(", ")
        StringBuilder.Append(IDCond).Append(", ")
        StringBuilder.Append(IDUOM).Append(", ")
        StringBuilder.Append(BorneMin.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        StringBuilder.Append(BorneMax.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        StringBuilder.Append(Prix.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        StringBuilder.Append(IDDevise).Append(", ")
        StringBuilder.Append(Delais).Append(", """)
        ' DatePrix and the timestamps are written as text in double quotes, using the current
        ' culture's date format; an unset DatePrix is written as its default date, not as NULL as
        ' in modify.
        StringBuilder.Append(DatePrix).Append(""", ")
        StringBuilder.Append(IDUser).Append(", """)
        StringBuilder.Append(Date.Now()).Append(""")")
        Me.dbAccess.executeRequeteAction(StringBuilder.ToString, -1)
        ' Must come after IDPrixCat is set, because the certificate is stored against that price
        ' row.
        enregistreCertification(IDUser)

    End Sub
    ''' <summary>
    ''' Does nothing when Certif is Nothing; otherwise CCertif_prixCat saves it for the current
    ''' IDPrixCat.
    ''' </summary>
    Private Sub enregistreCertification(ByVal idUser As Integer)
        If Certif Is Nothing Then
            Exit Sub
        Else
            Dim CertifEnregistrement As New CCertif_prixCat(Me.dbAccess)
            CertifEnregistrement.save(Me.IDPrixCat, Me.Certif, idUser)
        End If
    End Sub
    ''' <summary>
    ''' Loads the certificate for the price row given as the argument, not for the IDPrixCat field.
    ''' </summary>
    Public Function getCertif(ByVal idPrixCat As Integer) As CCert
        Dim idu As New CCertif_prixCat(Me.dbAccess)
        Return idu.load(idPrixCat)
    End Function
    'Modifie la cotation fournisseur
    Public Sub modify(ByVal IDUser As Integer)
        ' Needs IDCat and IDPrixCat set, for example from a getPriceList row; REF, IDTiers and
        ' IDRef are not touched here.
        StringBuilder = New System.Text.StringBuilder
        StringBuilder.Append("UPDATE CATALOGUE SET ")
        StringBuilder.Append("MOQ = ").Append(MOQ).Append(", ")
        StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
        StringBuilder.Append("DATE = """).Append(Date.Now()).Append(""" ")
        StringBuilder.Append("WHERE IDCAT = ").Append(IDCat)
        dbAccess.executeRequeteAction(StringBuilder.ToString, -1)
        Dim DateQuery As String
        ' Only the default Date compares equal to Nothing, so an unset DatePrix is stored as NULL
        ' instead of a quoted date.
        If DatePrix = Nothing Then
            DateQuery = "NULL"
        Else
            DateQuery = """" & DatePrix & """"
        End If
        StringBuilder = New System.Text.StringBuilder
        StringBuilder.Append("UPDATE PRIXCAT SET ")
        StringBuilder.Append("IDCOND = ").Append(IDCond).Append(", ")
        StringBuilder.Append("IDUOM = ").Append(IDUOM).Append(", ")
        StringBuilder.Append("BORNEMIN = ").Append(BorneMin.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        StringBuilder.Append("BORNEMAX = ").Append(BorneMax.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        StringBuilder.Append("PRIX = ").Append(Prix.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        StringBuilder.Append("IDDEVISE = ").Append(IDDevise).Append(", ")
        StringBuilder.Append("DELAIS = ").Append(Delais).Append(", ")
        StringBuilder.Append("DATEPRIX = ").Append(DateQuery).Append(", ")
        StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
        StringBuilder.Append("DATE = """).Append(Date.Now()).Append(""" ")
        StringBuilder.Append("WHERE IDPRIXCAT = ").Append(IDPrixCat)
        Me.dbAccess.executeRequeteAction(StringBuilder.ToString, -1)
        ' Same certificate step as in save, again keyed on IDPrixCat.
        enregistreCertification(IDUser)

    End Sub
    'Supprime la cotation fournisseur
    Public Sub del()
            ' Deletes only the price row in IDPrixCat; IDCat must also be set for the cleanup
            ' below.
            dbAccess.executeRequeteAction("DELETE FROM PRIXCAT WHERE IDPRIXCAT = " & IDPrixCat, -1)
            ' The remaining count, with DBNull mapped to 0, decides the cleanup. If catalogue 7
            ' has price rows 10 and 11, deleting 10 leaves 1 and keeps catalogue 7; deleting 11
            ' then leaves 0 and removes it.
            If Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT COUNT(IDPRIXCAT) FROM PRIXCAT WHERE IDCAT = " & IDCat, -1), 0) = 0 Then
                dbAccess.executeRequeteAction("DELETE FROM CATALOGUE WHERE IDCAT = " & IDCat, -1)
            End If
    End Sub
End Class
''' <summary>
''' Same quote flow for repair prices: no MOQ, condition or quantity bounds, an IDPrestation on each
''' price row, and no certificate step.
''' </summary>
<Serializable()> Public Class CPriceListReparation
    Public IDCat As Integer
    Public IDPrixCat As Integer
    Public IDTiers As Integer
    Public IDRef As Integer
    <NonSerialized()> Private dbAccess As CDBAccess
    Public PN As String
    Public IDDescription As Integer
    Public Description As String
    Public IDPrestation As Integer
    Public IDUOM As Integer
    Public Prix As Decimal
    Public IDDevise As Integer
    Public Delais As Integer
    Public DatePrix As Date

    Private StringBuilder As System.Text.StringBuilder = New System.Text.StringBuilder
    Private Converter As CConvert = New CConvert
    Private Tool As CTools = New CTools
    Public Sub setAccesBD(ByVal dbAccess As CDBAccess)
        Me.dbAccess = dbAccess
    End Sub
    ''' <summary>
    ''' Inner joins from the price table list only catalogue rows with at least one price row and a
    ''' matching third party, reference and description, so no null filter is needed when listing by
    ''' IDRef.
    ''' </summary>
    Public Function getPriceList(ByVal IDTiers As Integer, ByVal IDRef As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Tool.setAccesBD(dbAccess)
        If IDTiers <> 0 Then
            Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "CATALOGUEREPARATION.IDCAT, PRIXCATREPARATION.IDPRIXCAT, TIERS.IDTIERS, REF.IDREF, REF.PN",
                                                                          "FROM PRIXCATREPARATION INNER JOIN CATALOGUEREPARATION ON PRIXCATREPARATION.IDCAT = CATALOGUEREPARATION.IDCAT INNER JOIN TIERS ON CATALOGUEREPARATION.IDTIERS = TIERS.IDTIERS INNER JOIN REF ON CATALOGUEREPARATION.IDREF = REF.IDREF INNER JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION", Filtre, "WHERE TIERS.IDTIERS = " & IDTiers, True, DisplayAll, "", "", "", ""), -1)
        Else
            Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "CATALOGUEREPARATION.IDCAT, PRIXCATREPARATION.IDPRIXCAT, TIERS.IDTIERS, REF.IDREF, REF.PN",
                                                                          "FROM PRIXCATREPARATION INNER JOIN CATALOGUEREPARATION ON PRIXCATREPARATION.IDCAT = CATALOGUEREPARATION.IDCAT INNER JOIN TIERS ON CATALOGUEREPARATION.IDTIERS = TIERS.IDTIERS INNER JOIN REF ON CATALOGUEREPARATION.IDREF = REF.IDREF INNER JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION", Filtre, "WHERE REF.IDREF = " & IDRef, True, DisplayAll, "", "", "", ""), -1)
        End If
    End Function
    'Enregistre la cotation fournisseur
    Public Sub save(ByVal IDTiers As Integer, ByVal IDUser As Integer, Optional ByVal NvPNImport As Boolean = False)
        ' The IDTiers parameter, not the field, is used for the catalogue lookup and insert below.
        Dim nouveauPN As CPN
        If IDRef = 0 Then
            IDRef = dbAccess.executeRequeteSelectUnique("SELECT IDREF FROM REF WHERE PN=""" & Replace(PN, """", """""") & """", -1)
        End If
        ' Same reference lookup as CPriceList.save, including creating the REF row only in import
        ' mode.
        If (NvPNImport And (IDRef = 0)) Then 'Si l'option d'importation est vraie, créer la nouvelle réf
            nouveauPN = New CPN
            nouveauPN.setAccesBD(dbAccess)
            nouveauPN.PN = PN
            nouveauPN.IDDescription = IDDescription
            nouveauPN.IDUOMBase = Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT IDUOM FROM UOM WHERE DEFAUT = 1", -1), 0)
            nouveauPN.SaveNew(IDUser)
            IDRef = nouveauPN.IDRef
        Else 'Si la réf existe déjà
            If IDRef <> 0 Then
                StringBuilder = New System.Text.StringBuilder
                StringBuilder.Append("UPDATE REF SET IDDESCRIPTION = ").Append(IDDescription).Append(" ")
                StringBuilder.Append("WHERE REF.IDREF = ").Append(IDRef)
                dbAccess.executeRequeteAction(StringBuilder.ToString, -1)
            End If
        End If
        'Catalogue
        IDCat = Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT IDCAT FROM CATALOGUEREPARATION WHERE IDTIERS = " & IDTiers & " AND IDREF = " & IDRef, -1), 0)
        ' The catalogue row is found by the IDTiers parameter and IDRef; if it is missing, it is
        ' inserted with a getFirstID key, otherwise only user and timestamp are refreshed.
        Tool.setAccesBD(dbAccess)
        If IDCat = 0 Then 'Insertion
            IDCat = Tool.getFirstID("CATALOGUEREPARATION", "IDCAT")
            StringBuilder = New System.Text.StringBuilder
            StringBuilder.Append("INSERT INTO CATALOGUEREPARATION(IDCAT, IDTIERS, IDREF, [USER], DATE) VALUES(")
            StringBuilder.Append(IDCat).Append(", ")
            StringBuilder.Append(IDTiers).Append(", ")
            StringBuilder.Append(IDRef).Append(", ")
            StringBuilder.Append(IDUser).Append(", """)
            StringBuilder.Append(Date.Now()).Append(""")")
        Else 'Modification
            StringBuilder = New System.Text.StringBuilder
            StringBuilder.Append("UPDATE CATALOGUEREPARATION SET ")
            StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
            StringBuilder.Append("DATE = """).Append(Date.Now()).Append(""" ")
            StringBuilder.Append("WHERE IDCAT = ").Append(IDCat)
        End If
        dbAccess.executeRequeteAction(StringBuilder.ToString, -1)

        ' As in CPriceList.save, each call inserts a new price row under IDCat.
        IDPrixCat = Tool.getFirstID("PRIXCATREPARATION", "IDPRIXCAT")

        StringBuilder = New System.Text.StringBuilder
        StringBuilder.Append("INSERT INTO PRIXCATREPARATION(IDPRIXCAT, IDCAT, IDPRESTATION, IDUOM, PRIX, IDDEVISE, DELAIS, DATEPRIX, [USER], DATE) VALUES(")
        StringBuilder.Append(IDPrixCat).Append(", ")
        StringBuilder.Append(IDCat).Append(", ")
        StringBuilder.Append(IDPrestation).Append(", ")
        StringBuilder.Append(IDUOM).Append(", ")
        StringBuilder.Append(Prix).Append(", ")
        StringBuilder.Append(IDDevise).Append(", ")
        StringBuilder.Append(Delais).Append(", """)
        StringBuilder.Append(DatePrix).Append(""", ")
        StringBuilder.Append(IDUser).Append(", """)
        StringBuilder.Append(Date.Now()).Append(""")")
        dbAccess.executeRequeteAction(StringBuilder.ToString, -1)
    End Sub
    'Modifie la cotation fournisseur
    Public Sub modify(ByVal IDTiers As Integer, ByVal IDUser As Integer)

        ' Works from the IDCat and IDPrixCat fields, which must already be set.
        StringBuilder = New System.Text.StringBuilder
        StringBuilder.Append("UPDATE CATALOGUEREPARATION SET ")
        StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
        StringBuilder.Append("DATE = """).Append(Date.Now()).Append(""" ")
        StringBuilder.Append("WHERE IDCAT = ").Append(IDCat)
        dbAccess.executeRequeteAction(StringBuilder.ToString, -1)

        Dim DateQuery As String
        ' An unset DatePrix is stored as NULL, as in CPriceList.modify.
        If DatePrix = Nothing Then
            DateQuery = "NULL"
        Else
            DateQuery = """" & DatePrix & """"
        End If
        StringBuilder = New System.Text.StringBuilder
        StringBuilder.Append("UPDATE PRIXCATREPARATION SET ")
        StringBuilder.Append("IDPRESTATION = ").Append(IDPrestation).Append(", ")
        StringBuilder.Append("IDUOM = ").Append(IDUOM).Append(", ")
        StringBuilder.Append("PRIX = ").Append(Prix).Append(", ")
        StringBuilder.Append("IDDEVISE = ").Append(IDDevise).Append(", ")
        StringBuilder.Append("DELAIS = ").Append(Delais).Append(", ")
        StringBuilder.Append("DATEPRIX = ").Append(DateQuery).Append(", ")
        StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
        StringBuilder.Append("DATE = """).Append(Date.Now()).Append(""" ")
        StringBuilder.Append("WHERE IDPRIXCAT = ").Append(IDPrixCat)
        Me.dbAccess.executeRequeteAction(StringBuilder.ToString, -1)
    End Sub
    'Supprime la cotation fournisseur
    Public Sub del()
        ' Same cleanup as CPriceList.del: the catalogue row is removed once its last repair price
        ' row is deleted.
        dbAccess.executeRequeteAction("DELETE FROM PRIXCATREPARATION WHERE IDPRIXCAT = " & IDPrixCat, -1)
        If Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT COUNT(IDPRIXCAT) FROM PRIXCATREPARATION WHERE IDCAT = " & IDCat, -1), 0) = 0 Then
            dbAccess.executeRequeteAction("DELETE FROM CATALOGUEREPARATION WHERE IDCAT = " & IDCat, -1)
        End If
    End Sub
End Class
