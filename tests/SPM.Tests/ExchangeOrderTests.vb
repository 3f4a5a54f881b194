Imports System.Data.SqlClient
Imports System.Reflection
Imports Xunit

''' <summary>
''' The vendor exchange order (FRM_ExcFour) made from a customer flat exchange, signed in as admin, against
''' the SQL Server stand-in.
''' </summary>
<Collection("Database")>
Public Class ExchangeOrderTests
    Implements IDisposable

    Private ReadOnly m_db As SqlServerFixture
    ' An error of the windows is raised to the test, not left to Mono's default (which closes them all).
    Private ReadOnly m_relance As Threading.ThreadExceptionEventHandler = Sub(s, e) Throw e.Exception

    Public Sub New(ByVal db As SqlServerFixture)
        m_db = db
        SPM.Module1.InitRessources()
        SPM.Module1.LitParametres()
        ' URLSERVER is written between two reads of the parameters, so the second read, which
        ' CreeServices follows, builds the services against DEV before admin must sign in and the
        ' main window is created and shown.
        SPM.Module1.m_SPMRegistryKey.SetValue("URLSERVER", "DEV")
        SPM.Module1.LitParametres()
        SPM.Module1.CreeServices()
        Assert.True(SPM.Module1.Connecte("admin", "admin"))
        SPM.Module1.CreeFenetrePrincipale()
        SPM.Module1.m_MDI.Show()
        ' DoEvents lets the shown main window handle its pending messages before a test opens
        ' documents in it.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The rethrowing handler is added to the shared Application.ThreadException event by two tests
    ''' only; removing a delegate that was never added changes nothing, so this also holds after the
    ''' print test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler Application.ThreadException, m_relance
        SPM.Module1.m_MDI.Dispose()
    End Sub

    ''' <summary>
    ''' Runs the statement on its own connection and returns the first column of the first row of
    ''' the first result set, or Nothing when there is none; after an INSERT followed by a SELECT,
    ''' that is the SELECT's value.
    ''' </summary>
    Private Function Scalar(ByVal sql As String) As Object
        Using cn As New SqlConnection(m_db.ConnectionString)
            cn.Open()
            Return New SqlCommand(sql, cn).ExecuteScalar()
        End Using
    End Function

    ' A customer flat exchange waiting for its EO (135), opened as its list does: its Create EO button makes the
    ' EO, which File > Save (Yes) saves; it is listed (Rep > List > Exc list EO) and reopened as typed, unchanged: the
    ' address of its site loaded into its delivery tab is not a change.
    <Fact>
    Public Sub AnExchangeOrderIsSavedListedAndReopened()
        ' The customer exchange is inserted at 135 and its ID is read back by NUMDOC, so that
        ' number must match a single row for CInt to get this exchange.
        Dim idExc As Integer = CInt(Scalar("INSERT INTO EXC_CMDCLIENT (IDSTATUT, NUMDOC, IDTIERS_CUSTOMER, IDEXCTYPE, DSTOCUSTOMER, IDCRITICITE, IDOUTLET, DATECMD, IDCURRENCY, IDTVA, DATERECEPTIONCMD, DSTOFOUR, IDFORMAT) " &
                                           "VALUES (135, 'EXC-T97', 3, 2, 0, 1, 1, getdate(), 2, 1, getdate(), 0, 15); SELECT ID FROM EXC_CMDCLIENT WHERE NUMDOC = 'EXC-T97'"))
        ' Its single line names vendor 4, currency 2, purchase price 100 and sale price 150; the
        ' EO made from it is later expected to carry vendor 4, currency 2 and exchange price 100.
        Scalar("INSERT INTO EXC_LGNCMDCLIENT (IDDOCPARENT, EXCHANGERATEDATE, IDDEVISEV, PRIXUNITV, IDREF, IDDEVISEA, IDINCOTERM, IDTIERS_FOUR, PRIXUNITA, PN, DESCRIPTION, IDCOND, LEADTIME_RETURNFROMCUSTOMER, LEADTIME_SENDTOCUSTOMER) " &
               "VALUES (" & idExc & ", getdate(), 2, 150, 1, 2, 4, 4, 100, 'PN-EO', 'Pump', 11, 10, 5)")

        ' Declared outside the Using so that its Id is still at hand for the list check after the
        ' block.
        Dim frm As SPM.FRM_ExcFour
        ' From here on, an exception in a window's event is rethrown into the test.
        AddHandler Application.ThreadException, m_relance
        ' Every half second the timer answers Yes to each modal dialog; a dialog's own message
        ' loop still dispatches these ticks, so save prompts do not stop the test, and End Using
        ' disposes the timer.
        Using Garde As New System.Windows.Forms.Timer With {.Interval = 500}
            AddHandler Garde.Tick, Sub()
                                       ' ToList takes a copy, so a dialog closing once
                                       ' DialogResult is set does not change OpenForms while it is
                                       ' being walked.
                                       For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                           f.DialogResult = DialogResult.Yes
                                       Next
                                   End Sub
            Garde.Start()
            SPM.CDocMDI.open(Of SPM.FRM_ExcClient)(idExc)
            Dim exc As SPM.FRM_ExcClient = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_ExcClient)().Last()
            ' The Create EO button is reached by member names through the status control's
            ' selected panel, and PerformClick runs its handler as a click would.
            CType(Membre(Membre(Membre(exc, "Usr_Exc_Status1"), "SelectedUsrStatus"), "btn_createEO"), Button).PerformClick()
            Application.DoEvents()
            frm = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_ExcFour)().Last()
            ' A receiving depot and a vendor reference are set before the save, so the reopened EO
            ' can show that both were stored.
            frm.EO.Line.IDDEPOTRECE = 2
            frm.EO.CMD.REFFOUR = "VREF-T97"
            frm.SaveDocument()
            ' Closing and reopening by Id makes the later asserts read what was saved rather than
            ' the object that was edited.
            frm.Close()
            SPM.CDocMDI.open(Of SPM.FRM_ExcFour)(frm.Id)
        End Using

        Dim read As TalvoVia.CExcFour = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_ExcFour)().Last().EO
        Dim liste As New TalvoVia.DTS_Exc_ListeCmdFour
        ' The whole EO list is read into a typed dataset, so the new EO's row can be looked up by
        ' its ID and its source exchange number.
        SPM_Core.Module1.rs_ExchangeFour.getListe().ReadDataIntoDataSet(liste)

        ' In order: vendor reference, vendor, currency, part number, exchange price with no
        ' decimals (100), receiving depot, and the customer exchange's status, inserted at 135 and
        ' expected to read 136 after the save.
        Assert.Equal({"VREF-T97", "4", "2", "PN-EO", "100", "2", "136"},
                     {read.CMD.REFFOUR, CStr(read.CMD.IDTIERS_FOUR), CStr(read.CMD.IDDEVISE), read.Line.PN, read.Line.PRIXEXCHANGE.ToString("0"), CStr(read.Line.IDDEPOTRECE), CStr(Scalar("SELECT IDSTATUT FROM EXC_CMDCLIENT WHERE ID = " & idExc))})
        ' Exactly one list row must tie this EO to EXC-T97; none or a duplicate fails.
        Assert.Equal(1, liste.TBL_VEXC_LISTECMDFOUR.Select("IDCMDFOUR = " & frm.Id & " AND NUMDOCREQ = 'EXC-T97'").Length)
        Assert.False(SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_ExcFour)().Last().Modified)
    End Sub

    ' An EO sent to its vendor (154) is received: its Create RF button gives the receipt of its line, ticked and put in
    ' the main store, File > Save (Yes) saves it and leaves the EO waiting for its shipment (156). The open EO refreshed
    ' by that save, and reopened, shows its Create DN button on, where that status threw.
    <Fact>
    Public Sub AnExchangeOrderReceivedReopensReadyForItsDeliveryNote()
        Dim idExc As Integer = CInt(Scalar("INSERT INTO EXC_CMDCLIENT (IDSTATUT, NUMDOC, IDTIERS_CUSTOMER, IDEXCTYPE, DSTOCUSTOMER, IDCRITICITE, IDOUTLET, DATECMD, IDCURRENCY, IDTVA, DATERECEPTIONCMD, DSTOFOUR, IDFORMAT) " &
                                           "VALUES (135, 'EXC-T56', 3, 2, 0, 1, 1, getdate(), 2, 1, getdate(), 0, 15); SELECT ID FROM EXC_CMDCLIENT WHERE NUMDOC = 'EXC-T56'"))
        Scalar("INSERT INTO EXC_LGNCMDCLIENT (IDDOCPARENT, EXCHANGERATEDATE, IDDEVISEV, PRIXUNITV, IDREF, IDDEVISEA, IDINCOTERM, IDTIERS_FOUR, PRIXUNITA, PN, DESCRIPTION, IDCOND, LEADTIME_RETURNFROMCUSTOMER, LEADTIME_SENDTOCUSTOMER) " &
               "VALUES (" & idExc & ", getdate(), 2, 150, 9756, 2, 4, 4, 100, 'PN-T56', 'Pump', 11, 10, 5)")
        ' The part is deleted before it is inserted, so a rerun on the same database does not meet
        ' an existing IDREF 9756; it is then declared to store 1.
        Scalar("DELETE FROM REF WHERE IDREF = 9756; INSERT INTO REF (IDREF, PN, IDUOMBASE, SERIALISE, REPARABLE) VALUES (9756, 'PN-T56', 1, 0, 1)")
        SPM.Module1.webPN.DeclarePNStore({9756}, 1)

        AddHandler Application.ThreadException, m_relance
        Using Garde As New System.Windows.Forms.Timer With {.Interval = 500}
            AddHandler Garde.Tick, Sub()
                                       For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                           f.DialogResult = DialogResult.Yes
                                       Next
                                   End Sub
            Garde.Start()
            SPM.CDocMDI.open(Of SPM.FRM_ExcClient)(idExc)
            Dim exc As SPM.FRM_ExcClient = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_ExcClient)().Last()
            CType(Membre(Membre(Membre(exc, "Usr_Exc_Status1"), "SelectedUsrStatus"), "btn_createEO"), Button).PerformClick()
            Application.DoEvents()
            Dim frm As SPM.FRM_ExcFour = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_ExcFour)().Last()
            frm.EO.Line.IDDEPOTRECE = 2
            frm.SaveDocument()
            frm.Close()
            ' The sent status is written straight to the database instead of going through
            ' validation and sending.
            Scalar("UPDATE EXC_CMDFOUR SET IDSTATUT = 154 WHERE ID = " & frm.Id) ' validated and sent
            SPM.CDocMDI.open(Of SPM.FRM_ExcFour)(frm.Id)
            frm = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_ExcFour)().Last()
            ' Create RF on the reopened EO opens a receipt window for its line.
            CType(Membre(frm, "btn_createRF"), Button).PerformClick()
            Application.DoEvents()
            Dim rf As SPM.FRM_RECEIPT = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_RECEIPT)().Last()
            ' Clic is given each cell's type: the selection box of row 0 is ticked, then the store
            ' button of row 1 is pressed.
            Clic(rf, "FPS_RECEIPT", 0, SPM.Constantes.FPS_COL_RECEIPT_SELECTION, New FarPoint.Win.FpCheckBox)
            Clic(rf, "FPS_RECEIPT", 1, SPM.Constantes.FPS_COL_RECEIPT_STORE_BUTTON, New FarPoint.Win.FpButton)
            Application.DoEvents()
            ' The store list opens as a child window; its first cell is selected and BTN_SELECT
            ' confirms that choice.
            Dim stores As SPM.FRM_Liste = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_Liste)().Last()
            CType(Membre(stores, "FPS_LISTE_Sheet1"), FarPoint.Win.Spread.SheetView).AddSelection(0, 0, 1, 1)
            CType(Membre(stores, "BTN_SELECT"), Button).PerformClick()
            Application.DoEvents()
            ' The receipt's save prompt is answered by the timer; the EO window is then closed and
            ' reopened, and the database must show 156.
            rf.SaveDocument()
            frm.Close()
            SPM.CDocMDI.open(Of SPM.FRM_ExcFour)(frm.Id)
            Assert.Equal("156", CStr(Scalar("SELECT IDSTATUT FROM EXC_CMDFOUR WHERE ID = " & frm.Id)))
        End Using

        Dim reopened As SPM.FRM_ExcFour = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_ExcFour)().Last()
        ' Expected at 156: Create DN enabled and Create RF disabled.
        Assert.Equal({True, False}, {CType(Membre(reopened, "btn_createDN"), Button).Enabled, CType(Membre(reopened, "btn_createRF"), Button).Enabled})
    End Sub

    ' An EO saved and not yet validated has no validating user: File > Print builds its data with its vendor, header and
    ' line, and no initials, where it failed on IDUSER_STATUT.
    <Fact>
    Public Sub AnExchangeOrderNotYetValidatedIsPrinted()
        Dim idExc As Integer = CInt(Scalar("INSERT INTO EXC_CMDCLIENT (IDSTATUT, NUMDOC, IDTIERS_CUSTOMER, IDEXCTYPE, DSTOCUSTOMER, IDCRITICITE, IDOUTLET, DATECMD, IDCURRENCY, IDTVA, DATERECEPTIONCMD, DSTOFOUR, IDFORMAT) " &
                                           "VALUES (135, 'EXC-T57', 3, 2, 0, 1, 1, getdate(), 2, 1, getdate(), 0, 15); SELECT ID FROM EXC_CMDCLIENT WHERE NUMDOC = 'EXC-T57'"))
        Scalar("INSERT INTO EXC_LGNCMDCLIENT (IDDOCPARENT, EXCHANGERATEDATE, IDDEVISEV, PRIXUNITV, IDREF, IDDEVISEA, IDINCOTERM, IDTIERS_FOUR, PRIXUNITA, PN, DESCRIPTION, IDCOND, LEADTIME_RETURNFROMCUSTOMER, LEADTIME_SENDTOCUSTOMER) " &
               "VALUES (" & idExc & ", getdate(), 2, 150, 1, 2, 4, 4, 100, 'PN-T57', 'Pump', 11, 10, 5)")

        Dim frm As SPM.FRM_ExcFour
        ' No rethrowing handler is added in this test; only the dialog timer guards the save.
        Using Garde As New System.Windows.Forms.Timer With {.Interval = 500}
            AddHandler Garde.Tick, Sub()
                                       For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                           f.DialogResult = DialogResult.Yes
                                       Next
                                   End Sub
            Garde.Start()
            SPM.CDocMDI.open(Of SPM.FRM_ExcClient)(idExc)
            Dim exc As SPM.FRM_ExcClient = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_ExcClient)().Last()
            CType(Membre(Membre(Membre(exc, "Usr_Exc_Status1"), "SelectedUsrStatus"), "btn_createEO"), Button).PerformClick()
            Application.DoEvents()
            frm = SPM.Module1.m_MDI.MdiChildren.OfType(Of SPM.FRM_ExcFour)().Last()
            frm.EO.Line.IDDEPOTRECE = 2
            frm.SaveDocument()
        End Using

        ' The print dataset is built directly from the printer class for the saved EO, without
        ' printing it.
        Dim ds As TalvoVia.DTS_Exc_PrintEO = CType(New SPM.CExcFourPrinter(frm, frm.EO).getDataset(), TalvoVia.DTS_Exc_PrintEO)
        ' Vendor code, the line's part number, and no rows in TBL, which the test's comment ties
        ' to having no validating user.
        Assert.Equal({"VEND1", "PN-T57", "0"}, {ds.TBL_EXC_CMDFOUR(0).CODE, ds.TBL_EXC_LGNCMDFOUR(0).PN, CStr(ds.TBL.Rows.Count)})
    End Sub

End Class
