Imports System.Reflection
Imports Xunit

''' <summary>
''' The repair windows opened from the Rep menu of the main window, signed in as admin, against the
''' SQL Server stand-in (issue 21).
''' </summary>
<Collection("Database")>
Public Class RepairTests
    Implements IDisposable

    Private ReadOnly m_db As SqlServerFixture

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
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        SPM.Module1.m_MDI.Dispose()
    End Sub

    ' File > Save on a new requisition whose line lacks its condition, incoterm and lead time:
    ' FRM_RepairReq.verifLine marks them and CDocMDI.SaveDocument shows its message instead of saving.
    <Fact>
    Public Sub ARepairRequisitionWithEmptyRequiredFieldsIsRefusedWithItsMessage()
        CType(Membre(SPM.Module1.m_MDI, "mnu_rep_newReq"), MenuItem).PerformClick()
        Application.DoEvents()
        Dim frm As SPM.FRM_RepairReq = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_RepairReq)().Last()
        Dim req As TalvoVia.CRepairReq = frm.RepairRequisition
        req.CMD.IDCLIENT = 3
        req.Ligne = New TalvoVia.DTS_rep_lgncmdclient
        Dim line = req.Ligne.TBL_REP_LGNCMDCLIENT.NewTBL_REP_LGNCMDCLIENTRow
        line.IDREF = 1
        line.QTYTOREPAIR = 1
        line.EXCHANGERATEDATE = Date.Today
        req.Ligne.TBL_REP_LGNCMDCLIENT.AddTBL_REP_LGNCMDCLIENTRow(line)

        Dim Boites As New List(Of String)
        Using Garde As New System.Windows.Forms.Timer With {.Interval = 500}
            AddHandler Garde.Tick, Sub()
                                       For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                           Boites.Add(f.Text)
                                           f.Close()
                                       Next
                                   End Sub
            Garde.Start()
            frm.SaveDocument()
        End Using

        Dim errors As ErrorProvider = CType(Membre(frm, "errorProvider"), ErrorProvider)
        Assert.Equal({frm.getTitleHeader()}, Boites.ToArray())
        Assert.NotEqual("", errors.GetError(CType(Membre(frm, "REPAIRLEADTIMETextBox"), Control)))
        Assert.NotEqual("", errors.GetError(CType(Membre(frm, "IDINCOTERMComboBox"), Control)))
        Using cn As New System.Data.SqlClient.SqlConnection(m_db.ConnectionString)
            cn.Open()
            Assert.Equal(0, CInt(New System.Data.SqlClient.SqlCommand("SELECT COUNT(*) FROM REP_CMDCLIENT WHERE REFCLIENT IS NULL AND IDCLIENT = 3", cn).ExecuteScalar()))
        End Using
    End Sub

End Class
