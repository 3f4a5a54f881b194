Imports TalvoVia
Imports PeldeRex
Imports System.Windows.Forms
Imports SPM_Core.Module1
Imports AMS_DBTools

#Region "Webservice Spécifique aux RRQ"
Partial Public Class FRM_RepairReq
    Inherits CDocMDI

#Region "Vérification des doublons de Ref Client"
    ''' <summary>
    ''' Returns False only when the user cancels the duplicate warning. True lets the caller go on,
    ''' including when the reference is null or empty, which skips the server check.
    ''' </summary>
    Protected Overrides Function verifRefClient() As Boolean
        Dim strMessage As String
        Dim strDoublonsList As String

        If m_req.CMD.IsREFCLIENTNull() Then Return True
        If m_req.CMD.REFCLIENT = "" Then Return True

        Dim oAl As ArrayList
        oAl = rs_RepairReq.verifRefClient(m_req.CMD.REFCLIENT, m_req.IDDocument)

        ' Nothing from the server means no other order uses this reference.
        If oAl Is Nothing Then Return True

        For Each strNum As String In oAl
            strDoublonsList = strDoublonsList & strNum & ", "
        Next
        ' Drops the trailing ", ", so "R1, R2, " becomes "R1, R2".
        strDoublonsList = strDoublonsList.Remove(strDoublonsList.LastIndexOf(","), 2)

        ' The localized message must contain the $refclient$ and $REQ$ placeholders.
        strMessage = GetLocalStr("Message_Prevent_multiple_order").Replace("$refclient$", m_req.CMD.REFCLIENT).Replace("$REQ$", strDoublonsList)
        If MessageBox.Show(strMessage, GetLocalStr("Title_Warning"), MessageBoxButtons.OKCancel, _
           MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.OK Then
            Return True
        Else
            Return False
        End If

    End Function
#End Region

    ''' <summary>
    ''' Met à jour le type de réparation des devis liés.
    ''' </summary>
    Private Sub cbx_repairType_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbx_repairType.SelectedValueChanged
        ' Ignores changes made while the document loads, so filling the combo never prompts.
        If Doc.ChargementEnCours = True Then Exit Sub

        ' Demande de mise à jour du type de réparation dans les devis liés si et seulement si 
        ' le document n'est plus au statut "en création".
        If m_req.CMD.IDSTATUT > 72 Then
            ' Linked documents are only updated when the user answers Yes.
            If MessageBox.Show(GetLocalStr("UpdateRepairTypeInRO"), getTitleHeader, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                m_req.updateWorkRequiredInLinkedDoc()
            End If
        End If

    End Sub

#Region "Génération de facture de l'avoir"

    ''' <summary>
    ''' Génère une facture pour l'avoir sélectionner
    ''' </summary>
    Private Sub ctx_generateInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_generateInvoice.Click

        Dim _intIDExp As Integer

        ' Uses the binder's current row, which must be a TBL_AUTRESPEC row.
        _intIDExp = CType(CType(m_gbRfDn.Bind.Current, DataRowView).Row, DTS_rep_rfdn_cmdclient_plus_four.TBL_AUTRESPECRow).IDEXP

        FRM_Liste.GenerateInvoice(_intIDExp)

    End Sub

    Private Sub ctx_rfdn_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctx_rfdn.Opening

        ' Rows flagged "rf" cannot generate an invoice. Only the first selected cell's row is
        ' checked.
        If CBool(grid_rfdn.Rows(grid_rfdn.SelectedCells(0).RowIndex).Cells("rf").Value) Then
            ctx_generateInvoice.Enabled = False
            Exit Sub
        Else
            ctx_generateInvoice.Enabled = True
        End If

    End Sub

#End Region

    Private Sub btn_certif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_certif.Click

        Dim _certif As CCert = RepairRequisition.Certif

        Dim form As New frm_certifs(_certif, ModeOuverture, False)

        ' The certificate is written back only on OK. Cancel leaves m_req.Certif unchanged.
        If form.ShowDialog() = Windows.Forms.DialogResult.OK Then
            m_req.Certif = form.Certif
            setCertifs()
        End If

    End Sub

    Private Sub setCertifs()
        tbx_certif.Certif = m_req.Certif
    End Sub

End Class
#End Region
