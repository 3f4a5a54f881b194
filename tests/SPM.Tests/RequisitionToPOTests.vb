Imports System.Data.SqlClient
Imports Xunit

''' <summary>
''' A PO made from a requisition's lines through its Consolidate dialog (FRM_SelectPOToComplete):
''' the open POs of the lines' vendor that it lists, and the new PO that its OK button makes.
''' </summary>
<Collection("Database")>
Public Class RequisitionToPOTests

    Private ReadOnly m_db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        m_db = db
        SPM.Module1.LitParametres()
        SPM.Module1.m_SPMRegistryKey.SetValue("URLSERVER", "MONOPOSTE")
        SPM.Module1.LitParametres()
        SPM.Module1.CreeServices()
    End Sub

    Private Function Execute(ByVal sql As String) As Object
        Using cn As New SqlConnection(m_db.ConnectionString)
            cn.Open()
            Return New SqlCommand(sql, cn).ExecuteScalar()
        End Using
    End Function

    <Fact>
    Public Sub TheConsolidationListsTheOpenPOOfTheVendorAndMakesAPOFromTheLines()
        Execute("DELETE FROM LGNCMDFOUR WHERE IDCMDFOUR = 7790 OR IDLGNCMDCLIENT = 7790; DELETE FROM CMDFOUR WHERE IDCMDFOUR = 7790; " &
                "DELETE FROM LGNCMDCLIENT WHERE IDLGNCMDCLIENT = 7790; DELETE FROM CMDCLIENT WHERE IDCMDCLIENT = 7790; DELETE FROM REF WHERE IDREF = 7790")
        Execute("INSERT INTO REF (IDREF, PN, IDUOMBASE) VALUES (7790, 'CONSO-1', 1)")
        Execute("INSERT INTO CMDCLIENT (IDCMDCLIENT, NUMDOC, IDCLIENT, IDSITE, IDSTATUT, IDTYPE, IDDEVISE, IDCRITICITE, DATECMD, DATERECEPTIONCMD) VALUES (7790, 'REQ7790', 3, 1, 10, 1, 2, 1, GETDATE(), GETDATE())")
        Execute("INSERT INTO LGNCMDCLIENT (IDLGNCMDCLIENT, IDCMDCLIENT, RANG, IDREF, IDCOND, IDUOMV, IDUOMA, IDTIERSORIGINE, QTE, PRIXUNITV, IDDEVISEV, PRIXUNITA, IDDEVISEA, DELAISA, SELECTION, DROPSHIPMENT, EXCHANGERATEDATE, ITEM) " &
                "VALUES (7790, 7790, 1, 7790, 1, 1, 1, 4, 3, 100, 2, 40, 2, 10, 1, 0, GETDATE(), '1')")
        Execute("INSERT INTO CMDFOUR (IDCMDFOUR, NUMDOC, IDFOUR, IDSITE, IDSTATUT, DROPSHIPMENT) VALUES (7790, 'PO7790', 4, 1, " & CInt(TalvoVia.Constantes.Statut.PO.EnCours) & ", 0)")

        ' The dialog's grids: the requisition's lines, and under their PN the open POs of their vendor.
        Dim Consolidation As DataSet = SPM.Module1.webRequisition.getPOAConsolider(7790)
        Assert.True(Consolidation.Tables.Contains("PO"))
        Assert.Equal(1, Consolidation.Tables("PO").Select("IDCMDFOUR = 7790").Length)

        ' OK with no line put in a PO: the checked lines still to order are marked (column 10 of
        ' FPS_LGNREQ), the changes go to reqToPO, and a new PO is made from them.
        For Each Ligne As DataRow In Consolidation.Tables("LGNREQ").Rows
            Ligne("COND") = -1
        Next
        Dim Retour() As TalvoVia.CRequisition.SRetourToPO = SPM.Module1.webRequisition.reqToPO(7790, Consolidation.GetChanges(), 1, True, False, 1, 2, 2, 0)

        Dim IDPO As Integer = Retour(0).IDPO
        Assert.NotEqual(7790, IDPO)
        Assert.Equal(CInt(TalvoVia.Constantes.Statut.PO.EnAttenteDeValidation), CInt(Execute("SELECT IDSTATUT FROM CMDFOUR WHERE IDCMDFOUR = " & IDPO)))
        Assert.Equal(3D, CDec(Execute("SELECT QTE FROM LGNCMDFOUR WHERE IDLGNCMDCLIENT = 7790 AND IDCMDFOUR = " & IDPO)))
        Assert.Equal(CInt(TalvoVia.Constantes.Statut.Requisition.EnAttenteReappro), CInt(Execute("SELECT IDSTATUT FROM CMDCLIENT WHERE IDCMDCLIENT = 7790")))
    End Sub

End Class
