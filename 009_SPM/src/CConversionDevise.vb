''' <summary>
''' Converts an amount from one currency id to another and caches each rate fetched, keyed by day,
''' currency pair and security flag, in a list that is emptied whenever the client changes.
''' ConversionDevise returns early for a zero amount, the same currency, or a non-positive id, then
''' searches the cache. On a miss it asks webRate.GetConversionRateWithClient using the current
''' client id, throws if the rate is negative, caches the rate even when it is zero, and returns the
''' amount times the rate, or 0 when the rate is not positive. SetIdClient should be called first;
''' with id 0 the code only writes a debug message.
''' </summary>
<Serializable()> _
Public Class CConversionDevise
    Implements TalvoVia.IConversionDevise

    <Serializable()> _
    Private Class ConvertRates
        Private m_DateConversion As DateTime
        Private m_IdDeviseDepart As Integer
        Private m_IdDeviseArrive As Integer
        Private m_fSecurite As Boolean
        Private m_Taux As Decimal

        Public ReadOnly Property Taux() As Decimal
            Get
                Return m_Taux
            End Get
        End Property

        ''' <summary>
        ''' True only when all four keys match exactly. Because the date comparison includes the
        ''' time, callers must truncate the date first, as ConversionDevise does.
        ''' </summary>
        Public Function isegual(ByVal DateConversion As DateTime, ByVal IdDeviseDepart As Integer, ByVal IdDeviseArrivé As Integer, ByVal fSecurite As Boolean) As Boolean
            If m_DateConversion <> DateConversion OrElse _
                m_IdDeviseDepart <> IdDeviseDepart OrElse _
                m_IdDeviseArrive <> IdDeviseArrivé OrElse _
                m_fSecurite <> fSecurite Then
            Else
                Return True
            End If

            Return False
        End Function

        Public Sub New()

        End Sub

        Public Sub New(ByVal DateConvertion As System.DateTime, ByVal IDDeviseDepart As Integer, ByVal IDDeviseArrivee As Integer, ByVal TauxSecurite As Boolean, ByVal TauxConverstion As Decimal)
            ' Checked only in debug builds. ConversionDevise never reaches here with equal ids
            ' because it returns Valeur first.
            Debug.Assert(IDDeviseDepart <> IDDeviseArrivee)

            m_DateConversion = DateConvertion
            m_IdDeviseDepart = IDDeviseDepart
            m_IdDeviseArrive = IDDeviseArrivee
            m_fSecurite = TauxSecurite
            m_Taux = TauxConverstion
        End Sub
    End Class

    Private m_ConvertRatesList As New ArrayList
    Private m_IdClient As Integer = 0

    Public Sub SetIdClient(ByVal Id As Integer)
        m_IdClient = Id
        'Toutes les dates valeur sont mises à zéro sur un changement de client
        m_ConvertRatesList.Clear()
    End Sub

    Public Function ConversionDevise(ByVal Valeur As Decimal, ByVal IDDeviseDepart As Integer, ByVal IDDeviseArrivee As Integer, ByVal DateConvertion As DateTime, Optional ByVal TauxSecurite As Boolean = True) As Decimal Implements TalvoVia.IConversionDevise.ConversionDevise
        If m_IdClient = 0 Then
            Debug.WriteLine("CConversionDevise.ConversionDevise : m_idClient non définie.")
        End If

        If Valeur = 0 Then
            Return 0
        End If

        If IDDeviseDepart = IDDeviseArrivee Then
            Return Valeur
        End If

        If IDDeviseDepart <= 0 OrElse IDDeviseArrivee <= 0 Then
            Return 0
        End If

        'Réinitialise les heures, minutes, secondes
        DateConvertion = New Date(DateConvertion.Year, DateConvertion.Month, DateConvertion.Day)

        ' By this point DateConvertion has been truncated to midnight, so any time of the same day
        ' hits the same cache entry.
        Dim wConvertRates As ConvertRates = Nothing

        Dim obj As Object
        ' Linear scan, so the cost grows with the number of distinct keys cached for the current
        ' client.
        For Each obj In m_ConvertRatesList
            wConvertRates = CType(obj, ConvertRates)

            If wConvertRates.isegual(DateConvertion, IDDeviseDepart, IDDeviseArrivee, TauxSecurite) Then
                If wConvertRates.Taux <= 0 Then
                    Return 0
                End If

                ' Example: Valeur 100 with a cached Taux of 1.25 returns 125.
                Return Valeur * wConvertRates.Taux
            End If
        Next

        ' Reached only on a cache miss, so the service is called once per day, pair and flag until
        ' SetIdClient clears the list.
        Dim TauxConversion As Decimal = webRate.GetConversionRateWithClient(IDDeviseDepart, IDDeviseArrivee, DateConvertion, TauxSecurite, m_IdClient)

        If TauxConversion < 0 Then
            ' -TauxSecurite prints 1 for True, because True converts to -1 in Visual Basic, and 0
            ' for False.
            Throw New Exception("++++++++++++++++++++" & vbCr & _
                            "Error: rate not defined in method ConversionDevise of class CConversionDevise:" & vbCr & _
                            "Date:" & DateConvertion.ToString & vbCr & _
                            "Start currency:" & IDDeviseDepart & vbCr & "End currency:" & IDDeviseArrivee & vbCr & "Security flag:" & -TauxSecurite & vbCr & "++++++++++++++++++++")
        End If

        wConvertRates = New ConvertRates(DateConvertion, IDDeviseDepart, IDDeviseArrivee, TauxSecurite, TauxConversion)

        ' A zero rate is cached as well, so later calls return 0 straight from the list without
        ' asking the service again.
        m_ConvertRatesList.Add(wConvertRates)

        If wConvertRates.Taux <= 0 Then
            Return 0
        End If

        Return Valeur * wConvertRates.Taux
    End Function
End Class
