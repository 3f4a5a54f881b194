Imports System.Data.SqlClient
Imports Xunit

''' <summary>
''' A PO sent from its print (CTabPO.Print, Sent chosen in the report chooser) and the PO status of
''' the customer whose requisition line it was made from.
''' </summary>
<Collection("Database")>
Public Class POSentTests

    ''' <summary>
    ''' The fixture is kept only for its connection string, which Execute opens a new connection
    ''' with on each call.
    ''' </summary>
    Private ReadOnly m_db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        m_db = db
        ' LitParametres is read again after URLSERVER is set to MONOPOSTE, so that the services
        ' CreeServices builds next follow that setting.
        SPM.Module1.LitParametres()
        SPM.Module1.m_SPMRegistryKey.SetValue("URLSERVER", "MONOPOSTE")
        SPM.Module1.LitParametres()
        SPM.Module1.CreeServices()
    End Sub

    ''' <summary>
    ''' ExecuteScalar returns the first column of the first row, or Nothing when the batch selects
    ''' nothing, so deletes and inserts go through it as well.
    ''' </summary>
    Private Function Execute(ByVal sql As String) As Object
        Using cn As New SqlConnection(m_db.ConnectionString)
            cn.Open()
            Return New SqlCommand(sql, cn).ExecuteScalar()
        End Using
    End Function

    <Fact>
    Public Sub APOSentFromItsPrintAwaitsItsReceipt()
        ' Rows with the fixed id 7770 left by an earlier run are removed first, the send records
        ' before the PO, so the inserts below do not collide.
        Execute("DELETE FROM INFOSENVOICMDFOUR WHERE IDCMDFOUR = 7770; DELETE FROM CMDFOUR WHERE IDCMDFOUR = 7770")
        Execute("INSERT INTO CMDFOUR (IDCMDFOUR, NUMDOC, IDFOUR, IDSITE, IDSTATUT) VALUES (7770, 'PO7770', 4, 1, 30)")
        Dim Envoi As New TalvoVia.CPO.SEnvoi
        Envoi.IDOperateur = 1
        Envoi.NumVersion = 1
        Envoi.DateEnvoi = Date.Now

        ' After this call the status is read straight from CMDFOUR and the send record through
        ' getSentInfos.
        SPM.Module1.webPO.setPrintTraceInfo(7770, Envoi, True, Nothing)

        ' ExecuteScalar returns an Object, so both sides are compared as Integer.
        Assert.Equal(CInt(TalvoVia.Constantes.Statut.PO.EnAttenteReception), CInt(Execute("SELECT IDSTATUT FROM CMDFOUR WHERE IDCMDFOUR = 7770")))
        Assert.Equal(1, SPM.Module1.webPO.getSentInfos(7770).Tables(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub ThePOStatusOfACustomerShowsThePOMadeFromItsRequisitionLine()
        ' Lines are deleted before their headers, for the same reruns on the fixed id 7771.
        Execute("DELETE FROM LGNCMDFOUR WHERE IDLGNCMDFOUR = 7771; DELETE FROM CMDFOUR WHERE IDCMDFOUR = 7771; " &
                "DELETE FROM LGNCMDCLIENT WHERE IDLGNCMDCLIENT = 7771; DELETE FROM CMDCLIENT WHERE IDCMDCLIENT = 7771")
        Execute("INSERT INTO CMDCLIENT (IDCMDCLIENT, NUMDOC, IDCLIENT, IDSITE, IDSTATUT, DATECMD) VALUES (7771, 'REQ7771', 3, 1, 10, GETDATE())")
        Execute("INSERT INTO LGNCMDCLIENT (IDLGNCMDCLIENT, IDCMDCLIENT, RANG, QTE) VALUES (7771, 7771, 1, 2)")
        Execute("INSERT INTO CMDFOUR (IDCMDFOUR, NUMDOC, IDFOUR, IDSITE, IDSTATUT) VALUES (7771, 'PO7771', 4, 1, 30)")
        Execute("INSERT INTO LGNCMDFOUR (IDLGNCMDFOUR, IDCMDFOUR, IDLGNCMDCLIENT, QTE) VALUES (7771, 7771, 7771, 2)")
        Dim Options As New TalvoVia.RSRequisition.SPOStatusOptions
        Options.idClient = 3
        Options.requisition = "REQ7771"

        Dim Lignes As DataTable = SPM_Core.Module1.rs_Requisition.getPOStatus(Options).Tables(0)

        Assert.Equal("PO7771", Lignes.Rows(0)("PO Numdoc"))
    End Sub

    <Fact>
    Public Sub ThePOStatusSearchedByAPartNumberAsTypedShowsItsLine()
        Execute("DELETE FROM LGNCMDCLIENT WHERE IDLGNCMDCLIENT = 7772; DELETE FROM CMDCLIENT WHERE IDCMDCLIENT = 7772; DELETE FROM REF WHERE IDREF = 7772")
        ' REF.TRIM is the part number without the characters of BD_InterfChar, as CPN saves it.
        Execute("INSERT INTO REF (IDREF, PN, TRIM) VALUES (7772, 'AB-77/72', 'AB7772')")
        Execute("INSERT INTO CMDCLIENT (IDCMDCLIENT, NUMDOC, IDCLIENT, IDSITE, IDSTATUT, DATECMD) VALUES (7772, 'REQ7772', 3, 1, 10, GETDATE())")
        Execute("INSERT INTO LGNCMDCLIENT (IDLGNCMDCLIENT, IDCMDCLIENT, RANG, QTE, IDREF) VALUES (7772, 7772, 1, 2, 7772)")
        Dim Options As New TalvoVia.RSRequisition.SPOStatusOptions
        Options.idClient = 3
        ' The typed value, "AB-77/7", is shorter than the stored PN 'AB-77/72' and still holds its
        ' separators; the test expects the line of REQ7772 to be found anyway.
        Options.pn = "AB-77/7"

        Dim Lignes As DataTable = SPM_Core.Module1.rs_Requisition.getPOStatus(Options).Tables(0)

        Assert.Equal("REQ7772", Lignes.Rows(0)("Requisition Numdoc"))
    End Sub

End Class
