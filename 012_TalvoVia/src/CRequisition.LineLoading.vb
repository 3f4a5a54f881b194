' Loads the lines of a customer order into the Lignes array as CLigneRequisition objects, and
' reads order-level header data. getInfosLigne takes its rows from CLigneRequisition.getListe,
' using the Spread and IDUser arguments, and copies the optional columns only when the returned
' table holds them. getInfosLigneReq builds its own SELECT on LGNCMDCLIENT for the same order.
' Both loaders rebuild Lignes with one new CLigneRequisition per row, give each line the shared
' dbAccess, and then call the line's own loaders for comments, units, characteristics, costs and
' certifications. getInfosDivers returns header data as a DataSet and does not touch Lignes.
Imports TalvoVia.CLigneCmdClient

Partial Public Class CRequisition
    Inherits TalvoVia.CCmdClient

    ''' <summary>
    ''' Fills Lignes from the rows that getListe returns for this order. Tmp exists only to run that
    ''' query and is not kept. Lignes follows the row order of the returned table.
    ''' </summary>
    Public Sub getInfosLigne(ByVal Spread As String, ByVal IDUser As Integer)
        Dim Tmp As New CLigneRequisition
        Tmp.setAccesBD(dbAccess)
        ' The query is keyed on this order's IDCmdClient. The setAccesBD call just above gives Tmp
        ' the connection it queries through.
        Dim dts As DataSet = Tmp.getListe(IDCmdClient, Spread, IDUser)
        ' With zero rows the whole block is skipped, so Lignes keeps whatever it held before
        ' rather than being emptied.
        If dts.Tables(0).Rows.Count > 0 Then
            ' ReDim without Preserve discards the previous lines. For example, 3 rows give indices
            ' 0 to 2.
            ReDim Lignes(dts.Tables(0).Rows.Count - 1)
            Dim i As Integer
            For i = 0 To dts.Tables(0).Rows.Count - 1
                Lignes(i) = New CLigneRequisition
                ' Each ConvertDBNull call pairs a column with a second argument of the field's
                ' kind (0, False or an empty string) as its default.
                Lignes(i).m_Item = ConvertDBNull(dts.Tables(0).Rows(i).Item("ITEM"), 0)
                Lignes(i).m_ID = ConvertDBNull(dts.Tables(0).Rows(i).Item("IDLGNCMDCLIENT"), 0)
                Lignes(i).IDLigneReqOrigine = ConvertDBNull(dts.Tables(0).Rows(i).Item("IDLGNORIGINE"), 0)
                Lignes(i).IDPN = ConvertDBNull(dts.Tables(0).Rows(i).Item("IDREF"), 0)
                Lignes(i).RangParent = ConvertDBNull(dts.Tables(0).Rows(i).Item("IDREFPARENT"), 0)
                Lignes(i).IDCond = ConvertDBNull(dts.Tables(0).Rows(i).Item("IDCOND"), 0)
                Lignes(i).IDUOMVente = ConvertDBNull(dts.Tables(0).Rows(i).Item("IDUOMV"), 0)
                Lignes(i).IDUOMAchat = ConvertDBNull(dts.Tables(0).Rows(i).Item("IDUOMA"), 0)
                Lignes(i).IDLigneQuot = ConvertDBNull(dts.Tables(0).Rows(i).Item("IDLGNDEVISCLIENT"), 0)
                Lignes(i).IDDeviseVente = ConvertDBNull(dts.Tables(0).Rows(i).Item("IDDEVISEV"), 0)
                Lignes(i).IDDeviseAchat = ConvertDBNull(dts.Tables(0).Rows(i).Item("IDDEVISEA"), 0)
                Lignes(i).IDTiersOrigine = ConvertDBNull(dts.Tables(0).Rows(i).Item("IDTIERSORIGINE"), 0)
                Lignes(i).IDIncoterm = ConvertDBNull(dts.Tables(0).Rows(i).Item("IDINCOTERM"), 0)
                Lignes(i).IDLigneEntreeForcee = ConvertDBNull(dts.Tables(0).Rows(i).Item("IDLGNE"), 0)
                Lignes(i).Kit = ConvertDBNull(dts.Tables(0).Rows(i).Item("KIT"), False)
                Lignes(i).RangKitParent = ConvertDBNull(dts.Tables(0).Rows(i).Item("IDKITPARENT"), 0)
                Lignes(i).Selection = ConvertDBNull(dts.Tables(0).Rows(i).Item("SELECTION"), False)
                Lignes(i).IDQuotation = ConvertDBNull(dts.Tables(0).Rows(i).Item("IDDEVISCLIENT"), 0)
                Lignes(i).m_TypeOrigine = dts.Tables(0).Rows(i).Item("TYPEORIGINE")
                Lignes(i).m_QteToReceiveInPo = dts.Tables(0).Rows(i).Item("QTETORECEIVEINPO")
                Lignes(i).m_QteBookedToDeliver = dts.Tables(0).Rows(i).Item("QTEBOOKEDTODELIVER")
                Lignes(i).m_CasParticulier = ConvertDBNull(dts.Tables(0).Rows(i).Item("IDCASPARTcmdCLIENT"), 0)
                ' PNDuStock takes the line's own IsFromStock result after the fields above are
                ' assigned. Moving this line earlier could change its value if IsFromStock reads
                ' any of them.
                Lignes(i).PNDuStock = Lignes(i).IsFromStock
                Lignes(i).LienLgnPO = ConvertDBNull(dts.Tables(0).Rows(i).Item("LIENLGNPO"), False)

                'Tables données volumineuses
                If dts.Tables(0).Columns.Contains("PN") Then Lignes(i).PN = ConvertDBNull(dts.Tables(0).Rows(i).Item("PN"), "")
                ' From PN onward, each field is set only when the returned table has that column.
                ' A narrower result set leaves those properties at the values a new
                ' CLigneRequisition starts with, instead of DataRow.Item raising on a missing
                ' column.
                If dts.Tables(0).Columns.Contains("DESCR") Then Lignes(i).Description = ConvertDBNull(dts.Tables(0).Rows(i).Item("DESCR"), "")
                If dts.Tables(0).Columns.Contains("COND") Then Lignes(i).Condition = ConvertDBNull(dts.Tables(0).Rows(i).Item("COND"), "")
                If dts.Tables(0).Columns.Contains("QTE") Then Lignes(i).Qte = ConvertDBNull(dts.Tables(0).Rows(i).Item("QTE"), 0)
                If dts.Tables(0).Columns.Contains("QTEQUOT") Then Lignes(i).QuantiteQuot = ConvertDBNull(dts.Tables(0).Rows(i).Item("QTEQUOT"), 0)
                If dts.Tables(0).Columns.Contains("QTEDELIVERED") Then Lignes(i).QteDelivered = ConvertDBNull(dts.Tables(0).Rows(i).Item("QTEDELIVERED"), 0)
                If dts.Tables(0).Columns.Contains("QTESHIPPED") Then Lignes(i).QteShipped = ConvertDBNull(dts.Tables(0).Rows(i).Item("QTESHIPPED"), 0)
                If dts.Tables(0).Columns.Contains("MOQ") Then Lignes(i).MOQVente = ConvertDBNull(dts.Tables(0).Rows(i).Item("MOQ"), 0)
                If dts.Tables(0).Columns.Contains("PRIXUNITV") Then Lignes(i).PrixUnitaireVente = ConvertDBNull(dts.Tables(0).Rows(i).Item("PRIXUNITV"), 0)
                If dts.Tables(0).Columns.Contains("BORNEMIN") Then Lignes(i).MinQte = ConvertDBNull(dts.Tables(0).Rows(i).Item("BORNEMIN"), 0)
                If dts.Tables(0).Columns.Contains("BORNEMAX") Then Lignes(i).MaxQte = ConvertDBNull(dts.Tables(0).Rows(i).Item("BORNEMAX"), 0)
                If dts.Tables(0).Columns.Contains("PRIXUNITA") Then Lignes(i).PrixUnitaireAchat = ConvertDBNull(dts.Tables(0).Rows(i).Item("PRIXUNITA"), 0)
                If dts.Tables(0).Columns.Contains("RANG") Then Lignes(i).Rang = ConvertDBNull(dts.Tables(0).Rows(i).Item("RANG"), 0)
                If dts.Tables(0).Columns.Contains("DELAIS") Then Lignes(i).DelaisVente = ConvertDBNull(dts.Tables(0).Rows(i).Item("DELAIS"), 0)
                If dts.Tables(0).Columns.Contains("ORIGINE") Then Lignes(i).Origine = ConvertDBNull(dts.Tables(0).Rows(i).Item("ORIGINE"), "")
                If dts.Tables(0).Columns.Contains("AGENT") Then Lignes(i).CommAgent = ConvertDBNull(dts.Tables(0).Rows(i).Item("AGENT"), 0)
                If dts.Tables(0).Columns.Contains("IDINCOTERM") Then Lignes(i).IDIncoterm = ConvertDBNull(dts.Tables(0).Rows(i).Item("IDINCOTERM"), 0)
                If dts.Tables(0).Columns.Contains("PRIXREMISE") Then Lignes(i).PrixUnitaireRemise = ConvertDBNull(dts.Tables(0).Rows(i).Item("PRIXREMISE"), 0)
                If dts.Tables(0).Columns.Contains("DELAISA") Then Lignes(i).DelaisAchat = ConvertDBNull(dts.Tables(0).Rows(i).Item("DELAISA"), 0)
                If dts.Tables(0).Columns.Contains("MOQA") Then Lignes(i).MOQAchat = ConvertDBNull(dts.Tables(0).Rows(i).Item("MOQA"), 0)
                If dts.Tables(0).Columns.Contains("MOVA") Then Lignes(i).MOVAchat = ConvertDBNull(dts.Tables(0).Rows(i).Item("MOVA"), 0)
                If dts.Tables(0).Columns.Contains("MLVA") Then Lignes(i).MLVAchat = ConvertDBNull(dts.Tables(0).Rows(i).Item("MLVA"), 0)
                If dts.Tables(0).Columns.Contains("NUMDOC") Then Lignes(i).QuotationNumber = ConvertDBNull(dts.Tables(0).Rows(i).Item("NUMDOC"), "")
                If dts.Tables(0).Columns.Contains("TYPEINTERCHANGE") Then Lignes(i).TypeInterchange = ConvertDBNull(dts.Tables(0).Rows(i).Item("TYPEINTERCHANGE"), "")
                If dts.Tables(0).Columns.Contains("DROPSHIPMENT") Then Lignes(i).DropShipment = ConvertDBNull(dts.Tables(0).Rows(i).Item("DROPSHIPMENT"), False)
                ' QTEPREPARED, IDKIT_WORKORDER and EXCHANGERATEDATE are read without a column
                ' check. The table from getListe must therefore always carry them, or DataRow.Item
                ' throws.
                Lignes(i).m_qtePrepared = ConvertDBNull(dts.Tables(0).Rows(i).Item("QTEPREPARED"), 0)
                Lignes(i).IDKIT_WorkOrder = ConvertDBNull(dts.Tables(0).Rows(i).Item("IDKIT_WORKORDER"), 0)
                Lignes(i).m_ExchangeRateDate = dts.Tables(0).Rows(i).Item("EXCHANGERATEDATE")
                ' The line receives the shared connection before its own loaders run. The loaders
                ' below run after every field is assigned, so any of them that read those fields
                ' see loaded values.
                Lignes(i).setAccesBD(dbAccess)
                Lignes(i).getCommentaires()
                Lignes(i).getUOM()
                Lignes(i).getCaracteristiques(True)
                Lignes(i).getFrais()
                Lignes(i).getCertifications()
                ' A line tied to a kit work order has its origin replaced. IDTiersOrigine is set
                ' to 0 and Origine becomes the work order's document number, overriding the
                ' IDTIERSORIGINE and ORIGINE values read above. A null or 0 IDKIT_WORKORDER
                ' (ConvertDBNull default 0) leaves the line unchanged.
                If Lignes(i).IDKIT_WorkOrder > 0 Then
                    ' The work order is built from the line's ID and given the same dbAccess
                    ' before getNumdocFromId is called on it.
                    Dim wo As New KIT.CWorkOrder(Lignes(i).IDKIT_WorkOrder)
                    wo.setDBAccess(dbAccess)
                    Lignes(i).IDTiersOrigine = 0
                    Lignes(i).Origine = wo.getNumdocFromId
                End If
            Next
        End If
        dts = Nothing
    End Sub

    ''' <summary>
    ''' Second loader that queries LGNCMDCLIENT directly for this order, sorted by RANG ascending,
    ''' so Lignes(0) holds the lowest rank. It reads fewer columns than getInfosLigne and skips the
    ''' work-order check. PN, description, TYPEORIGINE and the delivered, shipped, prepared and PO
    ''' quantities therefore stay at their starting values.
    ''' </summary>
    Private Sub getInfosLigneReq()
        Dim dts As New DataSet
        ' StringBuilder is reset to a new instance so no earlier query text ends up in front of
        ' this one.
        StringBuilder = New System.Text.StringBuilder
        ' The WHERE clause uses IDCmdClient's value at call time, so IDCmdClient must be set
        ' before this runs. The select list must keep every column read in the loop below, since
        ' each one is read without a Contains check.
        StringBuilder.Append("SELECT LGNCMDCLIENT.IDLGNCMDCLIENT, LGNCMDCLIENT.IDREF, " & _
            "LGNCMDCLIENT.IDREFPARENT, LGNCMDCLIENT.IDKITPARENT, LGNCMDCLIENT.IDLGNE, " & _
            "LGNCMDCLIENT.IDCOND, LGNCMDCLIENT.IDUOMV, LGNCMDCLIENT.IDUOMA, " & _
            "LGNCMDCLIENT.IDDEVISEA, LGNCMDCLIENT.IDDEVISEV, LGNCMDCLIENT.IDTIERSORIGINE, " & _
            "LGNCMDCLIENT.IDINCOTERM, LGNCMDCLIENT.SELECTION, LGNCMDCLIENT.RANG, " & _
            "LGNCMDCLIENT.ITEM, LGNCMDCLIENT.KIT, LGNCMDCLIENT.QTE, LGNCMDCLIENT.PRIXUNITA, " & _
            "LGNCMDCLIENT.DELAISA, LGNCMDCLIENT.DELAIS, LGNCMDCLIENT.MOVA, LGNCMDCLIENT.MLVA, " & _
            "LGNCMDCLIENT.MOQA, LGNCMDCLIENT.MOQ, LGNCMDCLIENT.PRIXUNITV, LGNCMDCLIENT.PRIXREMISE, " & _
            "LGNCMDCLIENT.BORNEMIN, LGNCMDCLIENT.BORNEMAX, LGNCMDCLIENT.AGENT, LGNCMDCLIENT.DROPSHIPMENT, LGNCMDCLIENT.IDLGNORIGINE, LGNCMDCLIENT.EXCHANGERATEDATE " & _
            "FROM LGNCMDCLIENT WHERE LGNCMDCLIENT.IDCMDCLIENT = " & IDCmdClient & " " & _
            "ORDER BY RANG ASC")
        dts = dbAccess.executeRequeteSelect(StringBuilder.ToString, -1)
        ' As in getInfosLigne, an order with no lines leaves Lignes unchanged rather than empty.
        If dts.Tables(0).Rows.Count > 0 Then
            ReDim Lignes(dts.Tables(0).Rows.Count - 1)
            Dim i As Integer
            For i = 0 To dts.Tables(0).Rows.Count - 1
                Lignes(i) = New CLigneRequisition
                Lignes(i).m_ID = ConvertDBNull(dts.Tables(0).Rows(i).Item("IDLGNCMDCLIENT"), 0)
                Lignes(i).IDPN = ConvertDBNull(dts.Tables(0).Rows(i).Item("IDREF"), 0)
                Lignes(i).Rang = ConvertDBNull(dts.Tables(0).Rows(i).Item("RANG"), 0)
                Lignes(i).RangParent = ConvertDBNull(dts.Tables(0).Rows(i).Item("IDREFPARENT"), 0)
                Lignes(i).RangKitParent = ConvertDBNull(dts.Tables(0).Rows(i).Item("IDKITPARENT"), 0)
                Lignes(i).IDLigneEntreeForcee = ConvertDBNull(dts.Tables(0).Rows(i).Item("IDLGNE"), 0)
                Lignes(i).IDCond = ConvertDBNull(dts.Tables(0).Rows(i).Item("IDCOND"), 0)
                Lignes(i).IDUOMVente = ConvertDBNull(dts.Tables(0).Rows(i).Item("IDUOMV"), 0)
                Lignes(i).IDUOMAchat = ConvertDBNull(dts.Tables(0).Rows(i).Item("IDUOMA"), 0)
                Lignes(i).IDDeviseAchat = ConvertDBNull(dts.Tables(0).Rows(i).Item("IDDEVISEA"), 0)
                Lignes(i).IDDeviseVente = ConvertDBNull(dts.Tables(0).Rows(i).Item("IDDEVISEV"), 0)
                Lignes(i).IDTiersOrigine = ConvertDBNull(dts.Tables(0).Rows(i).Item("IDTIERSORIGINE"), 0)
                Lignes(i).IDIncoterm = ConvertDBNull(dts.Tables(0).Rows(i).Item("IDINCOTERM"), 0)
                Lignes(i).Selection = ConvertDBNull(dts.Tables(0).Rows(i).Item("SELECTION"), False)
                Lignes(i).Kit = ConvertDBNull(dts.Tables(0).Rows(i).Item("KIT"), False)
                Lignes(i).Qte = ConvertDBNull(dts.Tables(0).Rows(i).Item("QTE"), 0)
                Lignes(i).PrixUnitaireAchat = ConvertDBNull(dts.Tables(0).Rows(i).Item("PRIXUNITA"), 0)
                Lignes(i).PrixUnitaireVente = ConvertDBNull(dts.Tables(0).Rows(i).Item("PRIXUNITV"), 0)
                Lignes(i).PrixUnitaireRemise = ConvertDBNull(dts.Tables(0).Rows(i).Item("PRIXREMISE"), 0)
                Lignes(i).DelaisAchat = ConvertDBNull(dts.Tables(0).Rows(i).Item("DELAISA"), 0)
                Lignes(i).DelaisVente = ConvertDBNull(dts.Tables(0).Rows(i).Item("DELAIS"), 0)
                Lignes(i).MOVAchat = ConvertDBNull(dts.Tables(0).Rows(i).Item("MOVA"), 0)
                Lignes(i).MLVAchat = ConvertDBNull(dts.Tables(0).Rows(i).Item("MLVA"), 0)
                Lignes(i).MOQAchat = ConvertDBNull(dts.Tables(0).Rows(i).Item("MOQA"), 0)
                Lignes(i).MOQVente = ConvertDBNull(dts.Tables(0).Rows(i).Item("MOQ"), 0)
                Lignes(i).MinQte = ConvertDBNull(dts.Tables(0).Rows(i).Item("BORNEMIN"), 0)
                Lignes(i).MaxQte = ConvertDBNull(dts.Tables(0).Rows(i).Item("BORNEMAX"), 0)
                Lignes(i).CommAgent = ConvertDBNull(dts.Tables(0).Rows(i).Item("AGENT"), 0)
                Lignes(i).DropShipment = ConvertDBNull(dts.Tables(0).Rows(i).Item("DROPSHIPMENT"), False)
                Lignes(i).IDLigneReqOrigine = ConvertDBNull(dts.Tables(0).Rows(i).Item("IDLGNORIGINE"), 0)
                Lignes(i).m_ExchangeRateDate = dts.Tables(0).Rows(i).Item("EXCHANGERATEDATE")
                ' Here ITEM is assigned straight from the row, while getInfosLigne passes it
                ' through ConvertDBNull with 0.
                Lignes(i).m_Item = dts.Tables(0).Rows(i).Item("ITEM")
                ' These are the same loaders as in getInfosLigne after the connection is set, but
                ' here certifications are loaded before costs.
                Lignes(i).setAccesBD(dbAccess)
                Lignes(i).getCommentaires()
                Lignes(i).getUOM()
                Lignes(i).getCaracteristiques(True)
                Lignes(i).getCertifications()
                Lignes(i).getFrais()
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns one table of order header data instead of filling fields: site, criticality, client
    ''' ID, client label, client reference, partial flags, forwarder and an eligibility flag. The
    ''' label is built as CODE + ' - ' + NOM, so code "A1" and name "North" give "A1 - North".
    ''' </summary>
    Public Function getInfosDivers() As DataSet
        ' eligible is 1 when dateeligibilite holds a value and 0 when it is null. The left joins
        ' keep the order even when it has no INFOSCMDCLIENT or order-preparation row, with those
        ' columns null. Several preparation rows for one order produce one result row each.
        Dim requete As String = "SELECT VCMDCLIENT.IDSITE, VCMDCLIENT.IDCRITICITE, " & _
                "TIERS.IDTIERS AS IDCLIENT, TIERS.CODE + ' - ' + TIERS.NOM AS CLIENT, vcmdclient.REFCLIENT, PARTIEL, COMPARTIEL," & _
                " INFOSCMDCLIENT.IDTRANSITAIRE, case when dateeligibilite is null then 0 else 1 end as eligible " & _
                "FROM VCMDCLIENT INNER JOIN TIERS ON VCMDCLIENT.IDCLIENT = TIERS.IDTIERS " & _
                "Left join infoscmdclient on infoscmdclient.idcmdclient = vcmdclient.idcmdclient " & _
                "Left join vorderpreparation op on op.idcmdclient = vcmdclient.idcmdclient " & _
                "WHERE(VCMDCLIENT.IDCMDCLIENT = " & IDCmdClient & ")"
        ' The caller receives the DataSet as returned and reads Tables(0) itself. An unknown
        ' IDCmdClient yields a table with no rows.
        Return dbAccess.executeRequeteSelect(requete, -1)
    End Function

End Class
