Imports Xunit

''' <summary>
''' The customer flat exchange window opened again from its list, against the SQL Server stand-in.
''' </summary>
<Collection("Database")>
Public Class ExchangeClientTests
    Implements IDisposable

    Public Sub New(ByVal db As SqlServerFixture)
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

    ' A saved exchange opened as the list's Open does shows its number and its customer again.
    <Fact>
    Public Sub AReopenedExchangeShowsItsNumberAndCustomer()
        Dim exc As New TalvoVia.CExcClient
        exc.CMD.IDTIERS_CUSTOMER = 3
        exc.CMD.IDOUTLET = 1
        exc.CMD.IDCURRENCY = 2
        exc.CMD.IDCRITICITE = 1
        exc.CMD.IDSTATUT = 110
        exc.CMD.IDEXCTYPE = SPM.CConstantesManager.getInstance.ExcClient_FlatStock
        exc.CMD.NUMDOC = "EXC-T2"
        exc.Dataset.AcceptChanges()
        exc.CMD.SetAdded()
        Dim id As Integer = CInt(SPM_Core.Module1.rs_ExchangeClient.save(exc, 1).idCmd(0))

        SPM.CDocMDI.open(Of SPM.FRM_ExcClient)(id)
        Application.DoEvents()
        Dim frm As SPM.FRM_ExcClient = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_ExcClient)().Last()
        Dim Champ = Function(nom As String) CType(Membre(frm, nom), Control).Text
        Assert.Equal("EXC-T2", Champ("TBX_NUMBER"))
        Assert.StartsWith("CUST1", Champ("TBT_Customer"))
    End Sub

    ' A vendor exchange saved validated and opened again is not marked as changed: Send is enabled at waiting for the
    ' customer's quotation, and the validation of its boxes by Mono's close leaves nothing to save.
    <Fact>
    Public Sub AReopenedExchangeCanBeSentAndClosesUnchanged()
        Dim exc As New TalvoVia.CExcClient
        exc.CMD.IDTIERS_CUSTOMER = 3
        exc.CMD.IDOUTLET = 1
        exc.CMD.IDCURRENCY = 2
        exc.CMD.IDCRITICITE = 1
        exc.CMD.IDTVA = 1
        exc.CMD.IDSTATUT = 132
        exc.CMD.IDEXCTYPE = SPM.CConstantesManager.getInstance.ExcClient_FlatVendor
        exc.CMD.NUMDOC = "EXC-T39"
        exc.Ligne = New TalvoVia.DTS_Exc_LgnCmdClient
        Dim line = exc.Ligne.TBL_EXC_LGNCMDCLIENT.NewTBL_EXC_LGNCMDCLIENTRow
        line.IDREF = 1
        line.PN = "PN-39"
        line.DESCRIPTION = "Pump"
        line.IDTIERS_FOUR = 4
        line.IDCOND = 11
        line.IDINCOTERM = 4
        line.IDDEVISEA = 2
        line.IDDEVISEV = 2
        line.PRIXUNITA = 45
        line.PRIXUNITV = 60
        line.LEADTIME_SENDTOCUSTOMER = 5
        line.LEADTIME_RETURNFROMCUSTOMER = 30
        line.EXCHANGERATEDATE = Date.Today
        exc.Ligne.TBL_EXC_LGNCMDCLIENT.AddTBL_EXC_LGNCMDCLIENTRow(line)
        exc.Dataset.AcceptChanges()
        exc.CMD.SetAdded()
        Dim id As Integer = CInt(SPM_Core.Module1.rs_ExchangeClient.save(exc, 1).idCmd(0))

        SPM.CDocMDI.open(Of SPM.FRM_ExcClient)(id)
        Application.DoEvents()
        Dim frm As SPM.FRM_ExcClient = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_ExcClient)().Last()
        Assert.True(CType(Membre(Membre(Membre(frm, "Usr_Exc_Status1"), "SelectedUsrStatus"), "btn_send"), Button).Enabled)
        frm.ValidateChildren()
        Assert.False(frm.Modified)
    End Sub

End Class
