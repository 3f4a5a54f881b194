''' <summary>
''' Stores one note block per user (position, size, active tab, three texts and visibility) and
''' moves it between these fields and the block table through webFreeRequest. A caller creates it
''' with a user id, then calls getGeneralInfos to fill the fields from that user's saved row. Later
''' it calls save, which inserts or updates depending on whether idBlock is still unset. The SQL is
''' built by concatenating the field values into the statement text.
''' </summary>
Public Class CBlockNote

    Public idBlock As Integer
    Public idUtilisateur As Integer
    Public posX As Integer
    Public posY As Integer
    Public height As Integer
    Public width As Integer
    Public activeTab As Integer
    Public text1 As String
    Public text2 As String
    Public text3 As String
    Public visible As Boolean = False

    ''' <summary>
    ''' Only the user id is set here; every other field keeps its default until getGeneralInfos
    ''' fills it.
    ''' </summary>
    Public Sub New(ByVal idUtilisateur)

        Me.idUtilisateur = idUtilisateur

    End Sub

    ''' <summary>
    ''' Copies the first block row of this user into the fields and returns True; with no row it
    ''' returns False and leaves the fields untouched.
    ''' </summary>
    Public Function getGeneralInfos() As Boolean

        Dim ds As DataSet
        Dim sql As String

        sql = "select * from block " & _
              "where idutilisateur = " & idUtilisateur

        ds = webFreeRequest.ExecuteRequest(sql)

        If ds.Tables(0).Rows.Count = 0 Then
            Return False
        End If

        With ds.Tables(0).Rows(0)
            idBlock = .Item("idBlock")
            posX = .Item("posX")
            posY = .Item("posY")
            height = .Item("height")
            width = .Item("width")
            activeTab = .Item("activeTab")
            text1 = .Item("text1")
            text2 = .Item("text2")
            text3 = .Item("text3")
            visible = .Item("visible")
        End With

        Return True

    End Function

    Public Sub save()

        ' For an Integer, Nothing is 0, so a block with idBlock 0 is inserted and any other id is
        ' updated; a successful getGeneralInfos is what sets a nonzero idBlock.
        If idBlock = Nothing Then
            saveNew()
        Else
            saveModify()
        End If

    End Sub

    Private Sub saveNew()

        Dim ds As DataSet
        Dim sql As String

        ' The new id is the highest existing one plus one, e.g. max 7 gives 8; on an empty table
        ' max is null and isnull yields 1.
        sql = "select isnull((max(idBlock) + 1),1) as idBlock from block"

        ds = webFreeRequest.ExecuteRequest(sql)

        idBlock = ds.Tables(0).Rows(0).Item("idBlock")

        ' Each single quote in the texts is doubled so it stays inside its quoted literal, and
        ' visible is written as 1 for True or 0 for False.
        sql = "insert into block " & _
              "(idblock, idutilisateur, posx, posy, height, width, activetab, text1, text2, text3, visible) " & _
              "values (" & idBlock & ", " & _
                        idUtilisateur & ", " & _
                        posX & ", " & _
                        posY & ", " & _
                        height & ", " & _
                        width & ", " & _
                        activeTab & ", " & _
                        "'" & Replace(text1, "'", "''") & "', " & _
                        "'" & Replace(text2, "'", "''") & "', " & _
                        "'" & Replace(text3, "'", "''") & "', " & _
                        Convert.ToSingle(visible) & _
                        ")"

        webFreeRequest.ExecuteRequest(sql)

    End Sub

    Private Sub saveModify()

        Dim sql As String

        ' Only the layout and content columns change; idBlock picks the row, and idutilisateur
        ' keeps its stored value.
        sql = "update block " & _
              "    set posX = " & posX & ", " & _
              "        posY = " & posY & ", " & _
              "        height = " & height & ", " & _
              "        width = " & width & ", " & _
              "        activeTab = " & activeTab & ", " & _
              "        text1 = '" & Replace(text1, "'", "''") & "', " & _
              "        text2 = '" & Replace(text2, "'", "''") & "', " & _
              "        text3 = '" & Replace(text3, "'", "''") & "', " & _
              "        visible = " & Convert.ToSingle(visible) & _
              " where idBlock = " & idBlock

        webFreeRequest.ExecuteRequest(sql)

    End Sub

End Class
