Imports DRADEREX_DBTools
Imports System.Text

''' <summary>
''' Customer quote line for a repair, adding IDPrestation and SN to the columns written for
''' LGNDEVISCLIENT. The other fields, Tool, dbAccess, StringBuilder and the Enregistre methods come
''' from CLigneDevisClient.
''' </summary>
<Serializable()>
Public Class CLigneRepairQuot
    Inherits CLigneDevisClient

    ''' <summary>
    ''' Written to the IDPRESTATION column.
    ''' </summary>
    Public IDPrestation As Integer
    ''' <summary>
    ''' Written to SN as quoted text, with embedded double quotes doubled.
    ''' </summary>
    Public SN As String

    ''' <summary>
    ''' Allocates a new IDLigne from LGNDEVISCLIENT, inserts the row, then saves comments,
    ''' characteristics, charges and certification under that ID.
    ''' </summary>
    Public Sub save(ByVal IDQuotation As Integer, ByVal IDUser As Integer)

        Tool.setAccesBD(dbAccess)

        ' Crée les informations principales
        IDLigne = Tool.getFirstID("LGNDEVISCLIENT", "IDLGNDEVISCLIENT")
        ' The 31 columns pair with the appended values by position. Note that IDUOMA comes before
        ' IDUOMV here, so IDUOMAchat is appended before IDUOMVente.
        StringBuilder = New System.Text.StringBuilder
        StringBuilder.Append("INSERT INTO LGNDEVISCLIENT(IDLGNDEVISCLIENT, SELECTION, IDREF, IDREFPARENT, IDDEVISCLIENT, IDCOND, IDDEVISEV, IDDEVISEA, IDFOUR, IDPRESTATION, SN, QTE, BORNEMIN, BORNEMAX, PRIXUNITV, PRIXREMISE, RANG, DELAIS, PRIXUNITA, IDUOMA, IDUOMV, IDINCOTERM, MOQ, DELAISA, MOQA, MOVA, MLVA, KIT, IDKITPARENT, [USER], DATE) VALUES(")
        StringBuilder.Append(IDLigne).Append(", ")
        StringBuilder.Append(Convert.ToSingle(Selection)).Append(", ")
        StringBuilder.Append(IDPN).Append(", ")
        StringBuilder.Append(RangParent).Append(", ")
        StringBuilder.Append(IDQuotation).Append(", ")
        StringBuilder.Append(IDCond).Append(", ")
        StringBuilder.Append(IDDeviseVente).Append(", ")
        StringBuilder.Append(IDDeviseAchat).Append(", ")
        ' The originating third party is stored in the IDFOUR column.
        StringBuilder.Append(IDTiersOrigine).Append(", ")
        ' This value ends with the opening quote of the SN literal, and the next line closes it.
        StringBuilder.Append(IDPrestation).Append(", """)
        StringBuilder.Append(Replace(SN, """", """""")).Append(""", ")
        StringBuilder.Append(Qte).Append(", ")
        StringBuilder.Append(minQte).Append(", ")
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
        StringBuilder.Append(DateTime.Now).Append(""")")

        ' The main row goes in first. The child writes that follow carry the IDLigne assigned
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
    ''' Rewrites row IDLigne without changing IDREF or IDDEVISCLIENT, then resaves the child data in
    ''' the same order as save.
    ''' </summary>
    Public Sub modify(ByVal IDUser As Integer)

        StringBuilder = New System.Text.StringBuilder
        StringBuilder.Append("UPDATE LGNDEVISCLIENT SET SELECTION = ").Append(Convert.ToSingle(Selection)).Append(", ")
        StringBuilder.Append("IDCOND = ").Append(IDCond).Append(", ")
        StringBuilder.Append("IDDEVISEV = ").Append(IDDeviseVente).Append(", ")
        StringBuilder.Append("IDDEVISEA = ").Append(IDDeviseAchat).Append(", ")
        StringBuilder.Append("IDFOUR = ").Append(IDTiersOrigine).Append(", ")
        StringBuilder.Append("IDPRESTATION = ").Append(IDPrestation).Append(", ")
        StringBuilder.Append("SN = """).Append(Replace(SN, """", """""")).Append(""", ")
        StringBuilder.Append("QTE = ").Append(Qte).Append(", ")
        StringBuilder.Append("BORNEMIN = ").Append(minQte).Append(", ")
        StringBuilder.Append("BORNEMAX = ").Append(MaxQte).Append(", ")
        StringBuilder.Append("PRIXUNITV = ").Append(PrixUnitaireVente).Append(", ")
        StringBuilder.Append("PRIXREMISE = ").Append(PrixUnitaireRemise).Append(", ")
        StringBuilder.Append("RANG = ").Append(Rang).Append(", ")
        StringBuilder.Append("DELAIS = ").Append(DelaisVente).Append(", ")
        StringBuilder.Append("PRIXUNITA = ").Append(PrixUnitaireAchat).Append(", ")
        ' In this statement the sale unit is set before the purchase unit. Each assignment is
        ' named, so the order differs from save harmlessly.
        StringBuilder.Append("IDUOMV = ").Append(IDUOMVente).Append(", ")
        StringBuilder.Append("IDUOMA = ").Append(IDUOMAchat).Append(", ")
        StringBuilder.Append("IDINCOTERM = ").Append(IDIncoterm).Append(", ")
        StringBuilder.Append("MOQ = ").Append(MOQVente).Append(", ")
        StringBuilder.Append("DELAISA = ").Append(DelaisAchat).Append(", ")
        StringBuilder.Append("MOQA = ").Append(MOQAchat).Append(", ")
        StringBuilder.Append("MOVA = ").Append(MOVAchat).Append(", ")
        StringBuilder.Append("MLVA = ").Append(MLVAchat).Append(", ")
        StringBuilder.Append("KIT = ").Append(Convert.ToSingle(Kit)).Append(", ")
        StringBuilder.Append("IDKITPARENT = ").Append(RangKitParent).Append(", ")
        StringBuilder.Append("IDREFPARENT = ").Append(RangParent).Append(", ")
        StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
        ' The timestamp is quoted with a trailing space so WHERE stays separate.
        StringBuilder.Append("DATE = """).Append(DateTime.Now).Append(""" ")
        StringBuilder.Append("WHERE LGNDEVISCLIENT.IDLGNDEVISCLIENT = ").Append(IDLigne)
        dbAccess.executeRequeteAction(StringBuilder.ToString)

        ' Enregistre les commentaires
        EnregistreCommentaires(IDUser)

        ' Enregistre les caracteristiques
        EnregistreCaracteristiques(IDUser)

        ' Charges are deleted and reinserted under IDLigne.
        EnregistreFrais(IDUser)

        EnregistreCertifications(IDUser)


    End Sub


End Class
