' Turns a requisition's lines and its edited purchase-order lines into saved purchase orders, and
' keeps the matching inter-site requisition and PO pairs up to date. toPO is the entry point. It
' passes unused requisition lines to transformLgnReqNonUtil, then walks the changed PO lines one
' PO at a time, consolidating and saving each. When a PO belongs to another site, the affected
' lines go through the create-or-modify helpers, kept apart for dropshipment and ordinary lines.
' Every saved document is added to the shared Retour array, which starts as Nothing and grows by
' one slot per document. Last, the requisition status is recomputed from the lines still selected.
Imports System.Data.SqlClient
Imports DRADEREX.DataBase
Imports DRADEREX.Tools

Imports TalvoVia.Constantes.Divers

Partial Public Class CRequisition
    Inherits CCmdClient



    ''' <summary>
    ''' Updates an existing inter-site requisition and its PO with the given rows, adding one Retour
    ''' entry for each, requisition first.
    ''' </summary>
    Private Sub ModifyDocsIntersiteForConsolidation(ByRef Retour() As SRetourToPO, ByVal IDReqInterSite As Integer, ByVal idPOIntersite As Integer, _
                                       ByVal IDSitePO As Integer, ByVal IDPOEnCours As Integer, ByVal IDUser As Integer, ByVal CopyComment As Boolean, _
                                       ByRef rowLgnPOReq As ArrayList)

        ' Builds the updated requisition from the rows. It is persisted by SaveModified below, so
        ' the two calls must stay in this order.
        Dim ReqIntersiteModif As CRequisition = SaveModifiedReqInterSite_toPO(IDReqInterSite, rowLgnPOReq, IDUser)

        ' Retour is Nothing until the first document is recorded, so the first slot needs a plain
        ' ReDim rather than ReDim Preserve.
        If Retour Is Nothing Then
            ReDim Retour(0)
        Else
            ReDim Preserve Retour(Retour.GetUpperBound(0) + 1)
        End If
        ' SaveModified both persists the requisition and returns the document whose IDCmdClient is
        ' recorded in the slot just added.
        Retour(Retour.GetUpperBound(0)).IDRequisition = ReqIntersiteModif.SaveModified(IDUser).IDCmdClient
        Retour(Retour.GetUpperBound(0)).InterSite = True

        Dim POIntersiteModif As CPO = SaveModifiedPOInterSite_toPO(idPOIntersite, rowLgnPOReq, IDUser)

        POIntersiteModif.modify(IDUser)
        ' A second slot is added for the PO, so this method always adds exactly two entries.
        ReDim Preserve Retour(Retour.GetUpperBound(0) + 1)
        Retour(Retour.GetUpperBound(0)).IDPO = POIntersiteModif.IDPO
        Retour(Retour.GetUpperBound(0)).InterSite = True


    End Sub

    ''' <summary>
    ''' Creates a new inter-site requisition and PO for the rows, returns their ids through
    ''' idReqIntersite and idPOIntersite, and records both in Retour.
    ''' </summary>
    Private Sub CreateDocsIntersiteForConsolidation(ByRef Retour() As SRetourToPO, ByVal IDSitePO As Integer, ByVal IDPOEnCours As Integer, ByVal IDUser As Integer, ByVal CopyComment As Boolean, _
                                       ByRef rowLgnPOReq As ArrayList, ByRef idReqIntersite As Integer, _
                                       ByRef idPOIntersite As Integer, ByVal flagDropshipment As Boolean, ByVal idStore1 As Integer)

        Dim ReqIntersite As New CRequisition

        ' The class-level IDSite is passed as the requesting site, not the PO's site, which goes
        ' second.
        ReqIntersite = SaveNewReqInterSite_toPO(IDSite, IDSitePO, IDPOEnCours, rowLgnPOReq, CopyComment, IDUser)
        ' When no requisition is built, nothing is saved, Retour is left as it was and both ByRef
        ' ids keep their incoming values.
        If Not ReqIntersite Is Nothing Then
            ReqIntersite.setAccesBD(Me.dbAccess)
            ' creation de lignesretour
            If Retour Is Nothing Then
                ReDim Retour(0)
            Else
                ReDim Preserve Retour(Retour.GetUpperBound(0) + 1)
            End If
            ' The slot is reserved before saving; the saved id is written into the slot and also
            ' back to the caller.
            idReqIntersite = ReqIntersite.SaveNew(IDUser).IDCmdClient

            Retour(Retour.GetUpperBound(0)).IDRequisition = idReqIntersite
            Retour(Retour.GetUpperBound(0)).InterSite = True

            Dim POIntersite As New CPO
            ' The new PO is built with the requisition's Numero, so the requisition must be saved
            ' first for the number to exist.
            POIntersite = SaveNewPOInterSite_toPO(IDSitePO, rowLgnPOReq, CopyComment, IDUser, ReqIntersite.Numero, flagDropshipment, idStore1)
            POIntersite.setAccesBD(dbAccess)
            ReDim Preserve Retour(Retour.GetUpperBound(0) + 1)
            ' save returns the new PO id, which goes both to the caller's variable and to the PO's
            ' Retour slot.
            idPOIntersite = POIntersite.save(IDUser)
            Retour(Retour.GetUpperBound(0)).IDPO = idPOIntersite
            Retour(Retour.GetUpperBound(0)).InterSite = True

            ' Links the requisition to its PO by storing the PO number in the requisition's
            ' REFCLIENT.
            dbAccess.executeRequeteAction("UPDATE CMDCLIENT SET REFCLIENT=""" & _
                                          POIntersite.Numero.ToString & """ WHERE IDCMDCLIENT=" & ReqIntersite.IDCmdClient)

        End If

    End Sub


    ''' <summary>
    ''' Chooses between creating and updating an inter-site pair: a zero requisition id means no
    ''' existing pair was found, so new documents are created.
    ''' </summary>
    Private Sub CreateOrModifyDocsIntersiteForConsolidation(ByRef Retour() As SRetourToPO, ByRef IDReqInterSite As Integer, ByRef idPOIntersite As Integer, _
                                                       ByVal IDSitePO As Integer, ByVal IDPOEnCours As Integer, ByVal IDUser As Integer, ByVal CopyComment As Boolean, _
                                                       ByRef rowLgnPOReq As ArrayList, ByVal flagDropshipment As Boolean, ByVal idStore1 As Integer)

        ' An empty row list does nothing, so no empty inter-site documents are created.
        If rowLgnPOReq.Count <> 0 Then
            If IDReqInterSite = 0 Then
                CreateDocsIntersiteForConsolidation(Retour, IDSitePO, IDPOEnCours, IDUser, CopyComment, rowLgnPOReq, IDReqInterSite, idPOIntersite, flagDropshipment, idStore1)
            Else
                ModifyDocsIntersiteForConsolidation(Retour, IDReqInterSite, idPOIntersite, IDSitePO, IDPOEnCours, IDUser, CopyComment, rowLgnPOReq)
            End If
        End If

    End Sub


    ''' <summary>
    ''' Finds any inter-site pairs already tied to the PO, then creates or updates the ordinary pair
    ''' and the dropshipment pair.
    ''' </summary>
    Private Sub CreateOrModifyDocsIntersiteFromConsolidationPO(ByVal IDPOEnCours As Integer, ByVal IDSitePO As Integer, ByVal IDUser As Integer, _
                                                       ByVal CopyComment As Boolean, ByRef rowLgnPOReq As ArrayList, _
                                                       ByRef rowLgnDSPOReq As ArrayList, _
                                                       ByRef Retour() As SRetourToPO, ByVal idStore1 As Integer)

        ' These locals start at 0 and stay 0 if the lookup finds nothing, which makes the calls
        ' below create new documents.
        Dim idPOIntersite As Integer
        Dim idPODSIntersite As Integer
        Dim idReqInterSite As Integer
        Dim idReqDSInterSite As Integer


        GetIntersiteDocsFromConsolidationPO(IDPOEnCours, IDSitePO, idReqInterSite, idPOIntersite, idReqDSInterSite, idPODSIntersite)
        ' Ordinary lines use the non-dropshipment ids and flagDropshipment False; the next call
        ' does the same for dropshipment lines with True.
        CreateOrModifyDocsIntersiteForConsolidation(Retour, idReqInterSite, idPOIntersite, IDSitePO, IDPOEnCours, IDUser, CopyComment, rowLgnPOReq, False, idStore1)
        CreateOrModifyDocsIntersiteForConsolidation(Retour, idReqDSInterSite, idPODSIntersite, IDSitePO, IDPOEnCours, IDUser, CopyComment, rowLgnDSPOReq, True, idStore1)
    End Sub

    ''' <summary>
    ''' Looks for client orders on the PO's site, placed by this site, that are linked through lines
    ''' with a nonzero origin to lines of the current PO. Each order is sorted into the dropshipment
    ''' or the ordinary pair according to its PO.
    ''' </summary>
    Private Sub GetIntersiteDocsFromConsolidationPO(ByVal IDPOEnCours As Integer, ByVal IDSitePO As Integer, ByRef IDReqInterSite As Integer, ByRef IDPOInterSite As Integer, ByRef IDReqInterSiteDS As Integer, ByRef IDPOInterSiteDS As Integer)

        'recherche de la requisiton intersite CP
        Dim ds As DataSet = dbAccess.executeRequeteSelect("SELECT LGNCMDCLIENT.IDCMDCLIENT FROM LGNCMDFOUR INNER JOIN LGNCMDCLIENT ON LGNCMDCLIENT.IDLGNCMDCLIENT = LGNCMDFOUR.IDLGNCMDCLIENT INNER JOIN CMDCLIENT ON CMDCLIENT.IDCMDCLIENT = LGNCMDCLIENT.IDCMDCLIENT WHERE  LGNCMDCLIENT.IDLGNORIGINE <> 0 AND CMDCLIENT.IDSITE = " & IDSitePO & " AND CMDCLIENT.IDCLIENT = " & IDSite & " AND LGNCMDFOUR.IDCMDFOUR = " & IDPOEnCours)

        If ds.Tables.Count = 1 Then
            Dim idReqCourant As Integer
            Dim idPOCourant As Integer
            ' The query returns one row per linked line, so the same requisition can repeat. When
            ' several requisitions of one kind match, the last row wins.
            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                idReqCourant = ds.Tables(0).Rows(i).Item("IDCMDCLIENT")
                idPOCourant = GetIDPOFromIntersiteCmd(idReqCourant, dbAccess)

                ' The PO's dropshipment flag alone decides which pair of ByRef outputs receives
                ' the ids.
                If CPO.IsPODropshipment(idPOCourant, dbAccess) Then
                    'Cas de la PO dropshipment
                    IDReqInterSiteDS = idReqCourant
                    IDPOInterSiteDS = idPOCourant
                Else
                    IDReqInterSite = idReqCourant
                    IDPOInterSite = idPOCourant
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Saves the requisition edits as purchase orders and returns one SRetourToPO per document
    ''' created or updated. That includes PO consolidations and inter-site documents.
    ''' </summary>
    Public Function toPO(ByVal DataSet As DataSet, ByVal IDUser As Integer, ByVal CopyComment As Boolean, ByVal FlagInterOutletOrder As Boolean, ByVal idSite As Integer _
                         , ByVal idStore1 As Integer, ByVal idStore2 As Integer, ByVal dsType As TalvoVia.Constantes.Divers.DropshipType) As CRequisition.SRetourToPO()

        Dim newDataSet As DataSet

        Dim POEnCours As CPO

        Dim Retour() As SRetourToPO
        Dim i As Integer

        Dim rowsReqToTreat As New ArrayList

        Dim rowsTmpReq As ArrayList
        Dim rowsTmpResa As ArrayList
        Dim indexInTmpReq As Integer
        Dim idPOExpand As Integer
        Dim indexPOExpand As Integer
        Dim indexLignePO As Integer

        Dim idSitePO As Integer
        Dim idFournisseurPO As Integer

        Dim listPOConsoChg As List(Of List(Of Integer))
        Dim nbLineFromPO As Integer

        Dim idReqLine As Integer
        Dim idLineOrigine As Integer
        Dim idLineConso As Integer


        ' Loads the requisition header and line data used by the steps below.
        getInfosGeneral()
        getInfosLigneReq()


        'déclaration puis remplissage de tableaux contenant les lignes à enregistrer
        Dim rowsReqExpand() As DataRow = DataSet.Tables("LGNREQ").Select("", "IDTIERSORIGINE", DataViewRowState.CurrentRows)

        ' Requisition lines go to transformLgnReqNonUtil only when there are any; its result
        ' becomes the first contents of Retour.
        If rowsReqExpand.Length <> 0 Then
            Retour = transformLgnReqNonUtil(rowsReqExpand, CopyComment, IDUser, FlagInterOutletOrder, idSite, idStore1, idStore2, dsType)
        End If
        rowsReqExpand = Nothing

        ' PO work happens only when the dataset has an LGNPO table.
        If Not DataSet.Tables("LGNPO") Is Nothing Then

            ' Only added, deleted or modified rows are taken. Sorting on IDCMDFOUR first keeps
            ' each PO's lines next to each other, which the grouping loop below needs.
            Dim rowsPOExpand() As DataRow = DataSet.Tables("LGNPO").Select("", "IDCMDFOUR, IDREF, IDCOND, IDUOM, IDLGNCMDCLIENT", DataViewRowState.Added Or DataViewRowState.Deleted Or DataViewRowState.ModifiedCurrent)

            Dim rowsResaExpand() As DataRow = DataSet.Tables("LGNRESE").Select("", "", DataViewRowState.Added Or DataViewRowState.Deleted Or DataViewRowState.ModifiedCurrent)

            rowsTmpReq = New ArrayList
            rowsTmpResa = New ArrayList

            indexLignePO = 0
            ' Each pass handles one PO. indexPOExpand starts at 0 and then jumps to the first row
            ' of the next PO.
            Do While indexPOExpand <= rowsPOExpand.GetUpperBound(0)

                rowsTmpReq.Clear()
                indexInTmpReq = 0

                idPOExpand = getValeur(rowsPOExpand(indexPOExpand), "IDCMDFOUR")

                ' Collects every consecutive row with the same IDCMDFOUR into rowsTmpReq.
                Do While indexLignePO <= rowsPOExpand.GetUpperBound(0) AndAlso getValeur(rowsPOExpand(indexLignePO), "IDCMDFOUR") = idPOExpand
                    ' Live rows are inserted at the running index and deleted rows are appended,
                    ' so live rows come first. Example: added A, deleted B, modified C gives A, C,
                    ' B.
                    If rowsPOExpand(indexLignePO).RowState = DataRowState.Deleted Then
                        rowsTmpReq.Add(rowsPOExpand(indexLignePO))
                    Else
                        rowsTmpReq.Insert(indexInTmpReq, rowsPOExpand(indexLignePO))
                        indexInTmpReq = indexInTmpReq + 1
                    End If

                    ' A line with no destination takes its changed reservations, matched on
                    ' IDLGNCMDFOUREAPPRO, using the same live-first ordering.
                    If IsDBNull(getValeur(rowsPOExpand(indexLignePO), "DEST")) Then
                        For Each rowTmpResa As DataRow In rowsResaExpand
                            If getValeur(rowTmpResa, "IDLGNCMDFOUREAPPRO") = getValeur(rowsPOExpand(indexLignePO), "IDLGNCMDFOUR") Then
                                If rowTmpResa.RowState = DataRowState.Deleted Then
                                    rowsTmpReq.Add(rowTmpResa)
                                Else
                                    rowsTmpReq.Insert(indexInTmpReq, rowTmpResa)
                                    indexInTmpReq = indexInTmpReq + 1
                                End If
                            End If
                        Next
                    End If
                    indexLignePO = indexLignePO + 1
                Loop

                ' Moves the outer index past the group just collected.
                indexPOExpand = indexLignePO

                ' A NULL site becomes 0.
                idSitePO = Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT IDSITE FROM CMDFOUR WHERE IDCMDFOUR = " & idPOExpand), 0)
                idFournisseurPO = dbAccess.executeRequeteSelectUnique("SELECT IDFOUR FROM CMDFOUR WHERE IDCMDFOUR = " & idPOExpand)

                ' A PO belonging to another site also needs inter-site documents for the lines
                ' added here.
                If idSitePO <> Me.IDSite Then

                    Dim rowReqInterSiteToPO As New ArrayList
                    Dim rowReqDSInterSiteToPO As New ArrayList

                    For Each rowSelect As DataRow In rowsTmpReq
                        Dim PermiterOK As Boolean = False
                        ' Only newly added rows with a destination are sent to inter-site
                        ' documents. A linked client line's DROPSHIPMENT flag decides which list a
                        ' row joins.
                        If rowSelect.RowState = DataRowState.Added AndAlso Not IsDBNull(rowSelect("DEST")) Then
                            'Verif si on a une origine
                            If rowSelect("IDLGNCMDCLIENT") <> 0 Then
                                PermiterOK = CBool(dbAccess.executeRequeteSelectUnique("SELECT DROPSHIPMENT FROM LGNCMDCLIENT WHERE IDLGNCMDCLIENT=" & CInt(rowSelect("IDLGNCMDCLIENT"))))
                            End If
                            If PermiterOK Then
                                rowReqDSInterSiteToPO.Add(rowSelect)
                            Else
                                'RowReqInterSiteFromPo est la liste des lignes partant
                                rowReqInterSiteToPO.Add(rowSelect)

                            End If
                        End If
                    Next

                    ' The inter-site pairs are created or updated before this PO is consolidated
                    ' and saved.
                    CreateOrModifyDocsIntersiteFromConsolidationPO(idPOExpand, idSitePO, IDUser, CopyComment, rowReqInterSiteToPO, rowReqDSInterSiteToPO, Retour, idStore1)

                End If

                listPOConsoChg = New List(Of List(Of Integer))

                ' consolidePO fills listPOConsoChg with pairs of requisition line id and original
                ' PO line id whose reminders must move to the consolidated line.
                POEnCours = consolidePO(idPOExpand, rowsTmpReq, CopyComment, IDUser, listPOConsoChg)

                ' Negative line ids are reset to 0 before the PO is saved.
                For i = 0 To POEnCours.Lignes.GetUpperBound(0)
                    If POEnCours.Lignes(i).IDLigne < 0 Then
                        POEnCours.Lignes(i).IDLigne = 0
                    End If
                Next

                POEnCours.CoordFact = Nothing
                POEnCours.CoordLiv = Nothing

                ' The PO is saved first, so the count below sees the lines as they now stand in
                ' the database.
                POEnCours.modify(IDUser, True)

                nbLineFromPO = dbAccess.executeRequeteSelectUnique("SELECT COUNT(IDLGNCMDFOUR) FROM LGNCMDFOUR WHERE IDCMDFOUR = " & idPOExpand)
                ' A PO left with no lines is deleted and is not reported in Retour.
                If nbLineFromPO = 0 Then
                    POEnCours.del(False)
                End If

                If nbLineFromPO <> 0 Then
                    If Retour Is Nothing Then
                        ReDim Retour(0)
                    Else
                        ReDim Preserve Retour(Retour.GetUpperBound(0) + 1)
                    End If
                    Retour(Retour.GetUpperBound(0)).IDPO = POEnCours.IDPO
                    Retour(Retour.GetUpperBound(0)).InterSite = False
                End If

                'copie des relances vers les lignes consolidées
                For Each elemChgReq As List(Of Integer) In listPOConsoChg
                    ' Each pair holds the requisition line id and the original PO line id.
                    idReqLine = elemChgReq(0)
                    idLineOrigine = elemChgReq(1)
                    idLineConso = -1
                    ' Finds the consolidated line carrying that requisition line. idLineConso
                    ' stays -1 if there is none.
                    For indexConsoChg As Integer = 0 To POEnCours.Lignes.Length - 1
                        If POEnCours.Lignes(indexConsoChg).IDLigneReq = idReqLine Then
                            idLineConso = POEnCours.Lignes(indexConsoChg).IDLigne
                            Exit For
                        End If
                    Next
                    ' The copyReminder procedure runs only for a consolidated line with a positive
                    ' id.
                    If idLineConso > 0 Then
                        dbAccess.executeRequeteAction("exec copyReminder " & idLineOrigine & ", " & idLineConso & "")
                    End If
                Next

            Loop

            rowsReqToTreat = Nothing
            newDataSet = Nothing
            POEnCours = Nothing
        End If

        'update du statut de la commande : est elle complete ou in progress ?
        'On prend dans le DataSet les lignes encore a selectionnées de la requisition
        Dim datasetReqEnCours As DataSet = dbAccess.executeRequeteSelect("SELECT LGNCMDCLIENT.IDLGNCMDCLIENT " & _
                            "FROM LGNCMDCLIENT " & _
                            "INNER JOIN TIERS ON TIERS.IDTIERS = LGNCMDCLIENT.IDTIERSORIGINE " & _
                            "INNER JOIN TIERSTYPETIERS ON TIERSTYPETIERS.IDTIERS = TIERS.IDTIERS " & _
                            "INNER JOIN TYPETIERS ON  TYPETIERS.IDTYPETIERS = TIERSTYPETIERS.IDTYPETIERS " & _
                            "WHERE LGNCMDCLIENT.SELECTION = 1 " & _
                            " AND TYPETIERS.LIBELLE = 'F' AND IDCMDCLIENT = " & IDCmdClient)


        'Reccupere les lignes de la requisition qui reste a selectionner
        Dim listLgnSel As New System.Text.StringBuilder
        ' Builds a comma-separated list of the still-selected requisition lines whose origin third
        ' party has type F.
        For Each rowPermitter As DataRow In datasetReqEnCours.Tables(0).Rows
            If listLgnSel.Length = 0 Then
                listLgnSel.Append(rowPermitter("IDLGNCMDCLIENT"))
            Else
                listLgnSel.Append(", ").Append(rowPermitter("IDLGNCMDCLIENT"))
            End If
        Next

        ' Counts the selected lines of origin type 1 that remain.
        Dim nbLgnSelectedLeft As Integer = dbAccess.executeRequeteSelectUnique("SELECT COUNT(*) FROM VLGNCMDCLIENT WHERE SELECTION = 1 AND TYPEORIGINE=1 AND IDCMDCLIENT=" & IDCmdClient)

        ' The status changes only when no selected lines are left.
        If nbLgnSelectedLeft = 0 Then
            Dim refreshRequisition As Integer
            If listLgnSel.Length <> 0 Then
                ' Gives 1 when any PO line already references one of the listed lines. With an
                ' empty list, refreshRequisition stays at its default 0.
                refreshRequisition = dbAccess.executeRequeteSelectUnique("SELECT 1 FROM LGNCMDFOUR WHERE IDLGNCMDCLIENT IN(" & listLgnSel.ToString & ")")
            End If

            'Si il n'ya plus de ligne selectionné et que pas de refesh de la requisition on va faire Status_Validated
            If refreshRequisition = 0 Then
                ' No referenced lines means the requisition is validated. Otherwise it is marked
                ' in progress, waiting for restocking.
                dbAccess.executeRequeteAction("UPDATE CMDCLIENT SET IDSTATUT = (SELECT IDSTATUT FROM STATUT WHERE TYPEDOC = ""REQ"" AND LIBELLE = ""Status_Validated"") WHERE IDCMDCLIENT = " & IDCmdClient)
            Else
                dbAccess.executeRequeteAction("UPDATE CMDCLIENT SET IDSTATUT = (SELECT IDSTATUT FROM STATUT WHERE TYPEDOC = ""REQ"" AND LIBELLE = ""Status_InProgressWaitingRestocking"") WHERE IDCMDCLIENT = " & IDCmdClient)
            End If
        End If

        datasetReqEnCours = Nothing

        ' Retour is Nothing when no step produced a document.
        Return Retour

    End Function

    ''' <summary>
    ''' Points each line of a consolidation PO at the inter-site client line created from its
    ''' requisition line, sets the destination to idSite, and saves the PO.
    ''' </summary>
    Private Sub UpdateConsolidatedPOLines(ByRef POConso As CPO, ByVal idSite As Integer, ByVal IDUser As Integer)

        'modif intersite : mise à jour des lignes de consolidation pour requisition
        If POConso Is Nothing Then Exit Sub

        Dim idLigneReq As Integer

        For indexModeIntersite As Integer = 0 To POConso.Lignes.GetUpperBound(0)


            ' Finds the client line whose origin is the PO line's current requisition line.
            idLigneReq = dbAccess.executeRequeteSelectUnique("SELECT IDLGNCMDCLIENT FROM LGNCMDCLIENT " & _
                    "WHERE IDLGNORIGINE=" & POConso.Lignes(indexModeIntersite).IDLigneReq)
            'met à jour la ligne de conso avec l'idlgnreq
            'l'idlgnreq est l'id de lgncmdclient et pas de lgnreq
            If idLigneReq = 0 Then Throw New Exception("++++++++++++++++++++" & Chr(13) & _
                    "Erreur dans methode transformLgnReqNonUtil de classe CRequisition:" & Chr(13) & _
                    "ERROR=Aucune ligne de req intersite n'est attachee à cette ligne de req" & Chr(13) & _
                    "++++++++++++++++++++")

            ' From here on IDLigneReq holds a LGNCMDCLIENT id. A zero lookup result throws
            ' instead, before anything is changed for that line.
            POConso.Lignes(indexModeIntersite).IDLigneReq = idLigneReq

            'modif de l'id tiers destination
            POConso.Lignes(indexModeIntersite).IDTiersDestination = idSite
        Next

        ' The PO is saved once, after every line has been updated.
        POConso.modify(IDUser, True)

    End Sub


End Class
