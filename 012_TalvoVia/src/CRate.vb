' Writes downloaded exchange rates into the database and reads conversion rates back through SQL
' functions. setDbAccess must be called first, with a connection that the caller opens and closes
' and, for updates, wraps in a transaction.
Imports AMS_BCE_RatesReader

<Serializable()> _
Public Class CRate
    Private m_dbaccess As AMS_DBTools.CDBAccess
    Public Sub setDbAccess(ByVal dba As AMS_DBTools.CDBAccess)
        m_dbaccess = dba
    End Sub
    Public Sub UpdateCompensationRates(ByVal mode As eRecuperationMode)
        Dim ratesRecup As New CRatesRecuperator()
        Dim rates As CRateDayList = ratesRecup.GetRates(mode)

        'Recup devises
        Dim devises As System.Data.DataSet
        ' Maps each currency label to its id; a duplicate label in the table would make Add throw.
        Dim dicIDDevises As New Dictionary(Of String, Integer)
        Dim IDDeviseDefault As Integer = 2
        Dim lstrSQL As String
        lstrSQL = "select iddevise, libelle from devise"
        devises = m_dbaccess.executeRequeteSelect(lstrSQL, -1)
        For Each dr As DataRow In devises.Tables(0).Rows
            dicIDDevises.Add(CType(dr.Item(1), String), CType(dr.Item(0), Integer))
        Next

        Dim sw As New Stopwatch
        sw.Start()
        For Each RateDay As CRateDay In rates
            For Each Rate As AMS_BCE_RatesReader.CRate In RateDay.Rates
                ' Rates whose currency label is not in the table are skipped without notice.
                If dicIDDevises.ContainsKey(Rate.Currency) = False Then
                Else
                    ' Currency 2 is passed as the counterpart of every rate. The decimal comma is
                    ' swapped for a dot, so a culture-formatted value such as 1,0834 is sent as
                    ' 1.0834.
                    lstrSQL = "exec updaterate " & dicIDDevises(Rate.Currency) & ", " & IDDeviseDefault & ", '" & RateDay.Day.ToString("yyyy-MM-dd") & "', " & Rate.Rate.ToString.Replace(",", ".")
                    m_dbaccess.executeRequeteAction(lstrSQL, -1)
                End If
            Next

        Next
        sw.Stop()
        Debug.WriteLine("Rate update : " & sw.ElapsedMilliseconds & " ms")
    End Sub
    Function GetConversionRateWithClient(ByVal idDeviseDepart As Integer, ByVal idDeviseArrivee As Integer,
                                         ByVal dateTaux As Date, ByVal flagTauxSecu As Boolean, ByVal IDClient As Integer) As Object

        Dim datetauxString As String
        ' The parts are not zero-padded, so month 3 and day 5 give "-3-5".
        datetauxString = dateTaux.Year & "-" & dateTaux.Month & "-" & dateTaux.Day
        Dim fMontant As Decimal
        Dim tauxSecu As Integer = 0

        If flagTauxSecu = True Then tauxSecu = 1

        Dim rate = m_dbaccess.executeRequeteSelectUnique("SELECT dbo.ConversionDevise2(1.0," & idDeviseDepart & "," & idDeviseArrivee & ",""" & datetauxString & """," & tauxSecu & "," & IDClient & ")", -1)

        If Not (TypeOf rate Is DBNull) Then
            fMontant = CType(rate, Decimal)
        Else
            ' Assigning Nothing to a Decimal stores 0, so a DBNull result is returned as 0.
            fMontant = Nothing
        End If

        Return fMontant
    End Function
End Class
