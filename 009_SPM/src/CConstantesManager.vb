' Lazily builds one shared instance which, when constructed, loads a DataSet of named constants
' through SPM_Core.Module1.rs_Cache.loadConst. Each row's VALEUR is copied into a typed field
' chosen by its NOM, and the read-only properties return those fields. Loading happens only once
' per process, because getInstance keeps the instance, so later changes to the table are not seen.
' If any row cannot be mapped or converted, the constructor throws and m_instance stays Nothing,
' so the next getInstance call tries the whole load again. Constants that have no row keep their
' default of 0, False or Nothing.
Imports SPM_Core

Public Class CConstantesManager


    ''' <summary>
    ''' Set only by getInstance, and only after the constructor has finished loading without error.
    ''' </summary>
    Private Shared m_instance As CConstantesManager
    ''' <summary>
    ''' The raw constants DataSet is kept after load, but only its first table is read, in
    ''' createConst.
    ''' </summary>
    Private m_dts As DataSet
    Private m_BINNUMBER_NbToComputeUsedField As String
    Private m_REPAIR_idVendorCatToBeRepairShop As String
    Private m_Receipt_Type_idPurchase As Integer
    Private m_Receipt_Type_idRepairOrder As Integer
    Private m_Receipt_Type_idRepairReq As Integer
    Private m_Receipt_Type_idWorkOrder As Integer
    Private m_Delivery_Type_idSale As Integer
    Private m_Delivery_Type_idRepairOrder As Integer
    Private m_Delivery_Type_idRepairReq As Integer
    Private m_delivery_type_idWorkOrder As Integer
    Private m_Repair_idDefaultCond As Integer
    Private m_Quotation_checkOtherQtnUsingSameParts As Boolean
    Private m_SPM_Distribution As Integer
    Private m_quotation_periodeValiditeDefaut As Integer
    Private m_quotation_periodeValiditeMax As Integer


    'Constantes for ExcClient
    Private m_ExcClient_FlatStock As Integer
    Private m_excClient_FlatVendor As Integer
    Private m_excClient_FlatCostVendor As Integer
    Private m_ExcClient_FlatCostStock As Integer
    Private m_Delivery_Type_idExcClient As Integer
    Private m_Receipt_Type_idExcClient As Integer
    Private m_Receipt_Type_idExcFour As Integer
    Private m_ExcFour_idDefaultReceivingCond As Integer
    Private m_ExcClient_idDefaultRepairType As Integer
    Private m_ExcClient_idDefaultReturnLeadTime As Integer
    Private m_delivery_Type_idExcFour As Integer

    Private m_startDate As Integer


    Private Sub New()
        load()
    End Sub

    ''' <summary>
    ''' Creates the instance on first use, which runs load; every later call returns that same
    ''' instance without reloading.
    ''' </summary>
    Public Shared Function getInstance() As CConstantesManager
        If m_instance Is Nothing Then
            m_instance = New CConstantesManager
        End If
        Return m_instance
    End Function


    ''' <summary>
    ''' Fixed in code rather than read from the table: an opaque colour with red, green and blue all
    ''' at 245, a light grey.
    ''' </summary>
    Public ReadOnly Property Grid_ReadonlyColor() As System.Drawing.Color
        Get
            Return Drawing.Color.FromArgb(255, 245, 245, 245)
        End Get
    End Property

    ReadOnly Property Quotation_PeriodeValiditeDefaut() As Integer
        Get
            Return m_quotation_periodeValiditeDefaut
        End Get
    End Property

    ReadOnly Property Quotation_PeriodeValiditeMax() As Integer
        Get
            Return m_quotation_periodeValiditeMax
        End Get
    End Property

    ''' <summary>
    ''' Maps the stored integer 1, 2 or 3 to the enum. Any other value throws on every read,
    ''' including the default 0 left when the table has no SPM_Distribution row.
    ''' </summary>
    ReadOnly Property SPM_Distribution() As TalvoVia.eSPM_Distribution
        Get
            Select Case m_SPM_Distribution
                Case 1
                    Return TalvoVia.eSPM_Distribution.FreeOnline
                Case 2
                    Return TalvoVia.eSPM_Distribution.SPM_Client
                Case 3
                    Return TalvoVia.eSPM_Distribution.SPM_Server
                Case Else
                    Throw New Exception("CConstantesManager.SPM_Distribution : type de distribution '" & m_SPM_Distribution & "' inconnue")
            End Select
        End Get
    End Property

    ReadOnly Property Quotation_checkOtherQtnUsingSameParts() As Boolean
        Get
            Return m_Quotation_checkOtherQtnUsingSameParts
        End Get
    End Property

    ''' <summary>
    ''' Hard-coded and not read from the constants table.
    ''' </summary>
    ReadOnly Property IntervalServerChecker() As Integer
        Get
            Return 300000
        End Get
    End Property


    ReadOnly Property Receipt_Type_idWorkOrder() As Integer
        Get
            Return m_Receipt_Type_idWorkOrder
        End Get
    End Property

    ReadOnly Property Delivery_Type_idWorkOrder() As Integer
        Get
            Return m_delivery_type_idWorkOrder
        End Get
    End Property

    ReadOnly Property StartDate() As Integer
        Get
            Return m_startDate
        End Get
    End Property

    ReadOnly Property Delivery_Type_idExcFour() As Integer
        Get
            Return m_delivery_Type_idExcFour
        End Get
    End Property

    ReadOnly Property ExcClient_idDefaultReturnLeadTime() As Integer
        Get
            Return m_ExcClient_idDefaultReturnLeadTime
        End Get
    End Property

    ReadOnly Property ExcClient_idDefaultRepairType() As Integer
        Get
            Return m_ExcClient_idDefaultRepairType
        End Get
    End Property


    ReadOnly Property ExcFour_idDefaultReceivingCond() As Integer
        Get
            Return m_ExcFour_idDefaultReceivingCond
        End Get
    End Property

    ''' <summary>
    ''' Fetched through GetLocalStr on each read, so it follows the current localisation instead of
    ''' the constants table.
    ''' </summary>
    ReadOnly Property PrintWindowTitle() As String
        Get
            Return GetLocalStr("Header_PrintWindowTitle")
        End Get
    End Property

    ReadOnly Property Receipt_Type_idExcFour() As Integer
        Get
            Return m_Receipt_Type_idExcFour
        End Get
    End Property
    ReadOnly Property Receipt_Type_idExcClient() As Integer
        Get
            Return m_Receipt_Type_idExcClient
        End Get
    End Property
    ReadOnly Property Delivery_Type_idExcClient() As Integer
        Get
            Return m_Delivery_Type_idExcClient
        End Get
    End Property

    ReadOnly Property ExcClient_FlatStock() As Integer
        Get
            Return m_ExcClient_FlatStock
        End Get
    End Property

    ReadOnly Property ExcClient_FlatVendor() As Integer
        Get
            Return m_excClient_FlatVendor
        End Get
    End Property

    ReadOnly Property ExcClient_FlatCostVendor() As Integer
        Get
            Return m_excClient_FlatCostVendor
        End Get
    End Property


    ReadOnly Property ExcClient_FlatCostStock() As Integer
        Get
            Return m_ExcClient_FlatCostStock
        End Get
    End Property

    ReadOnly Property Repair_idDefaultCond() As Integer
        Get
            Return m_Repair_idDefaultCond
        End Get
    End Property

    ReadOnly Property Delivery_Type_idRepairReq() As Integer
        Get
            Return m_Delivery_Type_idRepairReq
        End Get
    End Property
    ReadOnly Property Delivery_Type_idSale() As Integer
        Get
            Return m_Delivery_Type_idSale
        End Get
    End Property
    ReadOnly Property Delivery_Type_idRepairOrder() As Integer
        Get
            Return m_Delivery_Type_idRepairOrder
        End Get
    End Property

    ReadOnly Property Receipt_Type_idPurchase() As Integer
        Get
            Return m_Receipt_Type_idPurchase
        End Get
    End Property

    ReadOnly Property Receipt_Type_idRepairReq() As Integer
        Get
            Return m_Receipt_Type_idRepairReq
        End Get
    End Property

    ReadOnly Property Receipt_Type_idRepairOrder() As Integer
        Get
            Return m_Receipt_Type_idRepairOrder
        End Get
    End Property

    ''' <summary>
    ''' Filled from the row named BINNUMBER_NbMaxToComputeUsedField. It stays a string because no
    ''' conversion is applied.
    ''' </summary>
    ReadOnly Property BINNUMBER_NbToComputeUsedField() As String
        Get
            Return m_BINNUMBER_NbToComputeUsedField
        End Get
    End Property

    ReadOnly Property REPAIR_idVendorCatToBeRepairShop() As String
        Get
            Return m_REPAIR_idVendorCatToBeRepairShop
        End Get
    End Property

    ''' <summary>
    ''' createConst must run after m_dts is assigned, because it enumerates m_dts.Tables(0).
    ''' </summary>
    Private Sub load()
        m_dts = SPM_Core.Module1.rs_Cache.loadConst()
        createConst()
    End Sub
    ''' <summary>
    ''' Walks the rows in order and matches NOM against fixed names. If a name appears twice, the
    ''' later row overwrites the earlier value. Several rows are stored under a field whose name
    ''' differs: Receipt_Type_idRepair goes to m_Receipt_Type_idRepairReq, Delivery_Type_idRepair to
    ''' m_Delivery_Type_idRepairOrder, ExcClient_defaultReturnLeadTime to
    ''' m_ExcClient_idDefaultReturnLeadTime, and each ExcClientType_Flat* row to the matching
    ''' m_ExcClient_Flat* field.
    ''' </summary>
    Private Sub createConst()
        Dim i As System.Collections.IEnumerator
        Dim row As DataRow
        Dim wVal As String
        Dim wName As String
        Try
            i = m_dts.Tables(0).Rows.GetEnumerator

            While i.MoveNext
                row = CType(i.Current, DataRow)
                ' VALEUR is read as a string. Assigning it to an Integer field converts it
                ' implicitly, so "12" becomes 12, while a non-numeric text throws and aborts the
                ' whole load.
                wVal = row("VALEUR")
                wName = row("NOM").ToString

                If wName = "BINNUMBER_NbMaxToComputeUsedField" Then
                    m_BINNUMBER_NbToComputeUsedField = wVal
                ElseIf wName = "REPAIR_idVendorCatToBeRepairShop" Then
                    m_REPAIR_idVendorCatToBeRepairShop = wVal
                ElseIf wName = "Receipt_Type_idPurchase" Then
                    m_Receipt_Type_idPurchase = wVal
                ElseIf wName = "Receipt_Type_idRepair" Then
                    m_Receipt_Type_idRepairReq = wVal
                ElseIf wName = "Delivery_Type_idSale" Then
                    m_Delivery_Type_idSale = wVal
                ElseIf wName = "Delivery_Type_idRepair" Then
                    m_Delivery_Type_idRepairOrder = wVal
                ElseIf wName = "Receipt_Type_idRepairOrder" Then
                    m_Receipt_Type_idRepairOrder = wVal
                ElseIf wName = "Delivery_Type_idRepairReq" Then
                    m_Delivery_Type_idRepairReq = wVal
                ElseIf wName = "Repair_idDefaultCond" Then
                    m_Repair_idDefaultCond = wVal
                ElseIf wName = "ExcClientType_FlatStock" Then
                    m_ExcClient_FlatStock = wVal
                ElseIf wName = "ExcClientType_FlatVendor" Then
                    m_excClient_FlatVendor = wVal
                ElseIf wName = "ExcClientType_FlatCostStock" Then
                    m_ExcClient_FlatCostStock = wVal
                ElseIf wName = "ExcClientType_FlatCostVendor" Then
                    m_excClient_FlatCostVendor = wVal
                ElseIf wName = "Delivery_Type_idExcClient" Then
                    m_Delivery_Type_idExcClient = wVal
                ElseIf wName = "Receipt_Type_idExcClient" Then
                    m_Receipt_Type_idExcClient = wVal
                ElseIf wName = "Receipt_Type_idExcFour" Then
                    m_Receipt_Type_idExcFour = wVal
                ElseIf wName = "ExcFour_idDefaultReceivingCond" Then
                    m_ExcFour_idDefaultReceivingCond = wVal
                ElseIf wName = "ExcClient_idDefaultRepairType" Then
                    m_ExcClient_idDefaultRepairType = wVal
                ElseIf wName = "ExcClient_defaultReturnLeadTime" Then
                    m_ExcClient_idDefaultReturnLeadTime = wVal
                ElseIf wName = "Delivery_Type_idExcFour" Then
                    m_delivery_Type_idExcFour = wVal
                ElseIf wName = "StartDate" Then
                    m_startDate = wVal
                ElseIf wName = "Delivery_Type_idWorkOrder" Then
                    m_delivery_type_idWorkOrder = wVal
                ElseIf wName = "Receipt_Type_idWorkOrder" Then
                    m_Receipt_Type_idWorkOrder = wVal
                ElseIf wName = "Quotation_checkOtherQtnUsingSameParts" Then
                    ' Any value whose number is greater than zero counts as True, so "1" or "0.5"
                    ' gives True and "0" or "-1" gives False.
                    m_Quotation_checkOtherQtnUsingSameParts = CDbl(wVal) > 0
                ElseIf wName = "SPM_Distribution" Then
                    m_SPM_Distribution = wVal
                ElseIf wName = "Quotation_PeriodeValiditeDefaut" Then
                    m_quotation_periodeValiditeDefaut = wVal
                ElseIf wName = "Quotation_PeriodeValiditeMax" Then
                    m_quotation_periodeValiditeMax = wVal
                Else
                    ' Every NOM must be known, so adding a row to the table without adding a
                    ' branch here makes construction fail.
                    Throw New Exception("CConstantesManager.createConst : constante '" & row("NOM") & "' non gérée")
                End If

            End While
        Finally
            ' Runs even when a branch above throws, and disposes the enumerator only if it
            ' supports IDisposable; the exception still propagates.
            If Not i Is Nothing AndAlso TypeOf (i) Is IDisposable Then CType(i, IDisposable).Dispose
        End Try
    End Sub


End Class
