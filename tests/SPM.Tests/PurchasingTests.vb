Imports System.Data.SqlClient
Imports Xunit

''' <summary>
''' Requisition, purchase order and receipt through the program's own classes, with the
''' server objects created in this process as the start creates them (single station).
''' </summary>
<Collection("Database")>
Public Class PurchasingTests

    ''' <summary>
    ''' Fixture shared by the "Database" collection; its connection string is used for every direct
    ''' SQL write.
    ''' </summary>
    Private ReadOnly m_db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        m_db = db
        ' Parameters are read, URLSERVER is set to MONOPOSTE in the registry key, then read again
        ' so CreeServices builds the services from that setting.
        SPM.Module1.LitParametres()
        SPM.Module1.m_SPMRegistryKey.SetValue("URLSERVER", "MONOPOSTE")
        SPM.Module1.LitParametres()
        SPM.Module1.CreeServices()
    End Sub

    Private Sub Execute(ByVal sql As String, ByVal ParamArray values() As Object)
        Using cn As New SqlConnection(m_db.ConnectionString)
            cn.Open()
            Dim cmd As New SqlCommand(sql, cn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    <Fact>
    Public Sub EachRequisitionLineColumnHasItsOwnPlaceInTheGrid()
        ' The grid holds 53 columns before the characteristic and customer-currency ones, which are
        ' inserted at the place of the column their constant names.
        Dim Places As New Dictionary(Of Integer, String)
        ' Reflection over the public fields of Constantes; only Integer fields with the
        ' requisition-line prefix are kept, leaving out characteristic, customer-currency and _NB
        ' names.
        For Each f As Reflection.FieldInfo In GetType(SPM.Constantes).GetFields()
            If f.Name.StartsWith("FPS_COL_REQUISITION_PN_") AndAlso f.FieldType Is GetType(Integer) _
                    AndAlso Not f.Name.EndsWith("_CHARACTERISTIC") AndAlso Not f.Name.EndsWith("_CUSTOMERCURRENCY") AndAlso Not f.Name.Contains("_NB") Then
                Dim place As Integer = CInt(f.GetValue(Nothing))
                ' The message is built before Add, so on a clash it names the field that already
                ' holds that place.
                Assert.False(Places.ContainsKey(place), f.Name & " shares column " & place & " with " & If(Places.ContainsKey(place), Places(place), ""))
                Assert.InRange(place, 0, 52)
                Places.Add(place, f.Name)
            End If
        Next
        ' 53 distinct places, all within 0 to 52, means every column from 0 to 52 is taken exactly
        ' once.
        Assert.Equal(53, Places.Count)
    End Sub

    <Fact>
    Public Sub ANewPurchaseOrderIsNumberedSavedAndReadBackAsTheWindowDoesIt()
        ' CTabPO: the next number of the site's PO format, then webPO.save and getGeneralInfos.
        Dim Format As DataTable = SPM.Module1.webDocType.getFormatSubTypeDoc("ORD", "BD_PO", 1).Tables(0)
        Dim PO As New TalvoVia.CPO
        PO.IDFormat = CInt(Format.Rows(0)("IDFORMAT"))
        PO.Numero = SPM.Module1.webDocType.getNextDocNumber(PO.IDFormat, False)
        PO.IDFournisseur = 4
        PO.IDSite = 1
        PO.IDDevise = 1
        PO.DateCmd = New Date(2024, 3, 5)
        ' This is taken after the number already assigned to the PO; the test expects the two
        ' numbers to differ.
        Dim Suivant As String = SPM.Module1.webDocType.getNextDocNumber(PO.IDFormat, True)

        ' save returns the new id, which is then read back with grid "PO_PN".
        PO.IDPO = SPM.Module1.webPO.save(PO, PO.IDNumDoc, 1)
        Dim Lu As TalvoVia.CPO = SPM.Module1.webPO.getGeneralInfos(PO.IDPO, "PO_PN", 1)

        Assert.NotEqual(PO.Numero, Suivant)
        Assert.True(PO.IDPO > 0)
        Assert.Equal(PO.Numero, Lu.Numero)
        Assert.Equal(4, Lu.IDFournisseur)
    End Sub

    <Fact>
    Public Sub TheReceiptListsOnlyThePurchaseOrdersAwaitingTheirGoods()
        ' FRM_RECEIPT's order button: the list of grid 2109 restricted to the orders awaiting receipt.
        Execute("DELETE FROM CMDFOUR WHERE IDCMDFOUR IN (7760, 7761)")
        ' Rows are deleted first so reruns don't collide on IDCMDFOUR; 7760 is awaiting receipt
        ' and 7761 is in progress, so only the first should be listed.
        Execute("INSERT INTO CMDFOUR (IDCMDFOUR, NUMDOC, IDFOUR, IDSITE, IDSTATUT) VALUES (7760, 'PO7760', 4, 1, @p0)", CInt(TalvoVia.Constantes.Statut.PO.EnAttenteReception))
        Execute("INSERT INTO CMDFOUR (IDCMDFOUR, NUMDOC, IDFOUR, IDSITE, IDSTATUT) VALUES (7761, 'PO7761', 4, 1, @p0)", CInt(TalvoVia.Constantes.Statut.PO.EnCours))

        Dim Liste As New SPM.CListInfos_PO(SPM.CListInfos_PO.ETypeListePO.POAttenteDeReception)
        Dim Lignes As New TalvoVia.dts_listeCmdFour
        ' The refreshed list's binary dataset is loaded into the typed dataset.
        Liste.me_refresh(Nothing, PeldeRex.eModeLoading.All).datasetBinary.ReadDataIntoDataSet(Lignes)

        Dim Noms As New Dictionary(Of String, String)
        For Each r As TalvoVia.dts_listeCmdFour.TBL_VLIST_CMDFOURRow In Lignes.TBL_VLIST_CMDFOUR
            ' Add throws on a repeated NUMDOC, so each order must appear once.
            Noms.Add(r.NUMDOC, r.NOM)
        Next
        Assert.True(Noms.ContainsKey("PO7760"))
        Assert.False(Noms.ContainsKey("PO7761"))
        ' The list joins in the supplier's name, expected as Vendor one for supplier 4.
        Assert.Equal("Vendor one", Noms("PO7760"))
    End Sub

End Class
