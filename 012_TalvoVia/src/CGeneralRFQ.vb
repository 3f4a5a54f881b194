' Loads, saves and reprices a supplier request-for-quote header from DEVISFOURPRINCIPAL, together
' with its array of CLigneRFQ lines, all through one CDBAccess. getGeneralInfos reads the header
' and then calls getInfosLigne, which rebuilds Lignes from CLigneRFQ.getListe and has each line
' load its own details. getInterchangePN instead appends lines built from part-number interchange
' rows. save and modify write the header, plus a NUMDOC counter row when IDNumDoc is 0, and then
' EnregistreLignes sends each line to del, modify or save. ChangeStatut and UpdatePriceList work
' from the stored rows to move supplier RFQ statuses and to copy answered prices into the supplier
' catalogue.
Imports System.Text

<Serializable()> _
Public Class CGeneralRFQ

    ' IDs
    Public IDGeneralRFQ As Integer
    ''' <summary>
    ''' Filled by getGeneralInfos or allocated by save/modify; when it is 0 on save or modify, a new
    ''' NUMDOC row is created and the format counter is advanced.
    ''' </summary>
    Public IDNumDoc As Integer

    Public IDFormat As Integer
    Public IDSite As Integer

    Public Numero As String

    ''' <summary>
    ''' Stays Nothing until a load or getInterchangePN adds rows; every loop uses 0 to
    ''' GetUpperBound(0), so callers must check for Nothing first.
    ''' </summary>
    Public Lignes() As CLigneRFQ

    ''' <summary>
    ''' Only dbAccess is excluded from serialization, so a deserialized instance needs setAccesBD
    ''' before any database call.
    ''' </summary>
    <NonSerialized()> _
    Private dbAccess As New DRADEREX_DBTools.CDBAccess
    ''' <summary>
    ''' Scratch builder that each method replaces before composing a query, so it carries nothing
    ''' between calls.
    ''' </summary>
    Private StringBuilder As StringBuilder

    Private Tool As New CTools
    Private Converter As New CConvert

    ''' <summary>
    ''' IDGeneralRFQ must be set first; Spread and IDUser are passed straight through to the line
    ''' query.
    ''' </summary>
    Public Sub getGeneralInfos(ByVal Spread As String, ByVal IDUser As Integer)

        Dim Rows As DataSet = New DataSet
        StringBuilder = New StringBuilder
        StringBuilder.Append("SELECT DEVISFOURPRINCIPAL.IDNUMDOC, DEVISFOURPRINCIPAL.NUMDOC, DEVISFOURPRINCIPAL.IDSITE FROM DEVISFOURPRINCIPAL WHERE DEVISFOURPRINCIPAL.IDDEVISFOURPRINCIPAL = ").Append(Me.IDGeneralRFQ)
        Rows = dbAccess.executeRequeteSelect(StringBuilder.ToString, -1)

        ' When no header row matches, IDNumDoc, IDSite and Numero keep their previous values, but
        ' the lines are still loaded below.
        If Rows.Tables(0).Rows.Count > 0 Then
            Me.IDNumDoc = Converter.ConvertDBNull(Rows.Tables(0).Rows(0)("IDNUMDOC"), 0)
            Me.IDSite = Converter.ConvertDBNull(Rows.Tables(0).Rows(0)("IDSITE"), 0)
            Me.Numero = Converter.ConvertDBNull(Rows.Tables(0).Rows(0)("NUMDOC"), "")
        End If

        ' ajoute les infos des avis fournisseurs
        getInfosLigne(Spread, IDUser)
        Rows = Nothing
    End Sub

    Public Sub getInterchangePN(ByVal IDPN() As Integer)

        Dim LastPN As Integer

        Dim Rows As DataSet = New DataSet
        ' Temporary CPN used only to run the interchange query against this object's connection
        ' and site.
        Dim objTemp As CPN = New CPN
        objTemp.setAccesBD(dbAccess)
        Rows = objTemp.getInterchangePN(IDPN, True, IDSite)

        If Rows.Tables(0).Rows.Count > 0 Then
            For i = 0 To Rows.Tables(0).Rows.Count - 1
                ' A row with the same IDREF1 as the previous row only adds its interchange part as
                ' a child. Because LastPN starts at 0, a first row whose IDREF1 is 0 or NULL also
                ' takes this branch.
                If LastPN = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("IDREF1"), 0) Then
                    If Lignes Is Nothing Then
                        ReDim Lignes(0)
                    Else
                        ReDim Preserve Lignes(Lignes.GetUpperBound(0) + 1)
                    End If
                    Lignes(Lignes.GetUpperBound(0)) = New CLigneRFQ

                    With Lignes(Lignes.GetUpperBound(0))
                        .IDPN = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("IDREF2"), 0)
                        .PN = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("PN2"), "")
                        .Description = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("DESC2"), "")
                        .TypeInterchange = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("TYPEINTERCHANGE"), "")
                        .RangParent = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("IDREF1"), 0)
                        .Kit = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("KIT2"), False)
                        .setAccesBD(dbAccess)
                        .getUOM()
                        .getCaracteristiques(False)
                    End With
                Else
                    ' First row of a new IDREF1 group: remember the key so the following rows of
                    ' the group become children only.
                    LastPN = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("IDREF1"), 0)
                    If Lignes Is Nothing Then
                        ReDim Lignes(0)
                    Else
                        ReDim Preserve Lignes(Lignes.GetUpperBound(0) + 1)
                    End If
                    Lignes(Lignes.GetUpperBound(0)) = New CLigneRFQ
                    With Lignes(Lignes.GetUpperBound(0))
                        .IDPN = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("IDREF1"), 0)
                        .PN = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("PN1"), "")
                        .Description = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("DESC1"), "")
                        .Kit = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("KIT1"), False)
                        ' Only parent lines are pre-selected; child lines keep whatever default
                        ' CLigneRFQ gives Selection.
                        .Selection = True
                        .setAccesBD(dbAccess)
                        .getUOM()
                        .getCaracteristiques(False)
                    End With
                    ' A parent with no interchange part (IDREF2 0 or NULL) gets no child line.
                    If Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("IDREF2"), 0) <> 0 Then
                        ' Lignes cannot be Nothing here because the parent line was just added, so
                        ' a plain Preserve grow by one is enough.
                        ReDim Preserve Lignes(Lignes.GetUpperBound(0) + 1)
                        Lignes(Lignes.GetUpperBound(0)) = New CLigneRFQ
                        With Lignes(Lignes.GetUpperBound(0))
                            .IDPN = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("IDREF2"), 0)
                            .PN = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("PN2"), "")
                            .Description = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("DESC2"), "")
                            .TypeInterchange = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("TYPEINTERCHANGE"), "")
                            .RangParent = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("IDREF1"), 0)
                            .Kit = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("KIT2"), False)
                            .setAccesBD(dbAccess)
                            .getUOM()
                            .getCaracteristiques(False)
                        End With
                    End If
                End If

            Next
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds Lignes from the stored lines of this RFQ, using the row shape chosen by Spread.
    ''' Each line then loads its comments, unit of measure, characteristics, fees and certifications
    ''' through the shared connection.
    ''' </summary>
    Private Sub getInfosLigne(ByVal Spread As String, ByVal IDUser As Integer)

        Dim Rows As DataSet

        Dim i As Integer

        ' Throwaway instance used only to run getListe; the real lines are created in the loop.
        Dim objTemp As CLigneRFQ = New CLigneRFQ
        objTemp.setAccesBD(dbAccess)
        Rows = objTemp.getListe(Me.IDGeneralRFQ, Spread, IDUser)

        If Rows.Tables(0).Rows.Count > 0 Then
            ' ReDim without Preserve discards all previous lines, including any added by
            ' getInterchangePN. When the query returns no rows, Lignes is left as it was.
            ReDim Lignes(Rows.Tables(0).Rows.Count - 1)

            For i = 0 To Rows.Tables(0).Rows.Count - 1
                Lignes(i) = New CLigneRFQ

                Lignes(i).IDLigne = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("IDLGNDEVISFOUR"), 0)
                Lignes(i).IDPN = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("IDREF"), 0)
                Lignes(i).RangParent = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("IDREFPARENT"), 0)

                Lignes(i).IDCond = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("IDCOND"), 0)
                Lignes(i).IDUOM = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("IDUOM"), 0)
                Lignes(i).IDLignePO = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("IDLGNCMDFOUR"), 0)
                Lignes(i).IDDevise = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("IDDEVISE"), 0)
                Lignes(i).IDFournisseur = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("IDFOUR"), 0)

                Lignes(i).Kit = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("KIT"), False)
                Lignes(i).RangKitParent = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("IDKITPARENT"), 0)
                ' SELECTION is read as a Boolean, with False when NULL; ChangeStatut and
                ' UpdatePriceList only consider lines whose stored SELECTION is 1 or True.
                Lignes(i).Selection = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("SELECTION"), False)

                Lignes(i).PrixUnitaire = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("PRIXUNIT"), 0)
                Lignes(i).Qte = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("QTE"), 0)

                ' informations constructeurs
                If Rows.Tables(0).Columns.Contains("PN") Then Lignes(i).PN = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("PN"), "")
                If Rows.Tables(0).Columns.Contains("DESCR") Then Lignes(i).Description = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("DESCR"), "")
                If Rows.Tables(0).Columns.Contains("MOQ") Then Lignes(i).MOQ = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("MOQ"), 0)
                If Rows.Tables(0).Columns.Contains("BORNEMIN") Then Lignes(i).MinQte = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("BORNEMIN"), 0)
                If Rows.Tables(0).Columns.Contains("BORNEMAX") Then Lignes(i).MaxQte = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("BORNEMAX"), 0)
                If Rows.Tables(0).Columns.Contains("RANG") Then Lignes(i).Rang = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("RANG"), 0)
                If Rows.Tables(0).Columns.Contains("DELAIS") Then Lignes(i).Delais = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("DELAIS"), 0)
                If Rows.Tables(0).Columns.Contains("ORIGINE") Then Lignes(i).Origine = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("ORIGINE"), "")
                If Rows.Tables(0).Columns.Contains("TYPEINTERCHANGE") Then Lignes(i).TypeInterchange = Converter.ConvertDBNull(Rows.Tables(0).Rows(i)("TYPEINTERCHANGE"), "")

                ' The connection must be assigned before the loaders below, since each of them
                ' queries through it.
                Lignes(i).setAccesBD(dbAccess)
                Lignes(i).getCommentaires()
                Lignes(i).getUOM()
                Lignes(i).getCaracteristiques(True)
                Lignes(i).getFrais()
                Lignes(i).getCertifications()
            Next
        End If
        Rows = Nothing
    End Sub

    ''' <summary>
    ''' Unions the sites linked to the user with the site already on this RFQ, so the current site
    ''' stays in the list even when the user is no longer linked to it. UNION drops a site that
    ''' appears on both sides, and the result is sorted by name.
    ''' </summary>
    Public Function getListeSites(ByVal IDUser As Integer) As DataSet
        Return dbAccess.executeRequeteSelect("SELECT TIERS.IDTIERS, TIERS.NOM FROM UTILISATEUR INNER JOIN UTILISATEURSITE ON UTILISATEURSITE.IDUTILISATEUR = UTILISATEUR.IDUTILISATEUR INNER JOIN TIERS ON TIERS.IDTIERS = UTILISATEURSITE.IDSITE WHERE UTILISATEUR.IDUTILISATEUR = " & IDUser & " UNION SELECT TIERS.IDTIERS, TIERS.NOM FROM DEVISFOURPRINCIPAL INNER JOIN TIERS ON TIERS.IDTIERS = DEVISFOURPRINCIPAL.IDSITE WHERE DEVISFOURPRINCIPAL.IDDEVISFOURPRINCIPAL = " & Me.IDGeneralRFQ & " ORDER BY TIERS.NOM ASC", -1)
    End Function

    ''' <summary>
    ''' Creates a new RFQ and returns its new IDGeneralRFQ. It throws DuplicateNameException before
    ''' writing anything when Numero is already used by another header.
    ''' </summary>
    Public Function save(ByVal IDUser As Integer) As Integer

        If DejaPresent() Then Throw New System.Data.DuplicateNameException

        ' récupération d'un ID
        Tool.setAccesBD(dbAccess)
        ' The header ID is allocated before any insert, because EnregistreLignes saves the new
        ' lines against Me.IDGeneralRFQ.
        Me.IDGeneralRFQ = Tool.getFirstID("DEVISFOURPRINCIPAL", "IDDEVISFOURPRINCIPAL")

        ' gestion numéro de document
        If Me.IDNumDoc = 0 Then
            ' récupération d'un ID
            Me.IDNumDoc = Tool.getFirstID("NUMDOC", "IDNUMDOC")

            ' insertion du numéro de compteur
            StringBuilder = New StringBuilder
            StringBuilder.Append("INSERT INTO NUMDOC(IDNUMDOC, IDFORMAT, LIBELLE, [USER], DATE, idsoustypedoc) VALUES(").Append(Me.IDNumDoc).Append(", ")
            StringBuilder.Append(Me.IDFormat).Append(", """)
            ' Embedded double quotes are doubled so Numero stays inside the quoted literal: A"B is
            ' written as "A""B".
            StringBuilder.Append(Replace(Me.Numero, """", """""")).Append(""", ")
            StringBuilder.Append(IDUser).Append(", """)
            ' Date.Now is appended in its default string form, which follows the current culture
            ' of the process.
            StringBuilder.Append(Date.Now).Append(""", " & 3 & ")")
            dbAccess.executeRequeteAction(StringBuilder.ToString, -1)

            ' incrementation du compteur
            StringBuilder = New StringBuilder
            ' Advances the counter of this format after a number has been used; format rows whose
            ' INCREMENT is empty are not changed.
            StringBuilder.Append("UPDATE FORMATTYPECOMPTEUR SET VALEUR = VALEUR + INCREMENT WHERE INCREMENT <> '' AND IDFORMAT = ").Append(Me.IDFormat)
            dbAccess.executeRequeteAction(StringBuilder.ToString, -1)
        End If

        ' insertion de l'entrée DEVISFOURPRINCIPAL
        StringBuilder = New StringBuilder
        StringBuilder.Append("INSERT INTO DEVISFOURPRINCIPAL(IDDEVISFOURPRINCIPAL, IDNUMDOC, IDSITE, NUMDOC, [USER], DATE) VALUES(").Append(Me.IDGeneralRFQ).Append(", ")
        StringBuilder.Append(Me.IDNumDoc).Append(", ")
        StringBuilder.Append(Me.IDSite).Append(", """)
        StringBuilder.Append(Replace(Me.Numero, """", """""")).Append(""", ")
        StringBuilder.Append(IDUser).Append(", """)
        StringBuilder.Append(Date.Now).Append(""")")
        dbAccess.executeRequeteAction(StringBuilder.ToString, -1)

        ' enregistrement des lignes
        EnregistreLignes(IDUser)

        Return Me.IDGeneralRFQ
    End Function

    ''' <summary>
    ''' Updates an existing header found by IDGeneralRFQ, without the duplicate-number check that
    ''' save does. It creates a NUMDOC entry the same way when IDNumDoc is still 0, then saves the
    ''' lines.
    ''' </summary>
    Public Sub modify(ByVal IDUser As Integer)

        ' gestion numéro de document
        If Me.IDNumDoc = 0 Then
            ' récupération d'un ID
            Tool.setAccesBD(dbAccess)
            Me.IDNumDoc = Tool.getFirstID("NUMDOC", "IDNUMDOC")

            ' insertion du numéro de compteur
            StringBuilder = New StringBuilder
            StringBuilder.Append("INSERT INTO NUMDOC(IDNUMDOC, IDFORMAT, LIBELLE, [USER], DATE, idformattypecomtpeur) VALUES(").Append(Me.IDNumDoc).Append(", ")
            StringBuilder.Append(Me.IDFormat).Append(", """)
            StringBuilder.Append(Replace(Me.Numero, """", """""")).Append(""", ")
            StringBuilder.Append(IDUser).Append(", """)
            StringBuilder.Append(Date.Now).Append(""", " & 3 & ")")
            dbAccess.executeRequeteAction(StringBuilder.ToString, -1)

            ' incrementation du compteur
            StringBuilder = New StringBuilder
            StringBuilder.Append("UPDATE FORMATTYPECOMPTEUR SET VALEUR = VALEUR + INCREMENT WHERE INCREMENT <> '' AND IDFORMAT = ").Append(Me.IDFormat)
            dbAccess.executeRequeteAction(StringBuilder.ToString, -1)
        End If

        ' update de l'entrée DEVISFOURPRINCIPAL
        StringBuilder = New StringBuilder
        StringBuilder.Append("UPDATE DEVISFOURPRINCIPAL SET ")
        StringBuilder.Append("IDNUMDOC = ").Append(Me.IDNumDoc).Append(", ")
        StringBuilder.Append("IDSITE = ").Append(Me.IDSite).Append(", ")
        StringBuilder.Append("NUMDOC = """).Append(Replace(Me.Numero, """", """""")).Append(""", ")
        StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
        StringBuilder.Append("[DATE] = """).Append(Date.Now).Append(""" ")
        StringBuilder.Append("WHERE IDDEVISFOURPRINCIPAL = ").Append(Me.IDGeneralRFQ)
        dbAccess.executeRequeteAction(StringBuilder.ToString, -1)

        ' enregistrement des lignes
        EnregistreLignes(IDUser)
    End Sub

    ''' <summary>
    ''' Dispatch rule for each line: IDPN 0 means the line is deleted; otherwise a nonzero IDLigne
    ''' means an update, and 0 means an insert under this header. When Lignes is Nothing, nothing is
    ''' written.
    ''' </summary>
    Private Sub EnregistreLignes(ByVal IDUser As Integer)

        If Not Me.Lignes Is Nothing Then
            For i = 0 To Lignes.GetUpperBound(0)
                ' Each line gets the header's connection before its own write, because lines
                ' created by getInterchangePN or by callers may not have had it set.
                Lignes(i).setAccesBD(dbAccess)
                If Lignes(i).IDPN = 0 Then
                    Lignes(i).del()
                Else
                    If Lignes(i).IDLigne <> 0 Then
                        Lignes(i).modify(IDUser)
                    Else
                        Lignes(i).save(Me.IDGeneralRFQ, IDUser)
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Replaces the connection used by every later query. Lines receive it when they are loaded or
    ''' saved, not here.
    ''' </summary>
    Public Sub setAccesBD(ByVal dbAccess As DRADEREX_DBTools.CDBAccess)
        Me.dbAccess = dbAccess
    End Sub

    ''' <summary>
    ''' Checks Numero against every header row, and any nonzero result from the single-value query
    ''' counts as a duplicate. Only save calls it, so modify can keep its own number.
    ''' </summary>
    Private Function DejaPresent() As Boolean

        StringBuilder = New StringBuilder
        StringBuilder.Append("SELECT 1 FROM DEVISFOURPRINCIPAL WHERE DEVISFOURPRINCIPAL.NUMDOC = """).Append(Replace(Me.Numero, """", """""")).Append("""")
        Dim IDExisting As Integer = dbAccess.executeRequeteSelectUnique(StringBuilder.ToString, -1)

        Return (IDExisting <> 0)
    End Function

    ''' <summary>
    ''' For each supplier RFQ of this header whose status is Envoyée, RéponduPartiellement or
    ''' RéponduTotalement, compares its selected lines with those that also have a quantity, unit,
    ''' condition and currency. With 5 selected and 5 filled, the status becomes 24. With 5 and 3 it
    ''' becomes 25. With 5 and 0 the status is left as it is. With 0 and 0 the counts are equal, so
    ''' it becomes 24.
    ''' </summary>
    Public Sub ChangeStatut()
        Dim Rows As DataSet = GetRFQList()

        Dim Change As Boolean
        Dim IDTotalLine As Integer
        Dim IDFilledLine As Integer
        For i = 0 To Rows.Tables(0).Rows.Count - 1
            Change = False
            If Rows.Tables(0).Rows(i)("IDSTATUT") = Constantes.Statut.RFQ.Envoyée OrElse Rows.Tables(0).Rows(i)("IDSTATUT") = Constantes.Statut.RFQ.RéponduPartiellement Then
                Change = True
            ElseIf Rows.Tables(0).Rows(i)("IDSTATUT") = Constantes.Statut.RFQ.RéponduTotalement Then
                Change = True
            End If

            If Change Then
                ' Lines are matched to the header through LGNDEVISFOUR.IDDEVISFOUR, and then
                ' limited to the supplier of this DEVISFOUR by comparing IDFOUR.
                IDTotalLine = dbAccess.executeRequeteSelectUnique("SELECT COUNT(LGNDEVISFOUR.IDLGNDEVISFOUR) FROM DEVISFOUR INNER JOIN DEVISFOURPRINCIPAL ON DEVISFOUR.IDDEVISFOURPRINCIPAL = DEVISFOURPRINCIPAL.IDDEVISFOURPRINCIPAL LEFT JOIN LGNDEVISFOUR ON LGNDEVISFOUR.IDDEVISFOUR = DEVISFOURPRINCIPAL.IDDEVISFOURPRINCIPAL WHERE DEVISFOUR.IDDEVISFOUR = " & Rows.Tables(0).Rows(i)("IDDEVISFOUR") & " AND DEVISFOUR.IDFOUR = LGNDEVISFOUR.IDFOUR AND LGNDEVISFOUR.SELECTION = 1", -1)
                IDFilledLine = dbAccess.executeRequeteSelectUnique("SELECT COUNT(LGNDEVISFOUR.IDLGNDEVISFOUR) FROM DEVISFOUR INNER JOIN DEVISFOURPRINCIPAL ON DEVISFOUR.IDDEVISFOURPRINCIPAL = DEVISFOURPRINCIPAL.IDDEVISFOURPRINCIPAL LEFT JOIN LGNDEVISFOUR ON LGNDEVISFOUR.IDDEVISFOUR = DEVISFOURPRINCIPAL.IDDEVISFOURPRINCIPAL WHERE DEVISFOUR.IDDEVISFOUR = " & Rows.Tables(0).Rows(i)("IDDEVISFOUR") & " AND DEVISFOUR.IDFOUR = LGNDEVISFOUR.IDFOUR AND LGNDEVISFOUR.SELECTION = 1 AND LGNDEVISFOUR.QTE <> 0 AND LGNDEVISFOUR.IDUOM <> 0 AND LGNDEVISFOUR.IDCOND <> 0 AND LGNDEVISFOUR.IDDEVISE <> 0", -1)
                ' Equality is tested first, so an RFQ where every selected line is filled is never
                ' set to 25.
                If IDFilledLine = IDTotalLine Then
                    dbAccess.executeRequeteAction("UPDATE DEVISFOUR SET IDSTATUT = " & 24 & " WHERE IDDEVISFOUR = " & Rows.Tables(0).Rows(i)("IDDEVISFOUR"), -1)
                ElseIf IDFilledLine > 0 Then
                    dbAccess.executeRequeteAction("UPDATE DEVISFOUR SET IDSTATUT = " & 25 & " WHERE IDDEVISFOUR = " & Rows.Tables(0).Rows(i)("IDDEVISFOUR"), -1)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns one row per supplier RFQ (DEVISFOUR) attached to this header, with its current
    ''' status.
    ''' </summary>
    Public Function GetRFQList() As DataSet
        Return dbAccess.executeRequeteSelect("SELECT IDDEVISFOUR, IDSTATUT FROM DEVISFOUR INNER JOIN DEVISFOURPRINCIPAL ON DEVISFOUR.IDDEVISFOURPRINCIPAL = DEVISFOURPRINCIPAL.IDDEVISFOURPRINCIPAL AND DEVISFOURPRINCIPAL.IDDEVISFOURPRINCIPAL = " & Me.IDGeneralRFQ, -1)
    End Function

    ''' <summary>
    ''' Reloads the lines with the RFQ_PN row shape, which replaces Lignes. For each eligible
    ''' answered line, it creates or updates the matching supplier catalogue price and then rewrites
    ''' that price's certifications.
    ''' </summary>
    Public Function UpdatePriceList(ByVal IDUser As Integer) As Object

        Dim objPriceCatCertifMgr As CCertif_prixCat

        Tool.setAccesBD(dbAccess)

        getInfosLigne("RFQ_PN", IDUser)

        If Not Lignes Is Nothing Then
            For i = 0 To Lignes.GetUpperBound(0)
                ' vérification statut FOUR
                Dim FourStatut As Integer = dbAccess.executeRequeteSelectUnique("SELECT IDSTATUT FROM LGNDEVISFOUR INNER JOIN DEVISFOURPRINCIPAL ON LGNDEVISFOUR.IDDEVISFOUR = DEVISFOURPRINCIPAL.IDDEVISFOURPRINCIPAL AND LGNDEVISFOUR.IDLGNDEVISFOUR = " & Lignes(i).IDLigne & " INNER JOIN DEVISFOUR ON DEVISFOUR.IDDEVISFOURPRINCIPAL = DEVISFOURPRINCIPAL.IDDEVISFOURPRINCIPAL WHERE DEVISFOUR.IDFOUR = " & Lignes(i).IDFournisseur, -1)

                ' Relies on the numeric order of the status constants: any status at or above
                ' Envoyée qualifies except ClôturéeAnnulée. The line must also be selected and
                ' have a condition, unit and currency.
                If FourStatut >= Constantes.Statut.RFQ.Envoyée AndAlso FourStatut <> Constantes.Statut.RFQ.ClôturéeAnnulée AndAlso Lignes(i).Selection AndAlso Lignes(i).IDCond <> 0 AndAlso Lignes(i).IDUOM <> 0 AndAlso Lignes(i).IDDevise <> 0 Then
                    ' A price row is matched on supplier, part, condition and unit. A result
                    ' converted to 0 means no match, so a new catalogue entry and price row are
                    ' created below.
                    Dim IDPriceCatRow As Integer = Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT IDPRIXCAT FROM PRIXCAT INNER JOIN CATALOGUE ON PRIXCAT.IDCAT = CATALOGUE.IDCAT WHERE IDTIERS = " & Lignes(i).IDFournisseur & " AND IDREF = " & Lignes(i).IDPN & " AND IDCOND = " & Lignes(i).IDCond & " AND IDUOM = " & Lignes(i).IDUOM, -1), 0)
                    Dim IDCatalogue As Integer
                    If IDPriceCatRow = 0 Then
                        IDCatalogue = Tool.getFirstID("CATALOGUE", "IDCAT")
                        IDPriceCatRow = Tool.getFirstID("PRIXCAT", "IDPRIXCAT")

                        ' Invariant culture keeps decimals in a period form such as 2.5 whatever
                        ' the machine culture, because a comma would break the value list.
                        dbAccess.executeRequeteAction("INSERT INTO CATALOGUE(IDCAT, IDTIERS, IDREF, MOQ, [USER], DATE) VALUES(" & IDCatalogue & ", " & Lignes(i).IDFournisseur & ", " & Lignes(i).IDPN & ", " & Convert.ToString(Lignes(i).MOQ, System.Globalization.CultureInfo.InvariantCulture) & ", " & IDUser & ", """ & Date.Now & """)", -1)
                        dbAccess.executeRequeteAction("INSERT INTO PRIXCAT(IDPRIXCAT, IDCAT, IDCOND, IDUOM, IDDEVISE, BORNEMIN, BORNEMAX, PRIX, DELAIS, DATEPRIX, [USER], DATE) VALUES(" & IDPriceCatRow & ", " & IDCatalogue & ", " & Lignes(i).IDCond & ", " & Lignes(i).IDUOM & ", " & Lignes(i).IDDevise & ", " & Convert.ToString(Lignes(i).MinQte, System.Globalization.CultureInfo.InvariantCulture) & ", " & Convert.ToString(Lignes(i).MaxQte, System.Globalization.CultureInfo.InvariantCulture) & ", " & Convert.ToString(Lignes(i).PrixUnitaire, System.Globalization.CultureInfo.InvariantCulture) & ", " & Lignes(i).Delais & ", """ & Date.Now & """, " & IDUser & ", """ & Date.Now & """)", -1)
                    Else
                        ' For an existing price, condition and unit stay as they are because they
                        ' were the lookup keys; the CATALOGUE row and its MOQ are not touched.
                        dbAccess.executeRequeteAction("UPDATE PRIXCAT SET PRIX = " & Convert.ToString(Lignes(i).PrixUnitaire, System.Globalization.CultureInfo.InvariantCulture) & ", IDDEVISE = " & Lignes(i).IDDevise & ", DATEPRIX = """ & Date.Now & """, DATE = """ & Date.Now & """, [USER] = " & IDUser _
                                                      & ", BORNEMIN = " & Convert.ToString(Lignes(i).MinQte, System.Globalization.CultureInfo.InvariantCulture) _
                                                      & ", BORNEMAX = " & Convert.ToString(Lignes(i).MaxQte, System.Globalization.CultureInfo.InvariantCulture) _
                                                      & ", DELAIS = " & Lignes(i).Delais _
                                                      & " WHERE IDPRIXCAT = " & IDPriceCatRow, -1)
                    End If
                    ' Existing certifications of the price row are removed first so that the save
                    ' below leaves exactly the line's current set, without duplicates.
                    dbAccess.executeRequeteAction("delete from certif_prixcat where iddocparent = " & IDPriceCatRow, -1)

                    Dim certif As CCert = Lignes(i).certif
                    certif.isFromOtherTable = True

                    ' A new manager is created for each line, bound to the same connection as the
                    ' rest of the update.
                    objPriceCatCertifMgr = New CCertif_prixCat(dbAccess)
                    objPriceCatCertifMgr.save(IDPriceCatRow, certif, IDUser)
                End If
            Next
        End If
    End Function
End Class
