' Serves work-order operations on top of RSSPM through one shared CDBAccess field that most
' methods open at the start, hand to the CSWO, line or tool objects they call, and close at the
' end. saveWO runs a whole save in one transaction: the header when the order is flagged as new,
' kit information, order information and then the lines through saveLignesKit, committing only
' when every step succeeds. getLignesDN turns the stock reservation rows of an order into
' CLigneDelivery entries, and the document number methods forward to CNumDoc with the WO type.
Imports DRADEREX_DBTools
Imports DRADEREX_Tools
Imports DRADEREX.DocumentFactory
Imports DRADEREX.DocumentFactory.WO

Public Class RSWO

    Inherits RSSPM
    ''' <summary>
    ''' One connection object serves every call on this instance and each method opens and closes
    ''' it, so calls on the same instance must not overlap.
    ''' </summary>
    Dim dbAccess As New CDBAccess
    Private Tool As New CTools

    Public Overrides Function GetServiceName() As String
        ' Unless a type overrides ToString, this returns the full type name.
        Return ToString()
    End Function

    ' Retourne un objet CSWO
    Public Function getExistingWO(ByVal idWO As Integer) As CSWO
        ' CSWO gets the opened access before loading, because getExistingWO reads through it.
        Dim cswo As New CSWO

        dbAccess.openBase()
        cswo.setAccesBD(dbAccess)
        cswo.getExistingWO(idWO)
        dbAccess.closeBase()

        Return cswo
    End Function

    ' Retourne les lignes de Stock consommees pour un idWO
    Public Function getLignesDN(ByVal idWO As Integer) As CLigneDelivery()
        Dim dnLines() As CLigneDelivery
        Dim requete As String
        Dim dtsSousTraitant As Global.System.Data.DataSet
        Dim ligne As Global.System.Data.DataRow
        Dim i As Integer

        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Dim Convert As New CConvert

        Try
            Try
                ' Joins client order lines to their stock reservations for this order, keeping
                ' rows whose kit column is 0.
                requete = "select lgncmdclient.*, resestock.idlgne, resestock.qteuomBase from lgncmdclient inner join resestock on resestock.idlgncmdclient = lgncmdclient.idlgncmdclient where idwo = " & idWO & " and kit = 0"
                dtsSousTraitant = dbAccess.executeRequeteSelect(requete)
                For i = 0 To dtsSousTraitant.Tables(0).Rows.Count - 1
                    ' The array grows by one slot per row; with no rows the loop never runs and
                    ' the function returns Nothing.
                    ReDim Preserve dnLines(i)
                    ligne = dtsSousTraitant.Tables(0).Rows(i)
                    ' ConvertDBNull turns DBNull column values into Nothing before they are
                    ' assigned.
                    dnLines(i).BN = Convert.ConvertDBNull(ligne.Item("commentaire"), Nothing)
                    dnLines(i).DatePeremption = Convert.ConvertDBNull(ligne.Item("exchangeRateDate"), Nothing)
                    ' The exit date is the current time, not a stored value.
                    dnLines(i).DateSortie = Date.Now
                    dnLines(i).IDLigneCmdClient = Convert.ConvertDBNull(ligne.Item("idlgncmdclient"), Nothing)
                    dnLines(i).IDLigneEntree = Convert.ConvertDBNull(ligne.Item("idlgne"), Nothing)
                    dnLines(i).IDPN = Convert.ConvertDBNull(ligne.Item("idRef"), Nothing)
                    dnLines(i).IDUOMCommande = Convert.ConvertDBNull(ligne.Item("iduomv"), Nothing)
                    dnLines(i).m_IDCondExpediee = Convert.ConvertDBNull(ligne.Item("idcond"), Nothing)
                    dnLines(i).PrixUnitaire = Convert.ConvertDBNull(ligne.Item("prixunitv"), Nothing)
                    dnLines(i).QteExpediee = Convert.ConvertDBNull(ligne.Item("qteUomBase"), Nothing)
                    dnLines(i).SN = Convert.ConvertDBNull(ligne.Item("sn"), Nothing)
                Next
                Return dnLines
            Catch ex As Exception
                ' After the rollback the function ends without a Return and so yields Nothing; the
                ' outer Finally still closes the base.
                dbAccess.transaction.Rollback()
            End Try
        Finally
            dbAccess.closeBase()
        End Try
    End Function

    ' sauvegarde le wo et retourne un boolean
    Public Function saveWO(ByVal wo As CSWO, ByVal IDUser As Integer, ByRef idLgns() As Integer) As Boolean
        Dim result As Boolean = False

        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        wo.setAccesBD(dbAccess)

        Try
            ' The header is saved only for a new order; the kit, order information and lines below
            ' are saved in either case.
            If wo.flagCreation = True Then
                result = wo.save(IDUser)
            End If

            ' These saves take wo.idWO as it stands after the optional header save.
            If wo.InfosKit Is Nothing = False Then wo.InfosKit.save(wo.idWO, wo.idRefKit, dbAccess)

            If wo.InfosWo Is Nothing = False Then wo.InfosWo.save(wo.idWO, dbAccess)

            ' idLgns comes back holding the ids of the lines newly created by saveLignesKit.
            If wo.lignes Is Nothing = False Then Me.saveLignesKit(wo.lignes, wo.idWO, wo.idSite, IDUser, idLgns)

            dbAccess.transaction.Commit()
            Return True
        Catch ex As Data.DuplicateNameException
            dbAccess.transaction.Rollback()
            wo.idWO = Nothing
            Return False
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try

    End Function

    'cree une instance de CInfosStructureKit construite a partir d'un Idkit passe en parametre
    'retourne l'objet CInfosStructureKit
    Public Function loadStructureByIdKit(ByVal idKit As Integer) As CInfosStructureKit
        'converti la structure du kit
        Dim infosStructure As New CInfosStructureKit(idKit)
        ' The structure is built entirely by the CInfosStructureKit constructor; this method opens
        ' no connection.
        Return infosStructure
    End Function


    ' retourne l'id de la delivery depuis l'idnumdoc
    Public Function getIdDeliveryByidNumdoc(ByVal idNumdoc As Integer) As Integer
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction

        Try
            ' The read runs inside its own transaction, committed once the value is read.
            Dim requete As String = "select idexp from exp where idnumdoc = '" & idNumdoc & "'"
            Dim result As Integer = dbAccess.executeRequeteSelectUnique(requete)
            dbAccess.transaction.Commit()

            Return result
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            ' Throw without an argument passes the original exception on; the Finally disposes the
            ' transaction and closes the base in every case.
            Throw
        Finally
            dbAccess.transaction.Dispose()
            dbAccess.closeBase()
        End Try
    End Function

    ' saves les WolndPN* dans l'array "lignes"
    Public Function saveLignesKit(ByVal lignes() As CLigneRequisition, ByVal idWO As Integer, ByVal idSite As Integer, ByVal idUser As Integer, ByRef idLgns() As Integer) As Integer
        ' Counts the new lines saved so far and is also the next free slot in idLgns.
        Dim noLine As Integer = 0
        ' Stays 0 until the first logged error; the value is returned to the caller.
        Dim idsession As Integer

        If lignes Is Nothing = False Then
            For i As Integer = 0 To lignes.GetUpperBound(0)
                ' Each line uses this connection, which under saveWO carries the open transaction.
                lignes(i).setAccesBD(dbAccess)

                ' An IDPN equal to Nothing, the type's default value, marks a line to delete.
                If lignes(i).IDPN = Nothing Then
                    lignes(i).del()
                Else
                    Try
                        ' A line that already has an ID is updated rather than inserted.
                        If lignes(i).m_ID <> Nothing Then
                            lignes(i).modify(idSite, idUser)
                            ' gerer ligne intersite "tmpLgn"
                            If lignes(i).IsIntersite Then Exit Try
                        Else
                            ' The array is grown before noLine increments, so noLine - 1 always
                            ' points at the slot just added; three new lines fill idLgns(0) to
                            ' idLgns(2).
                            ReDim Preserve idLgns(noLine)
                            noLine = noLine + 1
                            idLgns(noLine - 1) = lignes(i).save(0, idSite, idUser)
                            ' The work order's lines are read back by their IDWO.
                            Using cmd As New SqlClient.SqlCommand("UPDATE LGNCMDCLIENT SET IDWO = @IDWO WHERE IDLGNCMDCLIENT = @IDLGNCMDCLIENT", dbAccess.connection, dbAccess.transaction)
                                cmd.Parameters.AddWithValue("@IDWO", idWO)
                                cmd.Parameters.AddWithValue("@IDLGNCMDCLIENT", idLgns(noLine - 1))
                                cmd.ExecuteNonQuery()
                            End Using

                        End If
                    Catch exNull As ArgumentNullException
                        ' The first error of a call fetches a session id through Tool, which needs
                        ' the connection first; later errors reuse it, so all errors of one call
                        ' share a session.
                        If idsession = Nothing Then
                            Tool.setAccesBD(dbAccess)
                            idsession = Tool.getFirstID("ERREUR", "IDSESSION")
                        End If
                        ' Records the line's m_ID with a fixed error code; since the exception is
                        ' caught here, the loop carries on with the next line.
                        dbAccess.executeRequeteAction("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) VALUES(" & idsession & ", " & lignes(i).m_ID & ", ""Error_NoMorePN"")")
                    Catch exRange As ArgumentOutOfRangeException
                        If idsession = Nothing Then
                            Tool.setAccesBD(dbAccess)
                            idsession = Tool.getFirstID("ERREUR", "IDSESSION")
                        End If
                        ' Same logging for an out-of-range argument, with its own error code.
                        dbAccess.executeRequeteAction("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) VALUES(" & idsession & ", " & lignes(i).m_ID & ", ""Error_UnavailableQty"")")
                    End Try
                End If
            Next
        End If

        ' Returns 0 when no error was logged, otherwise the session id under which the errors were
        ' written.
        Return idsession
    End Function

    ' cree une instance de CInfosStructureKit construite a partir d'un libelle kit passe en parametre
    ' retourne l'objet CInfosStructureKit
    Public Function loadStructureByLibelleKit(ByVal libelleKit As String) As CInfosStructureKit
        'converti la structure du kit
        Dim infosStructure As New CInfosStructureKit(libelleKit)
        ' Same as loadStructureByIdKit, but the kit is named by its label.
        Return infosStructure
    End Function

    ' retourne le dataset contenant la liste des WO
    Public Function getListe(ByVal Spread As String, ByVal Filtre As String(), ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As Data.DataSet
        Dim cswo As New CSWO
        Dim liste As New System.Data.DataSet
        dbAccess.openBase()
        cswo.setAccesBD(dbAccess)
        ' CSWO.getListe does the listing, with the spread name, filters, user and display flag
        ' passed through unchanged.
        liste = cswo.getListe(Spread, Filtre, IDUser, DisplayAll)

        dbAccess.closeBase()

        Return liste
    End Function

    Public Function getNewNumDoc(ByVal idsite As Integer, ByVal idUser As Integer, ByVal num As CNumDoc) As CNumDoc
        Dim numd As CNumDoc
        ' On success the same CNumDoc instance is returned; if the reservation fails, numd stays
        ' Nothing and Nothing is returned.
        If num.getNewNumDoc(TypeNumDoc.WO, idsite, idUser) = True Then
            numd = num
        Else
            'erreur
        End If

        Return numd
    End Function

    Public Function getExistingNumDoc(ByVal idsiteOld As Integer, ByVal idsite As Integer, ByVal idUser As Integer, ByVal num As CNumDoc) As CNumDoc
        Dim numd As CNumDoc

        ' The reservation on the old site is cancelled before a number is reserved on the new one,
        ' so moving from site 1 to site 2 releases site 1's number first.
        num.AnnuleResaNumDoc(TypeNumDoc.WO, idsiteOld)

        If num.getNewNumDoc(TypeNumDoc.WO, idsite, idUser) = True Then
            numd = num
        Else
            'erreur
        End If

        Return numd
    End Function
    Public Function annuleResaNumDoc(ByVal numDoc As CNumDoc, ByVal idsite As Integer) As CNumDoc
        ' Returns numDoc when the cancellation succeeds; otherwise the function ends without a
        ' Return and gives Nothing.
        If numDoc.AnnuleResaNumDoc(TypeNumDoc.WO, idsite) Then
            Return numDoc
        Else

        End If

    End Function
End Class
