' Builds a three-column list of labelled values (IDLGNFACTURE, LIBELLE, VALEUR) describing the
' part on one invoice line, and returns it in a DataSet as table CARACTERISTIQUEVALEUR. getListe
' runs three lookups through the CDBAccess handed in by setAccesBD, so setAccesBD must be called
' first. The first lookup is a fixed-column query whose non-null fields become labelled rows. The
' second is a query of characteristics flagged LISTE = 1. The third is a stored procedure that
' gives alternatives. All fields are serialized except the database handle.
Imports DRADEREX_DBTools

<Serializable()> _
Public Class CCaractPN
    Public IDLigne As Integer
    Public Caract As String
    Public Contenu As String
    <NonSerialized()> _
    Private dbAccess As CDBAccess
    ''' <summary>
    ''' Turns DBNull into a default ("" here) when characteristic values and alternatives are read.
    ''' </summary>
    Protected Converter As New CConvert

    Public Sub setAccesBD(ByVal dbAccess As CDBAccess)
        Me.dbAccess = dbAccess
    End Sub

    ''' <summary>
    ''' The IDLigne parameter shadows the field of the same name; the field is not used. Output rows
    ''' come in this order: fixed fields in select-list order, then characteristics, then at most
    ''' one "Alt to :" row.
    ''' </summary>
    Public Function getListe(ByVal IDLigne As Integer) As DataSet


        Dim dTable As New DataTable
        Dim dsCaract As New DataTable


        ' The table actually returned; the two tables above are replaced by query copies.
        Dim dTableCaract As New DataTable
        Dim dCol As DataColumn

        dCol = New DataColumn
        dCol.DataType = Type.GetType("System.Int32")
        dCol.ColumnName = "IDLGNFACTURE"
        dTableCaract.Columns.Add(dCol)

        dCol = New DataColumn
        dCol.DataType = Type.GetType("System.String")
        dCol.ColumnName = "LIBELLE"
        dTableCaract.Columns.Add(dCol)

        dCol = New DataColumn
        dCol.DataType = Type.GetType("System.String")
        dCol.ColumnName = "VALEUR"
        dTableCaract.Columns.Add(dCol)

        Dim dRow As DataRow
        Dim request As New Text.StringBuilder


        ' Inner joins through LGNS, ES, LGNE and RECE mean an invoice line without that chain
        ' yields no fixed-field rows. If several LGNE rows match, each one produces its own set of
        ' rows. The select-list order sets the order of the output rows.
        request.Append("SELECT  REF.DANGEREUX, LGNE.SN, LGNE.BN, LGNE.DATESORTIE, LGNE.DATEFAB, LGNE.DATEPEREMPTION, RECE.SUPPLIERCOC AS SUPPLIERCOC, CMDFOUR.NUMDOC AS NUMDOCCMDFOUR, DOCUMENTATION.LIBELLE + ' / ' + REF.NUMDOCUMENTATION AS DOC , MILSPEC.LIBELLE AS MILITARYSPEC, OTANSPEC.LIBELLE AS NATOSPEC " & _
                        "FROM LGNFACTURE " &
                         "INNER JOIN LGNS ON LGNFACTURE.IDLGN = LGNS.IDLGNS " &
                         "INNER JOIN ES ON LGNS.IDLGNS = ES.IDLGNS " &
                            "INNER JOIN LGNE ON ES.IDLGNE = LGNE.IDLGNE " &
                         "INNER JOIN REF ON LGNFACTURE.IDREF = REF.IDREF " &
                         "INNER JOIN FACTURE ON LGNFACTURE.IDFACTURE = FACTURE.IDFACTURE " &
                            "INNER JOIN RECE ON RECE.IDRECE = LGNE.IDRECE " &
                         "LEFT JOIN LGNCMDFOUR ON LGNE.IDLGNCMDFOUR = LGNCMDFOUR.IDLGNCMDFOUR " &
                         "LEFT JOIN CMDFOUR ON LGNCMDFOUR.IDCMDFOUR = CMDFOUR.IDCMDFOUR " &
                         "LEFT JOIN LGNFACTURE AS L ON L.IDLGNFACTURE = LGNFACTURE.IDLGNFACTUREORIGINE " &
                         "LEFT OUTER JOIN DOCUMENTATION ON REF.IDDOCUMENTATION = DOCUMENTATION.IDDOCUMENTATION " &
                         "LEFT OUTER JOIN MILSPEC ON REF.IDMILSPEC = MILSPEC.IDMILSPEC " &
                         "LEFT OUTER JOIN OTANSPEC ON REF.IDOTANSPEC = OTANSPEC.IDOTANSPEC " &
                            "WHERE LGNFACTURE.IDLGNFACTURE = " & _
                                                   IDLigne)

        ' Copy detaches the first result table from the DataSet that executeRequeteSelect returns.
        dTable = dbAccess.executeRequeteSelect(request.ToString).Tables(0).Copy()

        For Each dRowTemp As DataRow In dTable.Rows

            For k As Integer = 0 To dTable.Columns.Count - 1

                ' Null columns are skipped entirely, so they produce no row at all.
                If (Not (TypeOf (dRowTemp.Item(dTable.Columns.Item(k).ColumnName)) Is DBNull)) Then

                    dRow = dTableCaract.NewRow()

                    dRow("IDLGNFACTURE") = IDLigne
                    ' Default label is the column name plus " :". Every selected column except
                    ' DANGEREUX is relabelled below, and DANGEREUX keeps "DANGEREUX :" so the test
                    ' further down can find it.
                    dRow("LIBELLE") = dTable.Columns.Item(k).ColumnName & " :"
                    dRow("VALEUR") = dRowTemp.Item(dTable.Columns.Item(k).ColumnName)

                    If (dTable.Columns.Item(k).ColumnName = "DATEFAB") Then
                        dRow("LIBELLE") = "Manufacture Date :"
                        ' The three date columns are formatted as two-digit day, abbreviated month
                        ' name (culture dependent) and four-digit year.
                        dRow("VALEUR") = Format(dRowTemp.Item(dTable.Columns.Item(k).ColumnName), "dd MMM yyyy")
                    End If

                    If (dTable.Columns.Item(k).ColumnName = "DATEPEREMPTION") Then
                        dRow("LIBELLE") = "Expiry Date :"
                        dRow("VALEUR") = Format(dRowTemp.Item(dTable.Columns.Item(k).ColumnName), "dd MMM yyyy")
                    End If

                    If (dTable.Columns.Item(k).ColumnName = "DATESORTIE") Then
                        dRow("LIBELLE") = "Cure Date :"
                        dRow("VALEUR") = Format(dRowTemp.Item(dTable.Columns.Item(k).ColumnName), "dd MMM yyyy")
                    End If

                    If (dTable.Columns.Item(k).ColumnName = "BN") Then
                        dRow("LIBELLE") = "Batch Number :"
                    End If

                    If (dTable.Columns.Item(k).ColumnName = "SN") Then
                        dRow("LIBELLE") = "Serial Number :"
                    End If

                    If (dTable.Columns.Item(k).ColumnName = "SUPPLIERCOC") Then
                        dRow("LIBELLE") = "Supplier COC :"
                    End If

                    If (dTable.Columns.Item(k).ColumnName = "NUMDOCCMDFOUR") Then
                        dRow("LIBELLE") = "Job Number :"
                    End If

                    If (dTable.Columns.Item(k).ColumnName = "MILITARYSPEC") Then
                        dRow("LIBELLE") = "Military spec :"
                    End If

                    If (dTable.Columns.Item(k).ColumnName = "NATOSPEC") Then
                        dRow("LIBELLE") = "NATO spec :"
                    End If

                    If (dTable.Columns.Item(k).ColumnName = "DOC") Then
                        dRow("LIBELLE") = "Documentation / N° :"
                    End If


                    ' The hazard flag becomes a label-only row when its string value equals
                    ' "true". Otherwise both cells are blanked, but the row is still added, so a
                    ' non-hazardous part yields an empty row.
                    If (dRow("LIBELLE") = "DANGEREUX :") Then
                        If (dRow("VALEUR") = "true") Then
                            dRow("LIBELLE") = "Hazardous Material"
                            dRow("VALEUR") = ""
                        Else
                            dRow("LIBELLE") = ""
                            dRow("VALEUR") = ""
                        End If

                        dTableCaract.Rows.Add(dRow)
                    Else
                        ' Other non-null fields are kept only when their string value is
                        ' non-empty; for example, an empty SN string is dropped.
                        If Not (dRow("VALEUR") = "") Then
                            dTableCaract.Rows.Add(dRow)
                        End If
                    End If

                End If

            Next

        Next

        ' Clears the builder so it can be reused for the second query.
        request.Remove(0, Len(request.ToString))

        ' Each characteristic value is stored as an id: CARACTLGNE.VALEUR is cast to int and its
        ' VALEURCARACT label is fetched. Columns are later read by position, with 1 as the label
        ' and 2 as the value, so reordering this select list changes what is read.
        request.Append(" SELECT CARACTLGNE.IDLGNE, CARACT.LIBELLE AS LIBELLECARACT, (SELECT LIBELLE FROM VALEURCARACT WHERE IDVALEURCARACT = CAST(CARACTLGNE.VALEUR AS int)) AS VALEUR ,LGNFACTURE.IDLGNFACTURE as IDLGNFACTURE FROM LGNFACTURE INNER JOIN LGNS ON LGNFACTURE.IDLGN = LGNS.IDLGNS INNER JOIN " &
                        "ES ON LGNS.IDLGNS = ES.IDLGNS INNER JOIN LGNE ON ES.IDLGNE = LGNE.IDLGNE INNER JOIN " &
                        "CARACTLGNE ON LGNE.IDLGNE = CARACTLGNE.IDLGNE INNER JOIN " &
                        "CARACT ON CARACTLGNE.IDCARACT = CARACT.IDCARACT " &
                        "WHERE(CARACT.LISTE = 1) AND LGNFACTURE.IDLGNFACTURE = " & _
                                               IDLigne)

        dsCaract = dbAccess.executeRequeteSelect(request.ToString).Tables(0).Copy()

        For k As Integer = 0 To (dsCaract.Rows.Count - 1)

            dRow = dTableCaract.NewRow()

            dRow("IDLGNFACTURE") = IDLigne
            ' A null characteristic name gives the label " :". A null value becomes "" and the row
            ' is then skipped.
            dRow("LIBELLE") = Converter.ConvertDBNull(dsCaract.Rows(k)(1), "") & " :"
            dRow("VALEUR") = Converter.ConvertDBNull(dsCaract.Rows(k)(2), "")

            If Not (dRow("VALEUR") = "") Then
                dTableCaract.Rows.Add(dRow)
            End If
        Next


        ' A null result from the procedure becomes "", and in that case no "Alt to :" row is
        ' added.
        Dim strAlternatives As String = Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("exec GETALTTOFROMLGNFACTURE " & IDLigne), "")

        If Not strAlternatives = "" Then

            dRow = dTableCaract.NewRow()

            dRow("IDLGNFACTURE") = IDLigne
            dRow("LIBELLE") = "Alt to :"
            dRow("VALEUR") = strAlternatives

            dTableCaract.Rows.Add(dRow)

        End If


        Dim ds As New DataSet

        ' The DataSet exposes the list under this table name.
        dTableCaract.TableName = "CARACTERISTIQUEVALEUR"
        ds.Tables.Add(dTableCaract)


        Return ds
    End Function

End Class
