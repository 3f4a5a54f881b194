Imports Xunit

''' <summary>
''' The vendor exchange of the customer exchange window, against the SQL Server stand-in.
''' </summary>
<Collection("Database")>
Public Class ExchangeVendorTests
    Implements IDisposable

    Public Sub New(ByVal db As SqlServerFixture)
        SPM.Module1.InitRessources()
        SPM.Module1.LitParametres()
        SPM.Module1.m_SPMRegistryKey.SetValue("URLSERVER", "DEV")
        SPM.Module1.LitParametres()
        SPM.Module1.CreeServices()
        Assert.True(SPM.Module1.Connecte("admin", "admin"))
        SPM.Module1.CreeFenetrePrincipale()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        SPM.Module1.m_MDI.Dispose()
    End Sub

    ' A vendor exchange read by loadDocument gets its strategy before the window's Load: the strategy
    ' shows the line's vendor in the repair station box, which must be ready by then.
    <Fact>
    Public Sub AVendorExchangeShowsItsVendorBeforeTheWindowLoads()
        Dim frm As New SPM.FRM_ExcClient
        frm.EXC.CMD.IDEXCTYPE = SPM.CConstantesManager.getInstance.ExcClient_FlatVendor
        frm.EXC.CMD.IDSTATUT = 130
        frm.EXC.Ligne = New TalvoVia.DTS_Exc_LgnCmdClient
        Dim line = frm.EXC.Ligne.TBL_EXC_LGNCMDCLIENT.NewTBL_EXC_LGNCMDCLIENTRow
        line.IDREF = 1
        line.IDTIERS_FOUR = 4
        frm.EXC.Ligne.TBL_EXC_LGNCMDCLIENT.AddTBL_EXC_LGNCMDCLIENTRow(line)
        SPM.CExcClient_Strategy.getStrategyByIDExcType(frm)
        Dim box = Membre(frm, "tbx_repairStation")
        Assert.StartsWith("VEND1", CType(box, Control).Text)
    End Sub

End Class
