' Lets the user pick a commercial document number: typing a prefix filters a list of recently used
' documents, and choosing one either closes the dialog directly or, when the search mode is on,
' first works out the document type from the number. The text box and the list box feed each
' other, and a flag keeps a list selection from rebuilding the list it came from. The OK handler
' and the Closing handler share the m_isOk flag, so a failed lookup cancels exactly one close and
' leaves the dialog open for another try.
Imports TalvoVia

Public Class FRM_OpenDoc

    'Irregular typedoc
    Dim typeDoc As TypeDocument
    'typedoc a ouvrir : if setted in constructor then search will be restricted
    Dim m_typededocaouvrir As TypeDocument
    ''' <summary>
    ''' Cleared by ButtonOK_Click when validation fails and read by the Closing handler, which
    ''' cancels the close and sets it back to True.
    ''' </summary>
    Dim m_isOk As Boolean = True
    Dim searchForDoc As Boolean = False

    Public Enum DocType

        Quo
        Req
        Rfq
        Po
        Dn
        Rf
        RRQ

    End Enum

    ''' <summary>
    ''' Read by SelectedID.
    ''' </summary>
    Dim m_ID As Int16 = -1

    Public ReadOnly Property getTypeDoc()
        Get
            Return typeDoc
        End Get
    End Property

    Public Sub New(Optional ByVal preInit As String = "", Optional ByVal searchDoc As Boolean = False, Optional ByVal typededocaouvrir As TypeDocument = Nothing)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        ' The caret goes to the end of the preset text so further typing appends to the prefix.
        If preInit <> "" Then
            Me.TextBox_Name.Text = preInit
            TextBox_Name.Select(Me.TextBox_Name.Text.Length, 0)
        End If
        searchForDoc = searchDoc

        'affecte le type de documents à ouvrir
        m_typededocaouvrir = typededocaouvrir
        ' Ajoutez toute initialisation après l'appel InitializeComponent().

    End Sub

    Private Sub FRM_OpenDoc_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        TextBox_Name.Focus()
    End Sub

    Private Sub FRM_OpenDoc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UpdateListBox()
        TextBox_Name.Focus()
    End Sub

    Private Sub UpdateListBox()

        Me.ListBoxRecentDocs.BeginUpdate()
        With Me.ListBoxRecentDocs.Items
            .Clear()
            ' Comparing an enum to Nothing tests for its zero value, so a type whose value is zero
            ' also counts as no restriction and falls back to the whole commercial family.
            If m_typededocaouvrir = Nothing Then
                For Each ldoc As DTS_LastDocuments.TBL_LASTDOCUMENTSRow In CLastDocumentsManager.getInstance().GetListFromFamilly(eFamilly.eComm_Doc)
                    ' StartsWith is case-sensitive, and an empty text box matches every row, so
                    ' the full recent list is shown on load.
                    If ldoc.NUMDOC.StartsWith(Me.TextBox_Name.Text) Then
                        .Add(ldoc.NUMDOC)
                    End If
                Next
            Else 'fait une recherche avec les typedoc passé en paramètre
                For Each ldoc As DTS_LastDocuments.TBL_LASTDOCUMENTSRow In CLastDocumentsManager.getInstance().GetListFromTypeDoc(m_typededocaouvrir)
                    If ldoc.NUMDOC.StartsWith(Me.TextBox_Name.Text) Then
                        .Add(ldoc.NUMDOC)
                    End If
                Next
            End If
        End With
        Me.ListBoxRecentDocs.EndUpdate()
    End Sub

    '**********************************************************************************************

    Public ReadOnly Property SelectedID As Integer

        Get
            Return m_ID
        End Get

    End Property

    Public ReadOnly Property LastTextEntered() As String
        Get
            Return TextBox_Name.Text
        End Get
    End Property

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' Outside search mode the dialog closes with OK at once and typeDoc is left unchanged.
        If searchForDoc Then
            Dim isOk As Boolean
            Dim idfamily As Integer
            isOk = False
            If Me.LastTextEntered <> "" Then
                typeDoc = SPM.MDI.GetDocType(Me.LastTextEntered)
                If typeDoc = -1 Then
                    ' Fallback when the number alone gives no type: the sub-type ID read from the
                    ' number is mapped back to a document type.
                    idfamily = SPM_Core.rs_DocType.getIDSousTypeDocFromNumdoc(Me.LastTextEntered)
                    typeDoc = MDI.getTypeDocFromIDSousTypeDoc(idfamily)

                    If typeDoc = -1 Then
                        MessageBox.Show(ressource.GetString("Error_DocTypeNotFound"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Me.TextBox_Name.SelectAll()
                        m_isOk = False
                    End If
                End If
            Else
                ' An empty entry blocks the close without any message.
                m_isOk = False
            End If
        End If
        ' Set even after a failed lookup; this starts the close, and the Closing handler then
        ' cancels it while m_isOk is False.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub FRM_OpenDoc_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If searchForDoc Then
            If Not m_isOk Then
                m_isOk = True
                ' -1 converts to True, so the close is cancelled; m_isOk is reset first so the
                ' next OK starts fresh.
                e.Cancel = -1
            End If
        End If
    End Sub

    Private Sub ListBoxRecentDocs_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxRecentDocs.DoubleClick
        ButtonOK_Click(sender, e)
    End Sub


    Dim m_froozelistbox As Boolean = False

    Private Sub ListBoxRecentDocs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxRecentDocs.SelectedIndexChanged

        Try
            ' Raised so that the TextChanged handler caused by the next line does not rebuild the
            ' list, which would clear the items and the selection being shown.
            m_froozelistbox = True
            Me.TextBox_Name.Text = Me.ListBoxRecentDocs.SelectedItem.ToString

        Catch ex As Exception

        Finally
            m_froozelistbox = False
        End Try
    End Sub


    Dim m_last As String = ""

    Private Sub TextBox_Name_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Name.TextChanged

        ' Assigning the trimmed text raises this handler again whenever trimming changed it.
        Me.TextBox_Name.Text = Me.TextBox_Name.Text.Trim


        'position cursor at the end : make sense ....
        If m_last <> "" AndAlso Me.TextBox_Name.Text <> m_last Then
        Else
            ' Setting SelectionStart past the text length puts the caret at the end; this happens
            ' when nothing was stored yet or the text matches the last seen value.
            TextBox_Name.SelectionStart = 1000
        End If

        m_last = Me.TextBox_Name.Text

        If Not m_froozelistbox Then Me.UpdateListBox()

    End Sub

End Class
