' Measures the throughput and per-request delay of the rs_FreeRequest test calls by timing
' repeated calls. Download timing covers GetDataTestRequest, and upload timing covers
' SetDataTestRequest. Each button handler picks a direction and calls a bandwidth or delay
' routine. That routine hands its own text boxes to DOTEST, which runs the timed loop and returns
' the summed seconds. The routine then turns that total into a rate or an average and writes it to
' its result box.
Imports SPM_Core

Public Class FRM_BandWidth

    Private Enum e_typetest As Byte
        download = 0
        upload = 1
    End Enum

#Region "Private methods"
    ''' <summary>
    ''' Reads the count and size, times the calls through DOTEST, then reports the rate in kbit/s
    ''' below 1000 and in Mbit/s from there up.
    ''' </summary>
    Private Sub DoTestB_Bandwidth(ByVal type As e_typetest)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim nb_request As Integer
        Dim request_size As Integer
        Try
            ' Assigning the text to an Integer throws InvalidCastException on non-numeric input,
            ' so the values are checked here before DOTEST reads the same boxes again.
            nb_request = m_TextBoxNbRequestB.Text
            request_size = m_TextBoxRequestSizeB.Text
        Catch ex As InvalidCastException
            m_TextBoxResultatB.Text = "invalid number of requests or request size"
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End Try

        Dim totaltime As Double = DOTEST(type, m_TextBoxNbRequestB, _
                                         m_TextBoxRequestSizeB, m_TextBoxResultatB)

        ' A total of zero means no request ran or every call finished within the clock's
        ' resolution; this branch also keeps the rate formula from dividing by zero.
        If totaltime > 0 Then

            Dim kbytes_per_s As Double
            ' Example: 10 requests of size 50000 in 2 s give 500000 / 2000 = 250 ko/s, which is
            ' 2000 kbit/s, shown as "2.0 Mbit/s  ~  250 ko/s".
            kbytes_per_s = (nb_request * request_size) / (totaltime * 1000)
            Dim kbit_per_s As Double = kbytes_per_s * 8

            If kbit_per_s < 1000 Then
                m_TextBoxResultatB.Text = kbit_per_s.ToString("0") & " kbit/s  ~  " _
                    & kbytes_per_s.ToString("0") & " ko/s "
            Else
                m_TextBoxResultatB.Text = (kbit_per_s / 1000).ToString("0.0") & " Mbit/s  ~  " _
                    & kbytes_per_s.ToString("0") & " ko/s "
            End If


        Else
            m_TextBoxResultatB.Text = "insignificant result - local host or LAN"
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Function DOTEST(ByVal type As e_typetest, _
                            ByVal TextBoxNbRequest As System.Windows.Forms.TextBox, _
                            ByVal TextBoxRequestSize As System.Windows.Forms.TextBox, _
                            ByVal TextBoxResultat As System.Windows.Forms.TextBox) As Double
        ' The loop runs on the UI thread, so the box is cleared and repainted explicitly before
        ' the form stops processing paint messages.
        TextBoxResultat.Text = ""
        TextBoxResultat.Update()
        Me.Update()

        Dim nb_request As Integer = TextBoxNbRequest.Text
        Dim request_size As Integer = TextBoxRequestSize.Text
        Dim i As Integer
        Dim Totaltime As Double = 0
        Dim init_time As DateTime
        Dim end_time As DateTime
        Dim timespan As TimeSpan
        Dim stringToUpload As String
        Dim NbRequest As Integer

        If type = e_typetest.upload Then
            ' The upload payload is fetched once, before any timing starts, and the same string is
            ' sent on every iteration.
            stringToUpload = rs_FreeRequest.GetDataTestRequest(request_size)
        End If

        NbRequest = nb_request
        For i = 1 To NbRequest
            ' Only the single Get or Set call lies between the two timestamps, so the repaint
            ' below is not counted.
            init_time = DateTime.Now()
            If type = e_typetest.download Then
                stringToUpload = rs_FreeRequest.GetDataTestRequest(request_size)
            End If
            If type = e_typetest.upload Then
                rs_FreeRequest.SetDataTestRequest(stringToUpload)
            End If
            end_time = DateTime.Now()
            timespan = end_time.Subtract(init_time)
            Totaltime += timespan.TotalSeconds

            ' Progress is shown per test and forced to paint immediately.
            TextBoxResultat.Text = "*** test #" & i.ToString & " ***"
            TextBoxResultat.Update()
            Me.Update()

        Next

        Return Totaltime

    End Function

    Private Sub DoTestD_Delay(ByVal type As e_typetest)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim nb_request As Integer = m_TextBoxNbRequestD.Text

        Dim totaltime As Double = DOTEST(type, m_TextBoxNbRequestD, _
                                         m_TextBoxRequestSizeD, m_testboxResultD)

        If nb_request > 0 Then
            ' Example: a total of 0.5 s over 5 requests gives 1000 × 0.5 / 5 = 100 ms/test.
            m_testboxResultD.Text = (1000 * totaltime / nb_request).ToString() & " ms/test"
        Else
            m_testboxResultD.Text = "failure nb of request = 0"
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

#End Region

#Region "Events"
    ''' <summary>
    ''' Button2 and Button3 run the bandwidth test; Button1 and Button4 run the delay test, each in
    ''' download or upload direction.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        DoTestB_Bandwidth(e_typetest.download)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        DoTestB_Bandwidth(e_typetest.upload)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        DoTestD_Delay(e_typetest.download)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        DoTestD_Delay(e_typetest.upload)
    End Sub

#End Region

End Class
