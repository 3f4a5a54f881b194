' Collects codes typed into TextBox_PN and returns them as a list of non-empty tokens, split on
' line breaks, spaces, commas, periods, colons and tabs. The OK button closes the dialog only when
' no two tokens match regardless of case. Otherwise a localized message names the repeated token
' and the dialog stays open for editing. Keystrokes are filtered as typed.
Option Explicit On

Public Class FRM_AddPN


    Private Sub FRM_AddPN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Public Function GetPNList() As ArrayList
        Dim str As String = vbCrLf & " ,.:" & vbTab
        Dim CharTab() As Char = str.ToCharArray
        ' Adjacent separators produce empty strings, so "A1, B2" splits into "A1", "", "B2", and
        ' the length test below drops the empty one.
        Dim arrayPNbrut() As String = TextBox_PN.Text.Split(CharTab)
        Dim arrayPN As New ArrayList
        For Each PN As String In arrayPNbrut
            If PN.Length > 0 Then
                arrayPN.Add(PN)
            End If
        Next
        Return arrayPN
    End Function

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' Leaving DialogResult unset keeps the form open so the list can be corrected.
        If Not IsDuplicatePn() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Function IsDuplicatePn() As Boolean
        Dim arrayPN As ArrayList = Me.GetPNList
        If arrayPN.Count > 1 Then
            For i As Integer = 0 To arrayPN.Count - 1
                ' Every ordered pair is compared, and the method returns at the first match. For
                ' "ab cd AB", i=0 and j=2 match, so the message names "ab".
                For j As Integer = 0 To arrayPN.Count - 1
                    If i <> j Then
                        If (arrayPN(i).Tolower) = (arrayPN(j).Tolower) Then
                            ' The "#1" placeholder in the resource text is replaced by the
                            ' repeated token.
                            Dim messageErreurDynamic As String = Replace(ressource.GetString("Duplicate_PN_Forbidden_In_List_AddPn"), "#1", arrayPN(i))
                            Module1.MsgBox(messageErreurDynamic, "Title_AddPNInformation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Return True
                        End If
                    End If
                Next
            Next
        End If
        Return False
    End Function

    Private Sub TBX_CODE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_PN.KeyPress
        If CStr(e.KeyChar) = Chr(34) Then e.Handled = True ' interdit le "
        If CStr(e.KeyChar) = "o" Or CStr(e.KeyChar) = "O" Then e.KeyChar = "0"c ' remplace les o et O par des zéros
        If CStr(e.KeyChar) = "'" Then e.Handled = True ' interdit l'apostrophe
    End Sub


End Class
