' Lets the user pick a bin location for a depot and hands the result back through the public
' fields once DialogResult is set. The caller must set m_IdDepot before showing the form. On OK,
' the typed label is either mapped directly to the default "SP" location or looked up through
' rs_PN, and the bin's state decides whether to accept it, refuse it, or offer to create it.
Imports SPM_Core.Module1
Imports TalvoVia

Public Class FRM_AssignBinNumber
    ''' <summary>
    ''' Depot used both for the bin lookup and for the next-free-bin query.
    ''' </summary>
    Public m_IdDepot As Integer
    Public m_IdLocalisation As Integer
    Public m_LibelleLocalisation As String

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        m_LibelleLocalisation = TextBoxBinNumber.Text
        Dim binNumberInformation As RSPN.BinNumberInformation
        ' An empty entry or "SP" skips the server lookup, normalises the label to "SP" and fixes
        ' the id at 1.
        If m_LibelleLocalisation = "SP" OrElse m_LibelleLocalisation = "" Then
            m_LibelleLocalisation = "SP"
            m_IdLocalisation = 1
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Dim rep As Windows.Forms.DialogResult
            DebutAttente()
            binNumberInformation = rs_PN.GetBinNumberInformation(m_LibelleLocalisation, m_IdDepot)
            ' The id is copied before the state is checked, so for an unknown bin it holds the
            ' lookup's value until createBin replaces it.
            m_IdLocalisation = CInt(binNumberInformation.m_IdLocalisation)
            FinAttente(False)
            Select Case binNumberInformation.m_Etat
                Case RSPN.BinNumberInformation.EtatLocalisation.INCONNU
                    rep = MessageBox.Show(GetLocalStr("AssignBin_NotFind").Replace("$BIN$", m_LibelleLocalisation), "Bin Number", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
                    If rep = Windows.Forms.DialogResult.No Then
                        Me.DialogResult = Windows.Forms.DialogResult.Abort
                    ElseIf rep = Windows.Forms.DialogResult.Cancel Then
                        ' Cancel leaves DialogResult unset, so the dialog stays open for the label
                        ' to be edited.
                        Exit Sub
                    ElseIf rep = Windows.Forms.DialogResult.Yes Then
                        createBin()
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                    End If
                Case RSPN.BinNumberInformation.EtatLocalisation.SUR_STOCK
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                Case RSPN.BinNumberInformation.EtatLocalisation.LIBRE
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                Case RSPN.BinNumberInformation.EtatLocalisation.UTILISE_SUR_STOCK
                    MessageBox.Show(GetLocalStr("AssignBin_UsedByStock"), "Bin Number", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.DialogResult = Windows.Forms.DialogResult.Abort
                Case RSPN.BinNumberInformation.EtatLocalisation.UTILISE_COMMANDE_FOURNISSEUR
                    MessageBox.Show(GetLocalStr("AssignBin_UsedByPO"), "Bin Number", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.DialogResult = Windows.Forms.DialogResult.Abort
                ' Any state not handled above raises an exception instead of closing the dialog.
                Case Else
                    Throw New Exception("FRM_AssignBinNumber.ButtonOK_Click : type '" & binNumberInformation.m_Etat.ToString & "' non géré.")
            End Select
        End If
    End Sub

    Private Sub createBin()
        m_IdLocalisation = rs_PN.createBin(m_LibelleLocalisation, User.IDUser)
    End Sub

    Private Sub ButtonNextFree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNextFree.Click
        ' Only fills the text box; the suggestion is still checked when OK is pressed.
        TextBoxBinNumber.Text = rs_PN.GetNextBinNumber(m_IdDepot)
    End Sub

End Class
