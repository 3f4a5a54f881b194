' The maker's AMS_BCE_RatesReader library, written from its callers (TalvoVia.CRate): reads the
' euro foreign exchange reference rates that the European Central Bank publishes as XML
' (<Cube time="yyyy-MM-dd"><Cube currency="USD" rate="1.0921"/>...</Cube>).

''' <summary>
''' Rate of one currency against the euro.
''' </summary>
<Serializable()> _
Public Class CRate
    Public Currency As String
    Public Rate As Decimal
End Class

''' <summary>
''' Rates published for one day.
''' </summary>
<Serializable()> _
Public Class CRateDay
    Public Day As Date
    Public Rates As New List(Of CRate)
End Class

''' <summary>
''' Days of rates, newest first as the feed gives them.
''' </summary>
<Serializable()> _
Public Class CRateDayList
    Inherits List(Of CRateDay)
End Class

''' <summary>
''' Reads the rates feed. The address of each feed is kept in the appSettings of the running program
''' (keys BCE_RatesUrl_Last, BCE_RatesUrl_Last90, BCE_RatesUrl_All); without a setting the ECB's
''' published address is used. An address may be a local file.
''' </summary>
Public Class CRatesRecuperator

    ''' <summary>
    ''' mode as TalvoVia.eRecuperationMode: 0 last day, 1 last 90 days, 3 whole history, 4 last
    ''' week (the last seven days of the 90-day feed).
    ''' </summary>
    Public Function GetRates(ByVal mode As Integer) As CRateDayList
        Dim key As String
        Dim defaultAddress As String
        Select Case mode
            Case 0
                key = "BCE_RatesUrl_Last"
                defaultAddress = "https://www.ecb.europa.eu/stats/eurofxref/eurofxref-daily.xml"
            Case 1, 4
                key = "BCE_RatesUrl_Last90"
                defaultAddress = "https://www.ecb.europa.eu/stats/eurofxref/eurofxref-hist-90d.xml"
            Case 3
                key = "BCE_RatesUrl_All"
                defaultAddress = "https://www.ecb.europa.eu/stats/eurofxref/eurofxref-hist.xml"
            Case Else
                Throw New ArgumentException("CRatesRecuperator.GetRates : mode '" & mode & "' non géré.")
        End Select

        Dim address As String = System.Configuration.ConfigurationManager.AppSettings(key)
        If String.IsNullOrEmpty(address) Then address = defaultAddress

        Dim doc As New System.Xml.XmlDocument
        doc.Load(address)

        Dim days As New CRateDayList
        For Each dayNode As System.Xml.XmlElement In doc.GetElementsByTagName("Cube")
            If Not dayNode.HasAttribute("time") Then Continue For
            Dim day As New CRateDay
            day.Day = Date.ParseExact(dayNode.GetAttribute("time"), "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
            For Each rateNode As System.Xml.XmlNode In dayNode.ChildNodes
                Dim rateElement As System.Xml.XmlElement = TryCast(rateNode, System.Xml.XmlElement)
                If rateElement Is Nothing OrElse Not rateElement.HasAttribute("currency") Then Continue For
                Dim rate As New CRate
                rate.Currency = rateElement.GetAttribute("currency")
                rate.Rate = Decimal.Parse(rateElement.GetAttribute("rate"), Globalization.CultureInfo.InvariantCulture)
                day.Rates.Add(rate)
            Next
            days.Add(day)
        Next

        If mode = 4 AndAlso days.Count > 0 Then
            Dim newest As Date = days.Max(Function(d) d.Day)
            days.RemoveAll(Function(d) d.Day <= newest.AddDays(-7))
        End If

        Return days
    End Function

End Class
