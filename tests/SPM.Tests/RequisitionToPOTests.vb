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

    ' A requisition with two parts: 7791 counted in EA (its base unit), 7792 in boxes of 12 EA (its base
    ' unit BOX, and EA at 12 to the box). The vendor's open PO has 24 EA of 7792 for the requisition's
    ' 3 boxes, so 2 boxes are in PO. Raising that PO line to 36 EA in the dialog puts the 3 boxes in PO
    ' and leaves nothing to order: the EA factor is 7792's own 12, not 7791's 1.
    <Fact>
    Public Sub APOLineQuantityConvertsWithThePartsOwnUnitFactor()
        Execute("DELETE FROM LGNCMDFOUR WHERE IDCMDFOUR = 7791; DELETE FROM CMDFOUR WHERE IDCMDFOUR = 7791; DELETE FROM LGNCMDCLIENT WHERE IDCMDCLIENT = 7791; " &
                "DELETE FROM CMDCLIENT WHERE IDCMDCLIENT = 7791; DELETE FROM UOMPN WHERE IDREF IN (7791, 7792); DELETE FROM REF WHERE IDREF IN (7791, 7792); DELETE FROM UOM WHERE IDUOM = 7791")
        Execute("INSERT INTO UOM (IDUOM, LIBELLE, COEF, DEFAUT) VALUES (7791, 'BOX', 1, 0)")
        Execute("INSERT INTO REF (IDREF, PN, IDUOMBASE) VALUES (7791, 'CONSO-EA', 1); INSERT INTO REF (IDREF, PN, IDUOMBASE) VALUES (7792, 'CONSO-BOX', 7791)")
        Execute("INSERT INTO UOMPN (VALEUR, IDUOM, IDREF, DIVISIBLE) VALUES ('12', 1, 7792, 0)")
        Execute("INSERT INTO CMDCLIENT (IDCMDCLIENT, NUMDOC, IDCLIENT, IDSITE, IDSTATUT, IDTYPE, IDDEVISE, IDCRITICITE, DATECMD, DATERECEPTIONCMD) VALUES (7791, 'REQ7791', 3, 1, 10, 1, 2, 1, GETDATE(), GETDATE())")
        Execute("INSERT INTO LGNCMDCLIENT (IDLGNCMDCLIENT, IDCMDCLIENT, RANG, IDREF, IDCOND, IDUOMV, IDUOMA, IDTIERSORIGINE, QTE, PRIXUNITV, IDDEVISEV, PRIXUNITA, IDDEVISEA, DELAISA, SELECTION, DROPSHIPMENT, EXCHANGERATEDATE, ITEM) " &
                "VALUES (7791, 7791, 1, 7791, 1, 1, 1, 4, 5, 10, 2, 4, 2, 10, 1, 0, GETDATE(), '1')")
        Execute("INSERT INTO LGNCMDCLIENT (IDLGNCMDCLIENT, IDCMDCLIENT, RANG, IDREF, IDCOND, IDUOMV, IDUOMA, IDTIERSORIGINE, QTE, PRIXUNITV, IDDEVISEV, PRIXUNITA, IDDEVISEA, DELAISA, SELECTION, DROPSHIPMENT, EXCHANGERATEDATE, ITEM) " &
                "VALUES (7792, 7791, 2, 7792, 1, 7791, 1, 4, 3, 100, 2, 40, 2, 10, 1, 0, GETDATE(), '2')")
        Execute("INSERT INTO CMDFOUR (IDCMDFOUR, NUMDOC, IDFOUR, IDSITE, IDSTATUT, DROPSHIPMENT) VALUES (7791, 'PO7791', 4, 1, " & CInt(TalvoVia.Constantes.Statut.PO.EnCours) & ", 0)")
        Execute("INSERT INTO LGNCMDFOUR (IDLGNCMDFOUR, IDCMDFOUR, IDREF, IDCOND, IDUOM, IDUOMSTOCK, QTE, IDLGNCMDCLIENT, IDTIERSDEST, IDLGNCMDFOUREAPPRO, RANG, SELECTION, PRIORITE) " &
                "VALUES (7791, 7791, 7792, 1, 1, 1, 24, 7792, 3, 0, 1, 1, 1)")
        SPM.Module1.InitRessources()
        Assert.True(SPM.Module1.Connecte("admin", "admin"))

        Using Dialogue As New SPM.FRM_SelectPOToComplete
            Dialogue.SetIDReq = 7791
            Dialogue.SetIDSite = 1
            Dialogue.SetRefReq = "REQ7791"
            Dialogue.Show()
            Application.DoEvents()
            Dim Demandes = CType(Membre(Dialogue, "FPS_LGNREQ_Sheet1"), FarPoint.Win.Spread.SheetView)
            Dim Grille = CType(Membre(Dialogue, "FPS_POLIST"), FarPoint.Win.Spread.FpSpread)
            Dim PN = CType(Membre(Dialogue, "FPS_POLIST_Sheet1"), FarPoint.Win.Spread.SheetView)
            Dim LgnReq As Integer = If(CInt(Demandes.Cells(0, 0).Value) = 7792, 0, 1)
            Assert.Equal(2D, CDec(Demandes.Cells(LgnReq, 6).Value))
            Dim Commandes = PN.GetChildView(If(CInt(PN.Cells(0, 0).Value) = 7792, 0, 1), 0)
            Dim Lignes = Commandes.GetChildView(0, 0)
            Assert.Equal(24D, CDec(Lignes.Cells(0, 5).Value))

            Lignes.Cells(0, 5).Value = 36
            Lignes.ActiveRowIndex = 0
            GetType(SPM.FRM_SelectPOToComplete).GetMethod("FPS_POLIST_Change", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Dialogue,
                {Grille, New FarPoint.Win.Spread.ChangeEventArgs(Grille.GetRootWorkbook().GetSpreadView(Lignes, 0, 0), 0, 5)})

            Assert.Equal({3D, 0D}, {CDec(Demandes.Cells(LgnReq, 6).Value), CDec(Demandes.Cells(LgnReq, 12).Value)})
        End Using
    End Sub

End Class
