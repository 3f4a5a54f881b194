''' <summary>
''' Two subclasses bind the shared save logic to the REQ and QTN grid tables. CCertif_Saveable.save
''' stores a certificate's line table for a document through a PeldeRex.CDataSetAdapter, then clears
''' the flag that marks lines as coming from another table.
''' </summary>
Public Class CCertif_lgncmdclient
    Inherits CCertif_Saveable

    Public Sub New(ByVal dba As DRADEREX_DBTools.CDBAccess)
        MyBase.New(dba, CCertif.IDGridTableCertif.REQ)
    End Sub

End Class
Public Class CCertif_lgndevisclient
    Inherits CCertif_Saveable
    Public Sub New(ByVal dba As DRADEREX_DBTools.CDBAccess)
        MyBase.New(dba, CCertif.IDGridTableCertif.QTN)
    End Sub
End Class


Public MustInherit Class CCertif_Saveable
    Inherits CCertif

    Public Sub New(ByVal dba As DRADEREX_DBTools.CDBAccess, ByVal idGrid As CCertif.IDGridTableCertif)
        MyBase.New(dba, idGrid)

    End Sub

    Public Function save(ByVal idDoc As Integer, ByVal certif As CCert, ByVal idUser As Integer) As CCert

        Dim cda As PeldeRex.CDataSetAdapter
        Dim resDT As dts_certif = certif.DTS

        ' SI isDevis...
        If certif.isFromOtherTable Then
            ' ==> c'est a dire qu'il a été créé à partir du devis

            'TRES IMPORTANT: le delete est : logique ds le dataset.
            For Each oLgneCertif As dts_certif.TBL_CERTIF_LGNERow In resDT.TBL_CERTIF_LGNE.Rows
                If oLgneCertif.RowState = DataRowState.Deleted Then
                Else
                    ' For lines copied from another table, AcceptChanges followed by SetAdded
                    ' makes the adapter insert them as new rows rather than update them; deleted
                    ' rows are skipped so their deletion stays pending.
                    oLgneCertif.AcceptChanges()
                    oLgneCertif.SetAdded()
                End If

            Next

        End If
        ' The adapter works on the grid chosen by the subclass and filters by parent.
        cda = New PeldeRex.CDataSetAdapter(CInt(m_idGrid), m_dba, PeldeRex.CAllGridDescriptor.getInstance, PeldeRex.CDataSetAdapter.ETypeFiltrage.parParent)

        ' The document id, passed as a string, is the parent key under which the lines are saved.
        cda.save(idUser, resDT.TBL_CERTIF_LGNE, CStr(idDoc), True)

        'Certificat n'est plus créé à partir d'un DEVIS
        certif.isFromOtherTable = False

        ' The same certificate object is returned.
        Return certif

    End Function


End Class
