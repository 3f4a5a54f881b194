' Shows the documents of a CProcess in a read-only checked list, each ticked when marked for
' deletion, and lets the user confirm or cancel through DialogResult. The shared refreshProcess
' then sends each document either a force-close or a refresh request.
Imports TalvoVia
Imports VelveVik.Connect
Imports FarPoint.Win.Spread

Public Class FRM_ElementsToDelete2
    Private m_p As CProcess

    Sub New(ByVal p As CProcess)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel de InitializeComponent().
        m_p = p
        init()
    End Sub
    Private Sub init()
        clb.Items.Clear()
        clb.Enabled = False

        ' The list box is disabled, so the ticks only mirror each document's ToDelete flag.
        For Each d As CDeleteDoc In m_p.Documents
            clb.Items.Add(d.Infos.Numdoc, d.Infos.ToDelete)
        Next


    End Sub

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Documents marked ToDelete get a forceClose request and all others a refresh, each carrying
    ''' the document's id, type and number.
    ''' </summary>
    Public Shared Sub refreshProcess(ByVal p As CProcess)
        For Each d As CDeleteDoc In p.Documents

            If d.Infos.ToDelete Then
                m_MDI.ExectuteRequest(Nothing, New SPM.CRequestObject(d.Infos.IDDocument, d.Infos.Type, eRequestType.forceClose, 0, d.Infos.Numdoc))
            Else
                m_MDI.ExectuteRequest(Nothing, New SPM.CRequestObject(d.Infos.IDDocument, d.Infos.Type, eRequestType.refresh, 0, d.Infos.Numdoc))
            End If
        Next

    End Sub



End Class
