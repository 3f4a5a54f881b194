Imports System.Data.SqlClient
Imports System.Reflection
Imports Xunit

''' <summary>
''' The delivery (FRM_DELIVERY) that the DN button of a repair requisition opens, once the part came back from the
''' repair shop on a receipt of the repair order made from it, signed in as admin, against the SQL Server stand-in.
''' </summary>
<Collection("Database")>
Public Class RepairDeliveryTests
    Implements IDisposable

    Private ReadOnly m_db As SqlServerFixture
    ''' <summary>Answers Yes to the questions of File > Save.</summary>
    Private ReadOnly m_garde As New System.Windows.Forms.Timer With {.Interval = 500}

    Public Sub New(ByVal db As SqlServerFixture)
        m_db = db
        SPM.Module1.InitRessources()
        SPM.Module1.LitParametres()
        SPM.Module1.m_SPMRegistryKey.SetValue("URLSERVER", "DEV")
        SPM.Module1.LitParametres()
        SPM.Module1.CreeServices()
        Assert.True(SPM.Module1.Connecte("admin", "admin"))
        SPM.Module1.CreeFenetrePrincipale()
        SPM.Module1.m_MDI.Show()
        Application.DoEvents()
        Execute("DELETE FROM REF WHERE IDREF = 9721")
        Execute("INSERT INTO REF (IDREF, PN, IDUOMBASE, SERIALISE, REPARABLE) VALUES (9721, 'PN-DN', 1, 0, 1)")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_garde.Dispose()
        SPM.Module1.m_MDI.Dispose()
    End Sub

    Private Function Execute(ByVal requete As String) As Object
        Using cn As New SqlConnection(m_db.ConnectionString)
            cn.Open()
            Return New SqlCommand(requete, cn).ExecuteScalar()
        End Using
    End Function

    ' A requisition whose part was received from the customer; its RO button's repair order (FRM_RepairOrder
    ' .CreateRO_FromRepReq) takes a receiving store, labor and spares prices and a currency and is saved; the RO's DN
    ' button (CreateDNFromRepairOrder) sends the part to the shop; the RO's RF button's receipt (CreateRF_FromRepOrd)
    ' takes it back into that store, reserved for the requisition; the
    ' requisition's DN button (CreateDNFromRepairRequisition) takes that part, is saved, and reopens with it, out of stock.
    <Fact>
    Public Sub TheDNButtonOfARepairRequisitionDeliversThePartBackFromItsRepairOrder()
        AddHandler m_garde.Tick, Sub()
                                     For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                         f.Controls.OfType(Of Button)().First().PerformClick()
                                     Next
                                 End Sub
        m_garde.Start()
        Dim req As New TalvoVia.CRepairReq
        req.CMD.IDCLIENT = 3
        req.CMD.IDSITE = 1
        req.CMD.IDDEVISE = 1
        req.CMD.IDCRITICITE = 1
        req.CMD.NUMDOC = "RRQ-DN1"
        req.CMD.IDFORMAT = 8
        req.CMD.IDUSER_DOC = 1
        req.Ligne = New TalvoVia.DTS_rep_lgncmdclient
        Dim line = req.Ligne.TBL_REP_LGNCMDCLIENT.NewTBL_REP_LGNCMDCLIENTRow
        line.IDREF = 9721
        line.PN = "PN-DN"
        line.DESCRIPTION = "Pump"
        line.QTYTOREPAIR = 1
        line.IDREPAIRSTATION = 4
        line.IDREPAIRTYPE = 2
        line.IDCOND = 5
        line.IDINCOTERM = 1
        line.EXCHANGERATEDATE = Date.Today
        req.Ligne.TBL_REP_LGNCMDCLIENT.AddTBL_REP_LGNCMDCLIENTRow(line)
        req.Dataset.AcceptChanges()
        req.CMD.SetAdded()
        Dim idReq As Integer = CInt(SPM_Core.Module1.rs_RepairReq.save(req, 1).idCmd(0))
        Dim idLine As Integer = CInt(Execute("SELECT ID FROM REP_LGNCMDCLIENT WHERE IDDOCPARENT = " & idReq))
        ' The part as the requisition's receipt (RF button) takes it in, in the main store.
        Dim idCust As Integer = CInt(Execute("SELECT ISNULL(MAX(IDLGNE), 0) + 1 FROM LGNE"))
        Execute("INSERT INTO RECE (IDRECE, DATERECE, NUMDOC, IDREP_CMDCLIENT, IDSITE, SUPPLIERCOC) VALUES (" & idCust & ", getdate(), 'RF-DN1', " & idReq & ", 1, '')")
        Execute("INSERT INTO LGNE (IDLGNE, IDREF, IDRECE, SN, IDDEPOT, IDLOCALISATION, QTEUOMBASE, QTE, IDUOM, IDCOND, SELECTION, DISCREPANCY, PRIX, IDDEVISE, RANG, IDREP_LGNCMDCLIENT) VALUES (" & idCust & ", 9721, " & idCust & ", 'SN-DN1', 2, 1, 1, 1, 1, 5, 1, 0, 0, 1, 1, " & idLine & ")")

        Dim ro As New SPM.FRM_RepairOrder
        ro.ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation
        ro.MdiParent = SPM.Module1.m_MDI
        ro.CreateRO_FromRepReq(idReq)
        ro.Show()
        Application.DoEvents()
        CType(Membre(ro, "m_ro"), TalvoVia.CRepairCmdFour).Line.IDDEPOTRECE = 2
        CType(Membre(ro, "IDDEVISEAComboBox"), ComboBox).SelectedIndex = 0
        For Each boite In {"tbx_laborPrice", "tbx_sparesPrice"}
            CType(Membre(ro, boite), TextBox).Text = "100"
            CType(Membre(ro, boite), TextBox).DataBindings(0).WriteValue() ' the box left
        Next
        ro.SaveDocument()
        Application.DoEvents()
        Assert.False(ro.Modified)

        Dim toShop As New SPM.FRM_DELIVERY
        toShop.Mode = 2
        toShop.IDExpedition = 0
        toShop.MdiParent = SPM.Module1.m_MDI
        toShop.FenetreParent = SPM.Module1.m_MDI
        Assert.True(toShop.open())
        toShop.CreateDNFromRepairOrder(ro.getNumdoc(), ro.Id)
        Application.DoEvents()
        Clic(toShop, "FPS_DELIVERY", 0, SPM.Constantes.FPS_COL_DELIVERY_SELECTION, New FarPoint.Win.FpCheckBox)
        toShop.SaveDocument()
        Application.DoEvents()

        Dim rf As New SPM.FRM_RECEIPT
        rf.Mode = 2
        rf.IDReception = 0
        rf.MdiParent = SPM.Module1.m_MDI
        rf.FenetreParent = SPM.Module1.m_MDI
        Assert.True(rf.open())
        rf.CreateRF_FromRepOrd(ro.getNumdoc(), ro.Id)
        Application.DoEvents()
        Clic(rf, "FPS_RECEIPT", 0, SPM.Constantes.FPS_COL_RECEIPT_SELECTION, New FarPoint.Win.FpCheckBox)
        rf.SaveDocument()
        Application.DoEvents()
        Dim idBack As Integer = CInt(Execute("SELECT IDLGNE FROM LGNE WHERE IDREP_LGNCMDFOUR IS NOT NULL AND IDREP_LGNCMDCLIENT = " & idLine))

        Dim dn As New SPM.FRM_DELIVERY
        dn.Mode = 2
        dn.IDExpedition = 0
        dn.MdiParent = SPM.Module1.m_MDI
        dn.FenetreParent = SPM.Module1.m_MDI
        Assert.True(dn.open())
        dn.CreateDNFromRepairRequisition("RRQ-DN1", idReq)
        Application.DoEvents()
        Clic(dn, "FPS_DELIVERY", 0, SPM.Constantes.FPS_COL_DELIVERY_SELECTION, New FarPoint.Win.FpCheckBox)
        dn.SaveDocument()
        Application.DoEvents()

        Dim id As Integer = CInt(Execute("SELECT IDEXP FROM EXP WHERE IDREP_CMDCLIENT = " & idReq))
        Dim read As TalvoVia.CDelivery = SPM.Module1.webDelivery.getGeneralInfos(id, "DELIVERY_PN", 1)
        Assert.Equal({"PN-DN:" & idBack & ":1"}, read.Lignes.Where(Function(l) l.Selection).Select(Function(l) l.PN & ":" & l.IDLigneEntree & ":" & l.QteExpediee.ToString("0")).ToArray())
        Assert.Equal(0, CInt(Execute("SELECT COUNT(*) FROM LGNESTOCK WHERE IDLGNE IN (" & idCust & ", " & idBack & ")")))
        Assert.Equal(0, CInt(Execute("SELECT COUNT(*) FROM RESESTOCK WHERE IDREP_LGNCMDCLIENT = " & idLine)))
    End Sub

End Class
