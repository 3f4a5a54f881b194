' A user control that lists the recent documents held by the CLastDocumentsManager singleton and
' opens one on double-click through the shared m_MDI window. Refresh rebuilds the ListView and the
' m_listRows map together, so each visible item can be traced back to its data row. The
' double-click handler depends on that map, so items must only be added through Refresh. The
' button only hides the control.
Imports TalvoVia
Imports SPM_Core.Module1

Public Class USR_RecentDoc
    Implements ILastDocumentDisplayer

    ''' <summary>
    ''' Maps each ListViewItem to the row it shows; Refresh clears and refills it together with the
    ''' ListView so a lookup by item always finds its row.
    ''' </summary>
    Private m_listRows As New Dictionary(Of ListViewItem, TalvoVia.DTS_LastDocuments.TBL_LASTDOCUMENTSRow)

    Public Sub New()

        ' Cet appel est requis par le concepteur
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
    End Sub

    Private Sub ListView_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView.MouseDoubleClick

        ' With nothing selected there is nothing to open; a failure to open is shown to the user.
        If Me.ListView.SelectedItems.Count = 0 Then Return
        Try
            ' Only the first selected item is opened; a missing key or a failing open ends in the
            ' catch below.
            Dim row As TalvoVia.DTS_LastDocuments.TBL_LASTDOCUMENTSRow = m_listRows(Me.ListView.SelectedItems(0))
            m_MDI.openByNumdoc(CType(row.IDSOUSTYPEDOC, TalvoVia.TypeDocument), row.NUMDOC)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub ListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Shadows the control's own Refresh, so only calls made through this type or
    ''' ILastDocumentDisplayer rebuild the list.
    ''' </summary>
    Public Shadows Sub Refresh() Implements ILastDocumentDisplayer.Refresh
        Me.m_listRows.Clear()
        Dim itemcoll As System.Windows.Forms.ListView.ListViewItemCollection = Me.ListView.Items
        itemcoll.Clear()
        For Each row As TalvoVia.DTS_LastDocuments.TBL_LASTDOCUMENTSRow In CLastDocumentsManager.getInstance().GetList()
            ' Rows without a document number get no item, since a number is needed both for the
            ' item text and for reopening.
            If row.IsNUMDOCNull Then
                Continue For
            Else
                ' The document number is the item text and the family derived from the document
                ' sub-type is the image key; the item returned by Add is the map key.
                Me.m_listRows.Add(itemcoll.Add(row.NUMDOC, GetFamillyFromTypeDocument(CType(row.IDSOUSTYPEDOC, TalvoVia.TypeDocument))), row)
            End If
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Only hides the control; the list and map stay filled until the next Refresh.
        Me.Visible = False
    End Sub
End Class
