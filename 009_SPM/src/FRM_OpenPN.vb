' Lets the user pick a part number from the recently used parts, filtered by the prefix typed in
' the text box. The text box and the list box update each other the same way as in the document
' dialog, with a flag that stops a list selection from rebuilding the list. A double-click closes
' the dialog with OK, and the caller reads the chosen number from LastTextEntered.
Imports VB = Microsoft.VisualBasic

Imports System
Imports SPM_Core
Imports TalvoVia

Public Class FRM_OpenPN


    Public ReadOnly Property LastTextEntered() As String
        Get
            Return TextBox_Name.Text
        End Get
    End Property

    Private Sub FRM_OpenPN_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.UpdateListBox()

    End Sub

    Private Sub ListBoxRecentParts_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxRecentParts.DoubleClick
        ' Closes with OK without checking the entry; the chosen number is already in the text box
        ' from the selection change.
        Me.DialogResult = DialogResult.OK
    End Sub

    Dim m_froozelistbox As Boolean = False

    Private Sub ListBoxRecentParts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxRecentParts.SelectedIndexChanged

        Try
            ' Keeps the TextChanged handler from clearing and refilling the list while the
            ' selected entry is copied into the text box.
            m_froozelistbox = True
            Me.TextBox_Name.Text = Me.ListBoxRecentParts.SelectedItem.ToString

        Catch ex As Exception

        Finally
            m_froozelistbox = False
        End Try
    End Sub

    Private Sub UpdateListBox()

        Me.ListBoxRecentParts.BeginUpdate()
        With Me.ListBoxRecentParts.Items
            .Clear()

            ' Only part-number entries are listed, and an empty prefix shows them all.
            For Each ldoc As DTS_LastDocuments.TBL_LASTDOCUMENTSRow In CLastDocumentsManager.getInstance().GetListFromTypeDoc(TypeDocument.ePN)
                If ldoc.NUMDOC.StartsWith(Me.TextBox_Name.Text) Then
                    .Add(ldoc.NUMDOC)
                End If
            Next

        End With
        Me.ListBoxRecentParts.EndUpdate()
    End Sub

    Dim m_last As String = ""

    Private Sub TextBox_Name_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Name.TextChanged

        ' Trimming reassigns the text, which raises this handler again when spaces were removed.
        Me.TextBox_Name.Text = Me.TextBox_Name.Text.Trim

        'position cursor at the end : make sense ....
        If m_last <> "" AndAlso Me.TextBox_Name.Text <> m_last Then
        Else
            ' Any value past the text length places the caret at the end of the text.
            TextBox_Name.SelectionStart = 1000
        End If

        m_last = Me.TextBox_Name.Text

        If Not m_froozelistbox Then Me.UpdateListBox()

    End Sub


End Class
