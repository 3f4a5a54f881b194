' Serves the rate screens: it reads date bounds, a day's rates and conversion rates, and saves the
' rates entered for a day into TAUX. One CDBAccess per instance is opened at the start of each
' method and closed at its end, so calls on one instance must not overlap. Dates go into SQL as
' unpadded month/day/year in double quotes, and save wraps all its writes for a day in one
' transaction.
Imports AMS_DBTools
Imports AMS_BCE_RatesReader

Public Class RSRate
    Inherits RSSPM

    Private dbAccess As New AMS_DBTools.CDBAccess
    Private Converter As New CConvert


    Function GetMinDate() As String()

        dbAccess.openBase()
        Dim dates(3) As String

        ' Slot 0 is the earliest TAUX date, slot 1 the latest date with SAISIE = 1, and slot 2 the
        ' latest date overall. ConvertDBNull is given now or yesterday for an empty table, and
        ' CStr formats each value in the current culture.
        dates(0) = CStr(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT MIN(DATE) FROM TAUX", -1), Date.Now))
        dates(1) = CStr(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT MAX(DATE) FROM TAUX WHERE SAISIE = 1", -1), Date.Now.AddDays(-1)))
        dates(2) = CStr(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT MAX(DATE) FROM TAUX", -1), Date.Now.AddDays(-1)))
        dbAccess.closeBase()

        Return dates
    End Function


    Public Function GetExchangeRates(ByVal DateJour As Date) As System.Data.DataSet
        dbAccess.openBase()

        Dim dst As System.Data.DataSet
        Dim strsql As String

        strsql = "EXEC GETCURRENCYRATE """ & DateJour.Month & "/" & DateJour.Day & "/" & DateJour.Year & """"

        dst = dbAccess.executeRequeteSelect(strsql.ToString, -1)

        ' An empty result is returned as it is; only the first row decides whether the fallback
        ' query runs.
        If dst.Tables(0).Rows.Count > 0 Then

            ' When the day has no reference currency, every DEVISE row is returned instead, with a
            ' NULL TAUX and the reference currency id and label taken from the most recent TAUX
            ' row that has one.
            If TypeOf dst.Tables(0).Rows(0).Item("DEVISEREF") Is DBNull Then

                dst = dbAccess.executeRequeteSelect("DECLARE @TAUX DECIMAL;SET @TAUX = NULL;SELECT DEVISE.IDDEVISE, DEVISE.LIBELLE, DEVISE.TAUXSECU, " & _
                                                    "@TAUX AS TAUX, (SELECT TOP 1 DEVISE.IDDEVISE FROM TAUX INNER JOIN DEVISE ON DEVISE.IDDEVISE = TAUX.IDDEVISEREF WHERE " & _
                                                    "TAUX.IDDEVISEREF IS NOT NULL ORDER BY TAUX.DATE DESC) AS IDDEVISEREF, (SELECT TOP 1 DEVISE.LIBELLE " & _
                                                    "FROM TAUX INNER JOIN DEVISE ON DEVISE.IDDEVISE = TAUX.IDDEVISEREF WHERE " & _
                                                    "TAUX.IDDEVISEREF IS NOT NULL ORDER BY TAUX.DATE DESC) AS DEVISEREF FROM DEVISE", -1)

            End If

        End If

        dbAccess.closeBase()

        Return dst
    End Function


    Function GetConversionRate(ByVal idDeviseDepart As Integer, ByVal idDeviseArrivee As Integer, ByVal dateTaux As Date, ByVal flagTauxSecu As Boolean) As Object
        Dim datetauxString As String
        datetauxString = dateTaux.Year & "-" & dateTaux.Month & "-" & dateTaux.Day
        Dim fMontant As Decimal
        Dim tauxSecu As Integer = 0

        dbAccess.openBase()
        If flagTauxSecu = True Then tauxSecu = 1


        ' The scalar is converted implicitly to Decimal and then boxed for the Object return.
        fMontant = dbAccess.executeRequeteSelectUnique("SELECT dbo.ConversionDevise(1.0," & idDeviseDepart & "," & idDeviseArrivee & ",""" & datetauxString & """," & tauxSecu & ")", -1)

        dbAccess.closeBase()

        Return fMontant
    End Function

    Function GetConversionRateWithClient(ByVal idDeviseDepart As Integer, ByVal idDeviseArrivee As Integer,
                                         ByVal dateTaux As Date, ByVal flagTauxSecu As Boolean, ByVal IDClient As Integer) As Object
        ' Delegates to CRate, lending it this instance's open connection and closing that
        ' connection afterwards.
        Dim rateCalc As New CRate
        dbAccess.openBase()
        rateCalc.setDbAccess(dbAccess)
        Dim result As Object = rateCalc.GetConversionRateWithClient(idDeviseDepart, idDeviseArrivee, dateTaux, flagTauxSecu, IDClient)
        dbAccess.closeBase()

        Return result
    End Function

    Public Sub save(ByVal txtDateJour As String, ByVal DataSet As System.Data.DataSet, ByVal IDDeviseRef As Integer)
        ' Date.Parse reads the text in the current culture.
        Dim dtJour As Date = Date.Parse(txtDateJour)

        dbAccess.openBase()

        ' The transaction is kept on dbAccess.transaction, which the Commit or Rollback below
        ' ends.
        dbAccess.transaction = dbAccess.connection.BeginTransaction

        Try
            Dim i As Integer

            ' With no DataSet, only the reference currency and the SAISIE flag are stamped on the
            ' rows already stored for that day; no rate changes.
            If DataSet Is Nothing Then

                dbAccess.executeRequeteAction("UPDATE TAUX SET IDDEVISEREF = " & IDDeviseRef & ", SAISIE = 1 WHERE TAUX.DATE = " & """" & dtJour.Month & "/" & dtJour.Day & "/" & dtJour.Year & """", -1)


            Else

                For i = 0 To DataSet.Tables(0).Rows.Count - 1

                    ' A true result means the currency already has a rate row for that day, so
                    ' that row is updated; otherwise a new row is inserted, and saving the same
                    ' day twice updates rather than adding rows.
                    If CBool(dbAccess.executeRequeteSelectUnique("SELECT 1 FROM TAUX WHERE TAUX.IDDEVISE = " & DataSet.Tables(0).Rows(i).Item("IDDEVISE") & " AND TAUX.DATE = " & """" & dtJour.Month & "/" & dtJour.Day & "/" & dtJour.Year & """", -1)) Then

                        Dim update As New System.Text.StringBuilder

                        update.Append("UPDATE TAUX SET TAUX = ")
                        ' A DBNull rate is written as the SQL literal NULL.
                        If TypeOf DataSet.Tables(0).Rows(i).Item("TAUX") Is DBNull Then
                            update.Append("NULL")
                        Else
                            update.Append(DataSet.Tables(0).Rows(i).Item("TAUX"))
                        End If

                        update.Append(", IDDEVISEREF = ").Append(IDDeviseRef)
                        update.Append(", SAISIE = 1 ")
                        update.Append(" WHERE IDDEVISE = ").Append(DataSet.Tables(0).Rows(i).Item("IDDEVISE"))
                        update.Append(" AND DATE = ").Append("""").Append(dtJour.Month & "/" & dtJour.Day & "/" & dtJour.Year).Append("""")

                        dbAccess.executeRequeteAction(update.ToString, -1)

                    Else

                        Dim insert As New System.Text.StringBuilder

                        insert.Append("INSERT INTO TAUX(IDDEVISE, DATE, TAUX, IDDEVISEREF, SAISIE) VALUES(")
                        insert.Append(DataSet.Tables(0).Rows(i).Item("IDDEVISE"))
                        insert.Append(", """).Append(dtJour.Month & "/" & dtJour.Day & "/" & dtJour.Year)
                        If TypeOf DataSet.Tables(0).Rows(i).Item("TAUX") Is DBNull Then
                            insert.Append(""", ").Append("NULL")
                        Else
                            insert.Append(""", ").Append(DataSet.Tables(0).Rows(i).Item("TAUX"))
                        End If
                        insert.Append(", ").Append(IDDeviseRef)
                        insert.Append(", ").Append("1)")

                        dbAccess.executeRequeteAction(insert.ToString, -1)

                    End If

                Next

            End If

            dbAccess.transaction.Commit()

        Catch ex As Exception

            ' Any failure undoes every update and insert of this call before the exception goes on
            ' to the caller.
            dbAccess.transaction.Rollback()
            Throw ex

        Finally
            dbAccess.closeBase()
        End Try

    End Sub

    Function saisieTaux(ByVal txtDateJour As String) As Boolean
        Dim dtJour As Date = Date.Parse(txtDateJour)
        Dim IsSaisie As Boolean

        dbAccess.openBase()

        ' SAISIE DESC puts a set flag first, so one entered row is enough; with no rows,
        ' ConvertDBNull is given False.
        IsSaisie = Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT TOP 1 SAISIE FROM TAUX WHERE DATE = " & """" & dtJour.Month & "/" & dtJour.Day & "/" & dtJour.Year & """" & " ORDER BY SAISIE DESC", -1), False)

        dbAccess.closeBase()

        ' True means the day's rates still need to be entered.
        Return Not IsSaisie

    End Function

    Public Overrides Function GetServiceName() As String
        Return Me.ToString
    End Function

End Class
