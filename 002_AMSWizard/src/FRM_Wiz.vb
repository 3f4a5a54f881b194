''' <summary>
''' Shows the pages of a CWizardProcess one at a time. Next and Finish go on only when the page's
''' AllowNext returns True; the page's onGoNext runs first, then the next page's EnterFromNext.
''' Back enters the previous page through EnterFromBack.
''' </summary>
Public Class FRM_Wiz

    Private m_process As CWizardProcess
    Private m_index As Integer = -1
    Private m_labels As New List(Of Label)
    Private m_boldFont As Font

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Takes the process to show; its first page appears when the form
    ' loads.
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub setWizardProcess(ByVal process As CWizardProcess)
        m_process = process
        process.m_wizForm = Me
        Me.Text = process.Title
        Me.PBX_Image.Image = process.Image
        m_boldFont = New Font(FLP_Steps.Font, FontStyle.Bold)

        For i As Integer = 0 To process.Steps.Count - 1
            Dim page As USR_Wizard = process.Steps(i)
            page.Visible = False
            page.Dock = DockStyle.Fill
            Me.PNL_Page.Controls.Add(page)

            Dim lbl As Label = Nothing
            If process.InList(i) Then
                lbl = New Label
                lbl.AutoSize = True
                lbl.Margin = New Padding(6, 6, 3, 0)
                lbl.Text = page.LeftName
                FLP_Steps.Controls.Add(lbl)
            End If
            m_labels.Add(lbl)
        Next
    End Sub

    Private Sub FRM_Wiz_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If m_process Is Nothing OrElse m_process.Steps.Count = 0 Then Return
        showStep(0)
        Try
            m_process.Steps(0).EnterFromNext()
        Catch ex As Exception
            showError(ex)
        End Try
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Next button. A page may call it from EnterFromNext to pass itself.
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub goNext()
        If m_index < 0 OrElse m_index >= m_process.Steps.Count - 1 Then Return
        Try
            Dim page As USR_Wizard = m_process.Steps(m_index)
            If Not page.AllowNext() Then Return
            page.onGoNext()
            showStep(m_index + 1)
            m_process.Steps(m_index).EnterFromNext()
        Catch ex As Exception
            showError(ex)
        End Try
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Back button (one page), or nbSteps pages through MovePrevious.
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub goBack(Optional ByVal nbSteps As Integer = 1)
        Dim target As Integer = Math.Max(0, m_index - nbSteps)
        If m_index < 0 OrElse target = m_index Then Return
        showStep(target)
        Try
            m_process.Steps(m_index).EnterFromBack()
        Catch ex As Exception
            showError(ex)
        End Try
    End Sub

    Private Sub showStep(ByVal index As Integer)
        If m_index >= 0 Then m_process.Steps(m_index).Visible = False
        m_index = index
        Dim page As USR_Wizard = m_process.Steps(index)
        page.Visible = True
        LBL_Title.Text = page.Title

        ' A page kept out of the list leaves the mark on the last listed page before it.
        Dim marked As Integer = index
        While marked > 0 AndAlso m_labels(marked) Is Nothing
            marked -= 1
        End While
        For i As Integer = 0 To m_labels.Count - 1
            If m_labels(i) IsNot Nothing Then
                m_labels(i).Font = If(i = marked, m_boldFont, FLP_Steps.Font)
            End If
        Next

        BTN_Back.Enabled = index > 0
        BTN_Next.Enabled = index < m_process.Steps.Count - 1
        BTN_Finish.Enabled = index = m_process.Steps.Count - 1
    End Sub

    Private Sub showError(ByVal ex As Exception)
        MessageBox.Show(m_process.getErrorText(ex), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Private Sub BTN_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Next.Click
        goNext()
    End Sub

    Private Sub BTN_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Back.Click
        goBack()
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Finish: the last page is checked and run like Next, then the wizard
    ' closes with OK.
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub BTN_Finish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Finish.Click
        Try
            Dim page As USR_Wizard = m_process.Steps(m_index)
            If Not page.AllowNext() Then Return
            page.onGoNext()
        Catch ex As Exception
            showError(ex)
            Return
        End Try
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
