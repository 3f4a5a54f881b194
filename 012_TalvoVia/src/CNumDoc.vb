' Builds document numbers from a format's ordered counter parts and records each one as a
' reservation row in NUMDOC. getNewNumDoc finds the site's default format for a sub-type, builds
' the label from its free-text and numeric counters, then calls Reserve to insert the row and
' advance the rank-1 counter before storing the shown counter value. AnnuleResaNumDoc reverses
' this by stepping the rank-1 counter back one INCREMENT and deleting the row, clearing idNumDoc
' and Libelle when the delete succeeds. Each public method opens its own CDBAccess, closes it in
' Finally, and passes that connection to the private helpers.
Imports System.Text
Imports AMS_DBTools

''' <summary>
''' Reservation de la première valeur,
''' Supression de la réservation,
''' Autres réservations.
''' </summary>
<Serializable()> _
Public Class CNumDoc
    ''' <summary>
    ''' Key of the NUMDOC row; it is 0 in a new instance and again after a successful cancellation.
    ''' </summary>
    Public idNumDoc As Integer
    ''' <summary>
    ''' Built document number, written into NUMDOC.libelle by Reserve and Update.
    ''' </summary>
    Public Libelle As String
    ' old format
    Private oldFormat As Integer
    Public ReadOnly Property pLibelle() As String
        Get
            Return Libelle
        End Get
    End Property
    Sub New()
        idNumDoc = 0
        Libelle = ""
    End Sub
    ''' <summary>
    ''' Constructeur
    ''' </summary>
    ''' <param name="idNumDoc">Identifiant du numéro de document</param>
    ''' <param name="NumDoc">Numero de document représenté sous forme de chaine de caractére</param>
    Public Sub New(ByVal idNumDoc As Integer, ByVal NumDoc As String)
        Me.idNumDoc = idNumDoc
        Libelle = NumDoc
    End Sub
    ''' <summary>
    ''' Break the reservation when the document was canceled.
    ''' </summary>
    Public Function AnnuleResaNumDoc(ByVal idtype As Integer, ByVal idsite As Integer) As Boolean
        Dim sql As String
        Dim idFormat As Integer
        Dim dbAccess As New CDBAccess
        Dim convert As New CConvert

        dbAccess.openBase()
        Try
            ' Picks the site's default format whose sub-type matches, or else a format with no
            ' sub-type (-1) that belongs to the BD_Order document type; getNewNumDoc uses the same
            ' lookup, so both act on the same format.
            sql = "SELECT FORMAT.IDFORMAT FROM FORMAT LEFT JOIN SOUSTYPEDOC ON FORMAT.IDSOUSTYPEDOC = SOUSTYPEDOC.IDSOUSTYPEDOC LEFT JOIN TYPEDOC ON FORMAT.IDTYPEDOC = TYPEDOC.IDTYPEDOC WHERE DEFAUT = 1 AND IDSITE = " & _
                idsite & " AND (SOUSTYPEDOC.IDSOUSTYPEDOC = " & idtype & " OR (FORMAT.IDSOUSTYPEDOC = -1 AND TYPEDOC.LIBELLE = 'BD_Order'))"

            idFormat = convert.ConvertDBNull(dbAccess.executeRequeteSelectUnique(sql, -1), 0)

            ' Steps the rank-1 counter back by its own INCREMENT, undoing the step Reserve made;
            ' VALEUR is stored as text, hence the casts. This runs before the delete, whatever the
            ' delete's result.
            sql = "update formattypecompteur set Valeur = Convert(varchar(20), CONVERT(Integer, Valeur)- INCREMENT) where idformat = " & idFormat & " and rang = 1"
            dbAccess.executeRequeteAction(sql, -1)
            sql = "delete from numdoc where idnumdoc = " & idNumDoc
            ' Success means at least one NUMDOC row was removed; if none was, the fields are kept
            ' and the function ends without a Return, so it yields False.
            Dim result As Boolean = dbAccess.executeRequeteAction(sql, -1) > 0
            If result Then
                Libelle = ""
                idNumDoc = 0
                Return result
            End If
        Catch ex As Exception
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try
    End Function
    ''' <summary>
    ''' Call this method when saving a doc.
    ''' </summary>
    ''' <param name="idType">Type of document in TypeNumDoc</param>
    ''' <param name="idsite">id Site used when reservation was made</param>
    Public Function getNewNumDoc(ByVal idType As TypeNumDoc, ByVal idsite As Integer, ByVal idUser As Integer) As Boolean
        Dim convert As New CConvert
        Dim dbAccess As New CDBAccess
        Dim val As String
        Dim reader As System.Data.DataSet
        Dim idFormat As Integer
        Dim tools As New CTools

        Try

            dbAccess.openBase()
            val = "SELECT FORMAT.IDFORMAT FROM FORMAT LEFT JOIN SOUSTYPEDOC ON FORMAT.IDSOUSTYPEDOC = SOUSTYPEDOC.IDSOUSTYPEDOC LEFT JOIN TYPEDOC ON FORMAT.IDTYPEDOC = TYPEDOC.IDTYPEDOC WHERE DEFAUT = 1 AND IDSITE = " & _
                idsite & " AND (SOUSTYPEDOC.IDSOUSTYPEDOC = " & idType & _
                " OR (FORMAT.IDSOUSTYPEDOC = -1 AND TYPEDOC.LIBELLE = 'BD_Order'))"

            idFormat = convert.ConvertDBNull(dbAccess.executeRequeteSelectUnique(val, -1), 0)
            tools.setAccesBD(dbAccess)

            ' The key is set here because Reserve inserts it as the new row's idnumdoc.
            Me.idNumDoc = tools.getFirstID("NUMDOC", "IDNUMDOC")

            Dim maxValue As Integer = 0
            reader = dbAccess.executeRequeteSelect("SELECT TYPECOMPTEUR.LIBELLE, FORMATTYPECOMPTEUR.VALEUR, FORMATTYPECOMPTEUR.INCREMENT, FORMATTYPECOMPTEUR.NBDIGIT FROM FORMATTYPECOMPTEUR INNER JOIN TYPECOMPTEUR ON TYPECOMPTEUR.IDTYPECOMPTEUR = FORMATTYPECOMPTEUR.IDTYPECOMPTEUR WHERE FORMATTYPECOMPTEUR.IDFORMAT = " & idFormat & " ORDER BY FORMATTYPECOMPTEUR.RANG ASC", -1)
            Dim libelleDoc As New StringBuilder
            ' Rows come in RANG order, so the parts are joined left to right; counter kinds other
            ' than the two below add nothing to the label.
            For i As Integer = 0 To reader.Tables(0).Rows.Count - 1
                Select Case reader.Tables(0).Rows(i)("LIBELLE").ToString
                    Case "BD_FreeText"
                        libelleDoc.Append(reader.Tables(0).Rows(i)("VALEUR"))
                    Case "BD_NumericCounter"
                        ' Shows the next value, VALEUR plus increment, zero-padded to NBDIGIT
                        ' digits: VALEUR "41", increment 1 and NBDIGIT 5 give "00042". The stored
                        ' VALEUR is not changed here.
                        libelleDoc.Append(Format(CInt(Integer.Parse(reader.Tables(0).Rows(i)("VALEUR")) + reader.Tables(0).Rows(i)("increment")), New String("0"c, reader.Tables(0).Rows(i)("NBDIGIT"))))
                        ' The padded text converts back to an Integer, so "00042" becomes 42; when
                        ' a format has several numeric counters, only the last one is kept.
                        maxValue = Format(CInt(Integer.Parse(reader.Tables(0).Rows(i)("VALEUR")) + reader.Tables(0).Rows(i)("increment")), New String("0"c, reader.Tables(0).Rows(i)("NBDIGIT")))
                End Select
            Next
            Libelle = libelleDoc.ToString

            ' Must follow the loop, since Reserve inserts the current idNumDoc and Libelle.
            Reserve(idFormat, idUser, dbAccess)

            ' maxValue holds the last numeric counter shown, which becomes the stored VALEUR so the
            ' next number is one INCREMENT further. It stays 0 when the format has none.
            Dim sql As String = "update formattypecompteur set VALEUR = '" & maxValue & "' where idformat = " & idFormat & " and idtypecompteur = 2"
            dbAccess.executeRequeteAction(sql, -1)
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try
    End Function
    ''' <summary>
    ''' Reservation du numéro de document 
    ''' </summary>
    ''' <param name="idFormat">Format à modifier</param>
    ''' <param name="iduser">utilisateur </param>
    Private Sub Reserve(ByVal idFormat As Integer, ByVal iduser As Integer, ByVal dbAccess As CDBAccess)
        Dim sql As String
        ' The row takes its sub-type from the format rather than from the caller.
        Dim idSousTypeDoc As Integer = dbAccess.executeRequeteSelectUnique("select top 1 idsoustypedoc from format where idformat = " & idFormat, -1)
        ' Single quotes in the label are doubled so it fits inside the SQL string literal; the
        ' date is sent as the text of Date.Now.
        sql = "insert into numdoc (idnumdoc, idformat, libelle, [user], [date], idsoustypedoc) values ( " & idNumDoc & ", " & idFormat & ", '" & Replace(Libelle, "'", "''") & "', " & iduser & ", '" & Date.Now & "', " & idSousTypeDoc & ")"
        Try
            dbAccess.executeRequeteAction(sql, -1)
        Catch ex As Exception
            Throw ex
        End Try
        ' Advances the rank-1 counter by INCREMENT after the row is inserted; AnnuleResaNumDoc and
        ' Update subtract the same amount.
        sql = "update formattypecompteur set valeur = convert(varchar(20), convert(integer, valeur)+increment) where rang = 1 and idformat = " & idFormat
        Try
            dbAccess.executeRequeteAction(sql, -1)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Update d'une réservation de numéro de document
    ''' </summary>
    ''' <param name="idformat">Format</param>
    ''' <param name="iduser">utilisateur</param>
    Private Sub Update(ByVal idformat As Integer, ByVal iduser As Integer, ByVal dbAccess As CDBAccess)
        Dim sql As String
        ' Rewrites the existing reservation row for idNumDoc with the current label, the new
        ' format, the user and the time.
        sql = "update numdoc set libelle = '" & Replace(Libelle, "'", "''") & "', idformat = " & idformat & ", [user] = " & iduser & ", [Date] = '" & Date.Now & _
                "' where idnumdoc = " & idNumDoc & " "
        Try
            dbAccess.executeRequeteAction(sql, -1)
        Catch ex As Exception
            Throw ex
        End Try
        ' Moves one counter step from oldFormat to the new format: the old rank-1 counter goes
        ' back by its INCREMENT and the new one forward by its own, mirroring Reserve and
        ' AnnuleResaNumDoc.
        sql = "update formattypecompteur set valeur = convert(varchar(20), convert(integer, valeur)-INCREMENT) where rang = 1 and idformat = " & oldFormat
        Try
            dbAccess.executeRequeteAction(sql, -1)
        Catch ex As Exception
            Throw ex
        End Try
        sql = "update formattypecompteur set valeur = convert(varchar(20), convert(integer, valeur)+INCREMENT) where rang = 1 and idformat = " & idformat
        Try
            dbAccess.executeRequeteAction(sql, -1)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
End Class
