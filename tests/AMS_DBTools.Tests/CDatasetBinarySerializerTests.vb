Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports TalvoVia

''' <summary>
''' RSPO.loadReminderBy* hand a dts_reminder to FRM_REMINDER inside a CDatasetBinarySerializer,
''' which crosses the remoting call by value; the form reads it into a new dts_reminder.
''' </summary>
Public Class CDatasetBinarySerializerTests

    <Fact>
    Public Sub ReadDataIntoDataSet_AfterARemotingCrossing_FillsTheTypedDataSetUnchanged()
        Dim serveur As New dts_reminder
        Dim ligne As dts_reminder.TBL_REMINDERRow = serveur.TBL_REMINDER.NewTBL_REMINDERRow()
        ligne.idcmdfour = 42
        ligne.PN = "PN-001"
        ligne.qte = 2.5D
        ligne.daterece = New Date(2026, 3, 1)
        serveur.TBL_REMINDER.AddTBL_REMINDERRow(ligne)
        serveur.AcceptChanges()

        Dim flux As New MemoryStream
        Dim formateur As New BinaryFormatter
        formateur.Serialize(flux, New CDatasetBinarySerializer(serveur))
        flux.Position = 0
        Dim recu As CDatasetBinarySerializer = CType(formateur.Deserialize(flux), CDatasetBinarySerializer)

        Dim client As New dts_reminder
        recu.ReadDataIntoDataSet(client)

        Assert.Equal(1, client.TBL_REMINDER.Count)
        Assert.Equal(42, client.TBL_REMINDER(0).idcmdfour)
        Assert.Equal("PN-001", client.TBL_REMINDER(0).PN)
        Assert.Equal(2.5D, client.TBL_REMINDER(0).qte)
        Assert.Equal(New Date(2026, 3, 1), client.TBL_REMINDER(0).daterece)
        ' FRM_REMINDER asks to save only when GetChanges finds the user's edits.
        Assert.Null(client.GetChanges())
    End Sub

End Class
