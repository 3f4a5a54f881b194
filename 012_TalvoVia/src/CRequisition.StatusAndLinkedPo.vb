' Tracks a requisition's status and its links to purchase-order lines. It stores a status worked
' out from remaining quantities and line origin types, checks for a duplicate document number, and
' checks for lines already reused by other lines. It also follows a requisition line to its
' purchase-order line, possibly through an intersite requisition line. GetLinkedPO is the shared
' lookup that the deletability, synchronisation and deletion methods build on. Every query goes
' through the dbAccess member, keyed on IDCmdClient for the current requisition. Two Debug-only
' routines dump reservation and purchase-order rows, reading deleted rows through their original
' version.
Option Explicit On

Imports System
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Text


Partial Class CRequisition
    Inherits CCmdClient
#Region "Champs"

    '**
    '* <summary>
    '* Les lignes de la requisition
    '* </summary>
    '* <remarks>
    '* Ajoutés
    '* </remarks>


#End Region

#Region " Méthodes Privées "

    '**
    '* <summary>
    '* Teste si une ligne a une caractéristique d'impression
    '* </summary>
    '* <param name="CaractRow">DataRow</param>
    '* <param name="LignesPN">Liste des caractéristiques de la ligne</param>
    '* <returns>Renvoie True si une caracteristique d'impression existe, sinon False</returns>
    '* <remarks>
    '* <para>la fonction testeras si au niveau de la ligne en cours (CaractRow) qui porte
    '* un ID_LGN, il existe au moins une caracteristique active et d'impression,
    '* cette caracteristique peut porter soit sur la ligne soit sur le PN</para>
    '* </remarks>
    Private Function CritereImpression(ByVal CaractRow As DataRow, ByVal LignesPN As CDevisClient.InfoslignePN()) As Boolean
        Dim i As Integer

        ' An empty characteristics array can never match, so the answer is False at once.
        If LignesPN.GetLength(0) = 0 Then
            Return False
        End If
        ' Returns True on the first entry whose IDLGN equals the row's IDLGNCMDCLIENT and whose
        ' ImpressionCharacteristic flag is set. If no entry matches, the loop ends without a
        ' Return, and the function gives the Boolean default, False.
        For i = 0 To LignesPN.GetLength(0) - 1
            If (CaractRow("IDLGNCMDCLIENT") = LignesPN(i).IDLGN And LignesPN(i).ImpressionCharacteristic) Then
                Return True
            End If
        Next

    End Function


    Public Function getSentInfos() As DataSet
        ' Returns the send history of this requisition, newest send first. The operator column is
        ' built from the user's first name, a space and the last name, taken through the join on
        ' IDOPERATEUR.
        Return (dbAccess.executeRequeteSelect("SELECT NUMVERSION, DATEENVOI, AUTRE, METHODE, REMARQUE, UTILISATEUR.PRENOM + ' ' + UTILISATEUR.NOM AS OPERATEUR FROM INFOSENVOICMDCLIENT INNER JOIN UTILISATEUR ON UTILISATEUR.IDUTILISATEUR = INFOSENVOICMDCLIENT.IDOPERATEUR WHERE IDCMDCLIENT = " & IDCmdClient & " ORDER BY DATEENVOI DESC", -1))
    End Function

    '**
    '* <summary>
    '* Controle si la réquisition existe deja en base
    '* </summary>
    '* <returns>boolean indiquant si elle existe ou non en base</returns>
    '* <remarks>
    '* Ajoutés
    '* </remarks>
    Private Function DejaPresent() As Boolean

        ' The StringBuilder member is replaced rather than appended to, so text left over from an
        ' earlier query cannot leak into this one.
        StringBuilder = New StringBuilder
        ' The number is wrapped in double quotes, and each embedded double quote is doubled. A
        ' number such as A"1 is sent as "A""1".
        StringBuilder.Append("SELECT 1 FROM CMDCLIENT WHERE CMDCLIENT.NUMDOC = """).Append(Replace(Numero, """", """""")).Append("""")
        Dim Resultats As Integer = CInt(dbAccess.executeRequeteSelectUnique(StringBuilder.ToString, -1))

        ' Any non-zero result means a CMDCLIENT row with the same NUMDOC was found.
        Return (Not (Resultats = 0))

    End Function

    Public Function DejaUtilise() As ArrayList
        Dim msg As New ArrayList

        ' Counts lines anywhere whose IDLGNORIGINE points to one of this requisition's lines. A
        ' count above zero means the requisition has already been turned into another line set,
        ' and that adds the error key.
        If dbAccess.executeRequeteSelectUnique("SELECT COUNT(IDLGNCMDCLIENT) FROM LGNCMDCLIENT WHERE IDLGNORIGINE IN (SELECT IDLGNCMDCLIENT FROM LGNCMDCLIENT WHERE IDCMDCLIENT = " & IDCmdClient & ")", -1) > 0 Then _
            msg.Add("Error_TransformedToRequisition")

        ' An empty list means no reuse was found. Callers can treat the list as messages to show.
        Return msg
    End Function


    '**
    '* <summary>
    '* Met à jour le statut de la réquisition
    '* </summary>
    '* <remarks>
    '* complément :
    '* cette methode s'applique si un item est transformé ou non en PO.
    '* - si aucun item ailoté, donc aucun item a transformer par la suite
    '* - si item aillotté et non transformé en PO.
    '* - si item aillotté et transformé en PO.
    '*</remarks>
    Public Sub UpdateStatut()
        Dim count, countPO, countReapPlusPO, countReappro As Integer

        'count indique si besoin est que la cmd fournisseur et / ou PO soit créée
        Dim test As Object = Converter.ConvertDBNull((dbAccess.executeRequeteSelectUnique("SELECT COUNT(IDLGNCMDCLIENT) FROM LGNCMDCLIENT WHERE SELECTION = 1 AND IDCMDCLIENT = " & IDCmdClient, -1)), 0)
        ' Remaining quantity is QTE minus QTEDELIVERED, summed over selected lines only, with
        ' nulls taken as 0. With no selected lines, the outer ISNULL makes the total 0, which then
        ' closes the requisition.
        Dim ds As DataSet = dbAccess.executeRequeteSelect("select isnull(sum(isnull(QTE,0)-isnull(QTEDELIVERED,0)),0) as QteRestante from vlgncmdclient where selection=1 and idcmdclient=" & IDCmdClient, -1)
        Dim QteRestantetotal As Decimal
        Try
            QteRestantetotal = ds.Tables(0).Rows(0).Item("QteRestante")
        Catch ex As Exception
            Throw ex
        End Try
        ' Nothing is left to deliver, even when over-delivery makes the total negative, so the
        ' requisition is closed and settled.
        If QteRestantetotal <= 0 Then
            InfosStatut.IDStatut = Constantes.Statut.Requisition.ClôturéeSoldée
            dbAccess.executeRequeteAction("UPDATE CMDCLIENT SET IDSTATUT = " & InfosStatut.IDStatut & " WHERE CMDCLIENT.IDCMDCLIENT = " & IDCmdClient, -1)

        Else
            'count indique si besoin est que la réquisition soit modifiée
            count = CInt(dbAccess.executeRequeteSelectUnique("SELECT COUNT(*) FROM VLGNCMDCLIENT WHERE SELECTION = 1 AND TYPEORIGINE=" & 1 & " AND IDCMDCLIENT=" & IDCmdClient, -1))
            ' Selected lines are counted separately for each origin type: 1, 3, 2 and 4. These
            ' counts decide the status below.
            countReapPlusPO = CInt(dbAccess.executeRequeteSelectUnique("SELECT COUNT(*) FROM VLGNCMDCLIENT WHERE SELECTION = 1 AND TYPEORIGINE=" & 3 & " AND IDCMDCLIENT=" & IDCmdClient, -1))
            countPO = CInt(dbAccess.executeRequeteSelectUnique("SELECT COUNT(*) FROM VLGNCMDCLIENT WHERE SELECTION = 1 AND TYPEORIGINE=" & 2 & " AND IDCMDCLIENT=" & IDCmdClient, -1))
            countReappro = CInt(dbAccess.executeRequeteSelectUnique("SELECT COUNT(*) FROM VLGNCMDCLIENT WHERE SELECTION = 1 AND TYPEORIGINE=" & 4 & " AND IDCMDCLIENT=" & IDCmdClient, -1))
            ' Any type-3 line sets the waiting-for-restock status. A type-1 line below overrides
            ' it.
            If countReapPlusPO > 0 Then
                InfosStatut.IDStatut = Constantes.Statut.Requisition.EnAttenteReappro
            End If
            ' When no type-1 or type-3 line exists, IDStatut keeps whatever value InfosStatut
            ' already held, and that value is written back.
            If count > 0 Then
                InfosStatut.IDStatut = Constantes.Statut.Requisition.EnAttenteExpedition
                Dim CountSeveralTypeOrigin As Integer
                ' CountSeveralTypeOrigin is 1 when type-1 lines sit beside any type-2, type-3 or
                ' type-4 line, and 0 when only type-1 lines exist.
                If (countPO > 0 Or countReapPlusPO > 0) Then
                    CountSeveralTypeOrigin = 1
                Else
                    If countReappro <= 0 Then
                        CountSeveralTypeOrigin = 0
                    Else
                        CountSeveralTypeOrigin = 1
                    End If
                End If

                If CountSeveralTypeOrigin <> 0 Then
                    ' Only for mixed origins: the remaining quantity is recomputed over type-1
                    ' lines alone. Example: total remaining 5, type-1 remaining 0 and one type-2
                    ' line gives the restock status instead of the shipping status.
                    ds = dbAccess.executeRequeteSelect("select isnull(sum(isnull(QTE,0)-isnull(QTEDELIVERED,0)),0) as QteRestante from vlgncmdclient where selection=1 and typeorigine=1 and idcmdclient=" & IDCmdClient, -1)
                    Dim QteRestantesub As Decimal
                    Try
                        QteRestantesub = ds.Tables(0).Rows(0).Item("QteRestante")
                    Catch ex As Exception
                        Throw ex
                    End Try
                    ' The test is for exactly 0. A negative type-1 remainder keeps the shipping
                    ' status.
                    If QteRestantesub = 0 Then
                        InfosStatut.IDStatut = Constantes.Statut.Requisition.EnAttenteReappro
                    End If
                End If
            End If
            ' Whichever status the branches above chose is saved to CMDCLIENT.
            dbAccess.executeRequeteAction("UPDATE CMDCLIENT SET IDSTATUT = " & InfosStatut.IDStatut & " WHERE CMDCLIENT.IDCMDCLIENT = " & IDCmdClient, -1)

        End If

    End Sub


    '**
    '* <summary>
    '* Permét de tracer un dataset
    '* </summary>
    '* <param name="DataSet">le dataset à afficher</param>
    '* <remarks>
    '* Ajoutés
    '* </remarks>
    Private Sub AfficheDataSet(ByRef DataSet As DataSet)

        ' The trace is written only when a dataset is supplied. The dataset must contain the
        ' LGNREQ, PN and LGNRESE tables and the PNPO, POLgnPO and ReapproRese relations, or the
        ' lookups fail.
        If DataSet Is Nothing = False Then
            Debug.WriteLine("Lignes de réquisition non transformées : ")
            If DataSet.Tables("LGNREQ").Rows.Count <> 0 Then
                For Each rw1 As DataRow In DataSet.Tables("LGNREQ").Rows
                    Debug.WriteLine(rw1.RowState.ToString & " IDLGNCMDCLIENT : " & rw1("IDLGNCMDCLIENT"))
                Next

            Else
                Debug.WriteLine("Aucune")
            End If

            Debug.WriteLine("")

            Debug.WriteLine("PN > PO > LgnPO > LgnRese :")
            ' Walks the hierarchy part number, then PO, then PO line, then reservation line
            ' through the named relations. Each level is indented further so the nesting is
            ' visible.
            For Each rw1 As DataRow In DataSet.Tables("PN").Rows
                Debug.WriteLine(rw1.RowState.ToString & " PN : " & rw1("PN") & " Condition : " & rw1("COND"))
                For Each rwPO As DataRow In rw1.GetChildRows("PNPO")
                    Debug.WriteLine(rwPO.RowState.ToString & "  IDPO : " & rwPO("IDCMDFOUR"))
                    For Each rwLgnPO As DataRow In rwPO.GetChildRows("POLgnPO")
                        Debug.WriteLine(rwLgnPO.RowState.ToString & "      IDLGNPO : " & rwLgnPO("IDLGNCMDFOUR") & " - " & "PN : " & rwLgnPO("IDREF") & " - " & "IDCOND : " & rwLgnPO("IDCOND") & " - " & "IDUOM : " & rwLgnPO("IDUOM") & " - " & "IDPO : " & rwLgnPO("IDCMDFOUR") & " - " & "QTE : " & rwLgnPO("QTE") & " - " & "IDLGNREQ : " & rwLgnPO("IDLGNCMDCLIENT") & " - " & "DEST : " & rwLgnPO("DEST"))
                        For Each rwLgnrese As DataRow In rwLgnPO.GetChildRows("ReapproRese")
                            Debug.WriteLine(rwLgnrese.RowState.ToString & "          IDLGNPO : " & rwLgnrese("IDLGNCMDFOUR") & " - " & "IDLGNPOREAPPRO : " & rwLgnrese("IDLGNCMDFOUREAPPRO") & " - " & "QTE : " & rwLgnrese("QTE") & " - " & "IDLGNREQ : " & rwLgnrese("IDLGNCMDCLIENT") & " - " & "PRIORITE : " & rwLgnrese("PRIORITE"))
                        Next
                    Next
                Next
            Next

            Debug.WriteLine("")

            Debug.WriteLine("Ligne de réservation supprimées : ")
            If DataSet.Tables("LGNRESE").Rows.Count <> 0 Then
                For Each rw1 As DataRow In DataSet.Tables("LGNRESE").Rows
                    ' Only deleted reservation rows are listed. Their values are read with
                    ' DataRowVersion.Original, because ADO.NET refuses to read the current version
                    ' of a deleted row.
                    If rw1.RowState = DataRowState.Deleted Then
                        Debug.WriteLine(rw1.RowState.ToString & " IDLGNCMDFOUREAPPRO : " & rw1("IDLGNCMDFOUREAPPRO", DataRowVersion.Original) & " - IDLGNCMDFOUR : " & rw1("IDLGNCMDFOUR", DataRowVersion.Original) & " - PRIORITE : " & rw1("PRIORITE", DataRowVersion.Original))
                    End If

                Next

            Else
                Debug.WriteLine("Aucune")
            End If
        End If
    End Sub

    '**
    '* <summary>
    '* Permét de tracer un datarow
    '* </summary>
    '* <param name="dr">les datarows à afficher</param>
    '* <remarks>
    '* Ajoutés
    '* </remarks>
    Private Sub AfficheDataRow(ByRef dr As ArrayList)

        Debug.WriteLine("")
        Debug.WriteLine("")

        For Each rw1 As DataRow In dr
            ' A row whose table has an IDLGNCMDFOUREAPPRO column is treated as a reservation line.
            ' Any other row is printed as a requisition or restock PO line.
            If rw1.Table.Columns.Contains("IDLGNCMDFOUREAPPRO") Then
                Debug.WriteLine("Lignes de réservation : ")
                ' Deleted rows must be read through their Original version, or ADO.NET raises an
                ' exception.
                If rw1.RowState = DataRowState.Deleted Then
                    Debug.WriteLine(rw1.RowState.ToString & " IDLGNPO : " & rw1("IDLGNCMDFOUR", DataRowVersion.Original) & " - " & "IDLGNPOREAPPRO : " & rw1("IDLGNCMDFOUREAPPRO", DataRowVersion.Original) & " - " & "QTE : " & rw1("QTE", DataRowVersion.Original) & " - " & "IDLGNREQ : " & rw1("IDLGNCMDCLIENT", DataRowVersion.Original) & " - " & "PRIORITE : " & rw1("PRIORITE", DataRowVersion.Original))
                Else
                    Debug.WriteLine(rw1.RowState.ToString & " IDLGNPO : " & rw1("IDLGNCMDFOUR") & " - " & "IDLGNPOREAPPRO : " & rw1("IDLGNCMDFOUREAPPRO") & " - " & "QTE : " & rw1("QTE") & " - " & "IDLGNREQ : " & rw1("IDLGNCMDCLIENT") & " - " & "PRIORITE : " & rw1("PRIORITE"))
                End If
            Else
                Debug.WriteLine("Lignes de réquisition et de réappro. : ")
                If rw1.RowState = DataRowState.Deleted Then
                    Debug.WriteLine(rw1.RowState.ToString & " IDLGNPO : " & rw1("IDLGNCMDFOUR", DataRowVersion.Original) & " - " & "PN : " & rw1("IDREF", DataRowVersion.Original) & " - " & "IDCOND : " & rw1("IDCOND", DataRowVersion.Original) & " - " & "IDUOM : " & rw1("IDUOM", DataRowVersion.Original) & " - " & "IDPO : " & rw1("IDCMDFOUR", DataRowVersion.Original) & " - " & "QTE : " & rw1("QTE", DataRowVersion.Original) & " - " & "IDLGNREQ : " & rw1("IDLGNCMDCLIENT", DataRowVersion.Original) & " - " & "DEST : " & rw1("DEST", DataRowVersion.Original))
                Else
                    Debug.WriteLine(rw1.RowState.ToString & " IDLGNPO : " & rw1("IDLGNCMDFOUR") & " - " & "PN : " & rw1("IDREF") & " - " & "IDCOND : " & rw1("IDCOND") & " - " & "IDUOM : " & rw1("IDUOM") & " - " & "IDPO : " & rw1("IDCMDFOUR") & " - " & "QTE : " & rw1("QTE") & " - " & "IDLGNREQ : " & rw1("IDLGNCMDCLIENT") & " - " & "DEST : " & rw1("DEST"))
                End If
            End If

        Next

    End Sub


#End Region

#Region "Fonctions et Sub Publiques"


    Public Function GetLinkedPO(ByVal IdLgnCmdClient As Integer, ByRef IdLgncmdFourintersite As Integer, ByRef IdLgncmdClientintersite As Integer) As Integer
        Dim idlgn As Integer
        ' The first lookup finds the PO line created directly from this requisition line.
        idlgn = CInt(dbAccess.executeRequeteSelectUnique("SELECT IDLGNCMDFOUR FROM LGNCMDFOUR WHERE IDLGNCMDCLIENT=" + IdLgnCmdClient.ToString, -1))
        ' If another requisition line has this line as its origin, an intersite line exists.
        IdLgncmdClientintersite = CInt(dbAccess.executeRequeteSelectUnique("SELECT IDLGNCMDCLIENT FROM LGNCMDCLIENT WHERE IDLGNORIGINE=" + IdLgnCmdClient.ToString, -1))
        IdLgncmdFourintersite = 0
        If IdLgncmdClientintersite > 0 Then
            IdLgncmdFourintersite = idlgn
            idlgn = CInt(dbAccess.executeRequeteSelectUnique("SELECT IDLGNCMDFOUR FROM LGNCMDFOUR WHERE IDLGNCMDCLIENT=" + IdLgncmdClientintersite.ToString, -1))
        End If
        Return idlgn
    End Function

    Public Function IsQuantityInPO_Synchronizable(ByVal IdLgnCmdClient As Integer) As Boolean
        Dim IdLgncmdFourintersite As Integer
        Dim IdLgncmdClientintersite As Integer
        Dim IdLgnPO As Integer
        Dim StatutPO As Integer
        IdLgnPO = GetLinkedPO(IdLgnCmdClient, IdLgncmdClientintersite, IdLgncmdFourintersite)
        ' Reads the status of the PO header that owns the linked PO line, through a subquery on
        ' LGNCMDFOUR.
        StatutPO = CInt(dbAccess.executeRequeteSelectUnique("SELECT IDSTATUT FROM CMDFOUR WHERE IDCMDFOUR=(SELECT IDCMDFOUR FROM LGNCMDFOUR WHERE IDLGNCMDFOUR=" + IdLgnPO.ToString + ")", -1))
        ' Relies on PO status codes being ordered numerically. Any status up to and including
        ' EnCoursReception still allows the quantity to be synchronised.
        If StatutPO <= Constantes.Statut.PO.EnCoursReception Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function IsLinkInPO_Deletable(ByVal IdLgnCmdClient As Integer) As Boolean
        Dim IdLgncmdFourintersite As Integer
        Dim IdLgncmdClientintersite As Integer
        Dim IdLgnPO As Integer
        Dim StatutPO As Integer
        Dim QtyReceived As Decimal
        IdLgnPO = GetLinkedPO(IdLgnCmdClient, IdLgncmdClientintersite, IdLgncmdFourintersite)
        StatutPO = CInt(dbAccess.executeRequeteSelectUnique("SELECT IDSTATUT FROM CMDFOUR WHERE IDCMDFOUR=(SELECT IDCMDFOUR FROM LGNCMDFOUR WHERE IDLGNCMDFOUR=" + IdLgnPO.ToString + ")", -1))
        ' Statuses after EnAttenteReception forbid removing the link, and earlier ones allow it.
        ' Only the status exactly equal to EnAttenteReception goes on to the received-quantity
        ' check.
        If StatutPO > Constantes.Statut.PO.EnAttenteReception Then
            Return False
        ElseIf StatutPO < Constantes.Statut.PO.EnAttenteReception Then
            Return True
        End If
        QtyReceived = CType(dbAccess.executeRequeteSelectUnique("SELECT QTERECEIVED FROM VLGNCMDFOUR WHERE IDLGNCMDFOUR=" + IdLgnPO.ToString, -1), Decimal)
        ' While waiting for reception, the link may be removed only if nothing has been received
        ' yet on that PO line.
        If QtyReceived = 0 Then
            Return True
        Else
            Return False
        End If


    End Function

    Public Sub DeleteLinkedPOandIntersiteLinks(ByVal IdLgnCmdClient As Integer)

        Dim IdLgncmdFourintersite As Integer
        Dim IdLgncmdClientintersite As Integer
        Dim IdLgnPO As Integer

        ' The locals are passed in this order, so IdLgncmdFourintersite receives GetLinkedPO's
        ' third output, the intersite requisition line ID. IdLgncmdClientintersite receives the
        ' directly linked PO line.
        IdLgnPO = GetLinkedPO(IdLgnCmdClient, IdLgncmdClientintersite, IdLgncmdFourintersite)

        Dim Lgncmdclient As New CLigneRequisition
        Lgncmdclient.setAccesBD(dbAccess)
        ' With an intersite line, the PO link is removed from the intersite requisition line
        ' first, and then the intersite link of the original line is removed. Without one, only
        ' the original line's PO link is removed.
        If IdLgncmdFourintersite > 0 Then
            Lgncmdclient.m_ID = IdLgncmdFourintersite
            Lgncmdclient.DeleteLienPO()
            Lgncmdclient.m_ID = IdLgnCmdClient
            Lgncmdclient.DeleteLienIntersite()
        Else
            Lgncmdclient.m_ID = IdLgnCmdClient
            Lgncmdclient.DeleteLienPO()
        End If
    End Sub

    Public Function isSynchroQtyAugmente(ByVal idlgncmdclient As Integer) As Boolean
        Dim QtyReqClient As Decimal
        Dim QtyPo As Decimal
        Dim IdLgncmdFourintersite As Integer
        Dim IdLgncmdClientintersite As Integer
        Dim IdLgnPO As Integer
        IdLgnPO = GetLinkedPO(idlgncmdclient, IdLgncmdFourintersite, IdLgncmdClientintersite)
        ' The quantities compared are the requisition line's QTE and the QTE of the PO line
        ' returned by GetLinkedPO. In the intersite case that PO line belongs to the intersite
        ' line.
        QtyReqClient = CDec(dbAccess.executeRequeteSelectUnique("SELECT QTE FROM LGNCMDCLIENT WHERE IDLGNCMDCLIENT=" + idlgncmdclient.ToString, -1))
        QtyPo = CDec(dbAccess.executeRequeteSelectUnique("SELECT QTE FROM LGNCMDFOUR WHERE IDLGNCMDFOUR=" + IdLgnPO.ToString, -1))
        ' True only when the requisition now asks for more than the PO line holds. Example: 12
        ' against 10 gives True, and 10 against 10 gives False.
        Return (QtyReqClient > QtyPo)
    End Function

#End Region

End Class
