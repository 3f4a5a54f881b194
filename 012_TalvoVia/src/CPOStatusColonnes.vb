''' <summary>
''' Stores a set of boolean flags per third-party id in the POStatusOptions table and reads them
''' back. load turns the single row for an id into a new instance, and save checks whether a row
''' already exists for m_idTiers and then routes to saveNew (insert) or SaveModify (update). Every
''' database step opens the shared connection, runs one statement and closes it again, so no
''' connection stays open between calls.
''' </summary>
<Serializable()> Public Class CPOStatusColonnes

    ''' <summary>
    ''' Key that matches the idTiers column; it is 0 in a newly constructed instance.
    ''' </summary>
    Public m_idTiers As Integer
    Public m_item As Boolean
    Public m_cond As Boolean
    Public m_sn As Boolean
    Public m_currency As Boolean
    Public m_unitPrice As Boolean
    Public m_extSellPrice As Boolean
    Public m_invoice As Boolean
    Public m_paiementRcvd As Boolean
    Public m_hazMat As Boolean
    Public m_dropShip As Boolean
    Public m_finalDest As Boolean
    Public m_requisition As Boolean
    Public m_PO As Boolean
    ''' <summary>
    ''' Maps to the VendorCode column, not a SupplierCode column, in load, update and insert alike.
    ''' </summary>
    Public m_SupplierCode As Boolean
    Public m_ManufacturerCode As Boolean
    Public m_DNNumdoc As Boolean

    ''' <summary>
    ''' Database helper shared by all methods of the instance; it is marked to be skipped when the
    ''' object is serialized.
    ''' </summary>
    <NonSerialized()> private dbAccess As New DRADEREX_DBTools.CDBAccess()

    ''' <summary>
    ''' Builds and returns a new object instead of filling the current one. With no matching row,
    ''' the result has every flag False and m_idTiers 0, not the requested id. With more than one
    ''' row, it throws.
    ''' </summary>
    public function load(idTiersClient as Integer) as CPOStatusColonnes

        dim req as string = "select * from POStatusOptions where idTiers = " & idTiersClient & ""

        dim ds as DataSet

        ' The connection is closed before the rows are read; this works because a DataSet holds
        ' its data after the connection is closed.
        dbAccess.openBase()
        ds = dbAccess.executeRequeteSelect(req, -1)
        dbAccess.closeBase()

        if ds.Tables(0).Rows.count = 0 then
            return new CPOStatusColonnes()
        elseif ds.Tables(0).Rows.count > 1 Then
            throw new Exception("CPOStatusColonnes.load : resultat de la requete > 1 enregistrement : impossible.")
        else
            dim Colonnes As New CPOStatusColonnes()

            with ds.Tables(0).Rows(0)
                ' Each Item returns Object, and VB converts it implicitly to Integer or Boolean,
                ' so a DBNull value in any column raises a cast exception here.
                Colonnes.m_idTiers = .Item("idTiers")
                Colonnes.m_cond = .Item("cond")
                Colonnes.m_currency = .Item("currency")
                Colonnes.m_dropShip = .Item("dropShip")
                Colonnes.m_extSellPrice = .Item("extSellPrice")
                Colonnes.m_finalDest = .Item("finalDest")
                Colonnes.m_hazMat = .Item("hazMat")
                Colonnes.m_invoice = .Item("invoice")
                Colonnes.m_paiementRcvd = .Item("paiementRcvd")
                Colonnes.m_item = .Item("item")
                Colonnes.m_PO = .Item("PO")
                Colonnes.m_requisition = .Item("requisition")
                Colonnes.m_sn = .Item("sn")
                Colonnes.m_unitPrice = .Item("unitPrice")
                Colonnes.m_ManufacturerCode = .Item("ManufacturerCode")
                Colonnes.m_DNNumdoc = .Item("DNNumdoc")
                Colonnes.m_SupplierCode = .item("VendorCode")


            end with

            return Colonnes

        end if


    End function

    private sub SaveModify(colonnes as CPOStatusColonnes)

        ' Convert.ToSingle turns True into 1 and False into 0, so each flag is written as a
        ' numeric literal. If no row has this idtiers, the update changes nothing.
        dim req as string = "update POStatusOptions set cond = " & Convert.ToSingle(colonnes.m_cond) & ", currency = " & Convert.ToSingle(colonnes.m_currency) & ", dropShip = " & Convert.ToSingle(colonnes.m_dropShip) & ", extSellPrice = " & Convert.ToSingle(colonnes.m_extSellPrice) & ", finalDest = " & Convert.ToSingle(colonnes.m_finalDest) & ", hazMat = " & Convert.ToSingle(colonnes.m_hazMat) & ", invoice = " & Convert.ToSingle(colonnes.m_invoice) & ", paiementRcvd = " & Convert.ToSingle(colonnes.m_paiementRcvd) & ", item = " & Convert.ToSingle(colonnes.m_item) & ", PO = " & Convert.ToSingle(colonnes.m_PO) & ", requisition = " & Convert.ToSingle(colonnes.m_requisition) & ", sn = " & Convert.ToSingle(colonnes.m_sn) & ", unitPrice = " & Convert.ToSingle(colonnes.m_unitPrice) & ", vendorCode = " & Convert.ToSingle(colonnes.m_SupplierCode) & ", " & "manufacturerCode = " & Convert.ToSingle(colonnes.m_ManufacturerCode) & ", dnNumdoc = " & Convert.ToSingle(colonnes.m_DNNumdoc) & " where idtiers = " & colonnes.m_idTiers & ""

        dbAccess.openBase()
        dbAccess.executeRequeteAction(req, -1)
        dbAccess.closeBase()

    End Sub

    Private Sub saveNew(colonnes As CPOStatusColonnes)

        ' Values must follow the column list's order. Here dnNumdoc comes before manufacturerCode,
        ' which differs from the order in SaveModify.
        dim req as string = "insert into POStatusOptions (idtiers, cond, currency, dropShip, extSellPrice, finalDest, hazMat, invoice, paiementRcvd, item, PO, requisition, sn, unitPrice, vendorCode,dnNumdoc, manufacturerCode) values (" & colonnes.m_idTiers & ", " & Convert.ToSingle(colonnes.m_cond) & ", " & Convert.ToSingle(colonnes.m_currency) & ", " & Convert.ToSingle(colonnes.m_dropShip) & ", " & Convert.ToSingle(colonnes.m_extSellPrice) & ", " & Convert.ToSingle(colonnes.m_finalDest) & ", " & Convert.ToSingle(colonnes.m_hazMat) & ", " & Convert.ToSingle(colonnes.m_invoice) & ", " & Convert.ToSingle(colonnes.m_paiementRcvd) & ", " & Convert.ToSingle(colonnes.m_item) & ", " & Convert.ToSingle(colonnes.m_PO) & ", " & Convert.ToSingle(colonnes.m_requisition) & ", " & Convert.ToSingle(colonnes.m_sn) & ", " & Convert.ToSingle(colonnes.m_unitPrice) & ", " & Convert.ToSingle(colonnes.m_SupplierCode) & ", " & Convert.ToSingle(colonnes.m_DNNumdoc) & ", " & Convert.ToSingle(colonnes.m_ManufacturerCode) & ") "

        dbAccess.openBase()
        ' The single insert runs inside a transaction. On any exception it rolls back, and the
        ' exception is not rethrown, so save returns normally either way.
        dbAccess.transaction = dbAccess.connection.BeginTransaction

        try
            dbAccess.executeRequeteAction(req, -1)
            dbAccess.transaction.Commit()
        Catch oerr As Exception
            dbAccess.transaction.Rollback()
        Finally
            dbAccess.closeBase()
        End Try

    End Sub

    ''' <summary>
    ''' Whether to insert or update depends on the result of executeRequeteSelectUnique for this
    ''' m_idTiers, which is read as a Boolean and closed before the write opens its own connection.
    ''' </summary>
    Public Function save(colonnes as CPOStatusColonnes) as Integer

        Dim req As String = "select * from POStatusOptions where idTiers = " & colonnes.m_idTiers & ""
        Dim bExist As Boolean

        dbAccess.openBase()
        bExist = dbAccess.executeRequeteSelectUnique(req, -1)
        dbAccess.closeBase()

        If bExist = False Then
            saveNew(colonnes)
        Else
            SaveModify(colonnes)
        End If

    End Function

End Class
