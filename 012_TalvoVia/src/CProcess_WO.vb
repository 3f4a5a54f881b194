<Serializable()> Public Class CProcess_WO
    Inherits CProcess

    Public Sub New(ByVal idBaseDoc As Integer, ByVal dba As DRADEREX_DBTools.CDBAccess)
        MyBase.New(idBaseDoc, dba)
    End Sub

    Protected Overrides Sub LoadInternal()

        Dim i, ID_DOC As Integer
        Dim dtsExp, dtsRecep As DataSet

        ID_DOC = MyBase.m_idBaseDoc

        'la gestion de la supression des dvis crées (mais pas encore transferés)
        AddDocument(New CDeleteDoc_WO(ID_DOC, Me.m_dba, 1)).Load()

        'la gestion de l'annulation de la suppresion des dns crées pour ce dvis (mais pas encore transférés)
        dtsExp = m_dba.executeRequeteSelect("select idexp from exp where idkit_workorder = " & MyBase.m_idBaseDoc, -1)

        ' Receptions are read whether or not delivery notes exist; they follow the delivery notes
        ' on the same counter.
        i = 2
        If dtsExp.Tables(0).Rows.Count = 0 Then
        Else
            ' Position 1 belongs to the work order; delivery notes start at 2 and receptions
            ' continue the same counter, keeping positions unique and consecutive.
            i = 2
            For Each r As DataRow In dtsExp.Tables(0).Rows
                AddDocument(New CDeleteDoc_DN(CInt(r("idexp")), Me.m_dba, i)).Load()
                i = i + 1
            Next
            dtsExp = Nothing
        End If

        'la gestion de l'annulation de la suppresion des recep crées pour ce dvis (mais pas encore transférés)
        dtsRecep = m_dba.executeRequeteSelect("select idrece from rece where idkit_workorder = " & MyBase.m_idBaseDoc, -1)
        For Each r As DataRow In dtsRecep.Tables(0).Rows
            AddDocument(New CDeleteDoc_RF(CInt(r("idrece")), Me.m_dba, i)).Load()
            i = i + 1
        Next

    End Sub

End Class
