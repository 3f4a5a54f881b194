' Keeps the current user's recently opened documents in a typed dataset, which is loaded and saved
' through rs_User for User.IDUser, and serves newest-first views of it. getInstance hands out one
' shared instance. Load, or the LastDocuments setter, must run before addDocuments or any Get
' method, because the dataset is Nothing until then. addDocuments moves a document to the most
' recent place and then asks every registered displayer to Refresh, so displayers read back
' through the Get methods.
Imports SPM_Core.Module1

Public Class CLastDocumentsManager
    Private Shared m_instance As CLastDocumentsManager
    Private m_displayers As New List(Of ILastDocumentDisplayer)

    ''' <summary>
    ''' Cap on the rows that GetListFromFamilly and GetListFromTypeDoc return.
    ''' </summary>
    Private m_nbAffiche As Integer = 30

    Private m_lastDocuments As DTS_LastDocuments


    Private Sub New()

    End Sub

    Public Shared Function getInstance() As CLastDocumentsManager
        If (m_instance Is Nothing) Then
            m_instance = New CLastDocumentsManager()
        End If

        Return m_instance
    End Function
    Public Sub Load()
        DebutAttente()
        m_lastDocuments = SPM_Core.Module1.rs_User.getLastDocuments(User.IDUser)
        FinAttente(False)
    End Sub

    Public Sub Save()
        DebutAttente()
        rs_User.saveLastDocuments(User.IDUser, m_lastDocuments)
        FinAttente(False)
    End Sub
    Public Property NbAffiche() As Integer
        Get
            Return m_nbAffiche
        End Get
        Set(ByVal value As Integer)
            m_nbAffiche = value
        End Set
    End Property

    Public Sub addDocuments(ByVal numdoc As String, ByVal idsoustypedoc As TypeDocument)
        Dim dr() As DTS_LastDocuments.TBL_LASTDOCUMENTSRow
        ' Quotes in numdoc are doubled so the filter stays a valid string literal, e.g. AB'1
        ' becomes 'AB''1'.
        dr = m_lastDocuments.TBL_LASTDOCUMENTS.Select("NUMDOC = '" & Replace(numdoc, "'", "''") & "'")
        If dr.Length > 0 Then
            dr(0).Delete()

        End If

        ' Commits the delete, so the old row leaves the table instead of staying as Deleted. The
        ' row re-added with the current time then sorts first under dateupdate desc.
        m_lastDocuments.AcceptChanges()



        m_lastDocuments.TBL_LASTDOCUMENTS.AddTBL_LASTDOCUMENTSRow(-1, User.IDUser, numdoc, Date.Now, idsoustypedoc)

        m_lastDocuments.AcceptChanges()


        update()
    End Sub

    Private Sub update()
        For Each dp As ILastDocumentDisplayer In m_displayers
            dp.Refresh()
        Next
    End Sub

    Public Property LastDocuments() As DTS_LastDocuments
        Get
            Return m_lastDocuments
        End Get
        Set(ByVal value As DTS_LastDocuments)
            m_lastDocuments = value
        End Set
    End Property

    Public Function GetListFromFamilly(ByVal famille As eFamilly) As System.Collections.IList
        Dim dr() As DTS_LastDocuments.TBL_LASTDOCUMENTSRow
        ' Each family owns a block of 100 sub-type ids: family 2 selects IDSOUSTYPEDOC 200 to 299,
        ' newest first. With 45 matches, Resize keeps the 30 newest at the default cap.
        dr = LastDocuments.TBL_LASTDOCUMENTS.Select("IDSOUSTYPEDOC >= " + (CInt(famille) * 100).ToString + " and IDSOUSTYPEDOC <= " + (CInt(famille) * 100 + 99).ToString, "dateupdate desc")

        If dr.Length > NbAffiche Then
            Array.Resize(Of DTS_LastDocuments.TBL_LASTDOCUMENTSRow)(dr, NbAffiche)
        End If
        Return dr
    End Function

    Public Function GetListFromTypeDoc(ByVal TypedeDoc As TypeDocument) As System.Collections.IList
        Dim dr() As DTS_LastDocuments.TBL_LASTDOCUMENTSRow
        dr = LastDocuments.TBL_LASTDOCUMENTS.Select("IDSOUSTYPEDOC = " & CInt(TypedeDoc).ToString, "dateupdate desc")

        If dr.Length > NbAffiche Then
            Array.Resize(Of DTS_LastDocuments.TBL_LASTDOCUMENTSRow)(dr, NbAffiche)
        End If
        Return dr
    End Function

    Public Function GetList() As System.Collections.IList

        Dim dr() As DTS_LastDocuments.TBL_LASTDOCUMENTSRow
        ' An empty filter selects every row, sorted newest first and not cut to NbAffiche.
        dr = LastDocuments.TBL_LASTDOCUMENTS.Select("", "dateupdate desc")

        Return dr
    End Function

    Public Sub addDisplayer(ByVal displayer As ILastDocumentDisplayer)
        ' Registering the same displayer twice is ignored, so each one is refreshed once per
        ' update.
        If Not m_displayers.Contains(displayer) Then
            m_displayers.Add(displayer)
        End If
    End Sub
End Class
