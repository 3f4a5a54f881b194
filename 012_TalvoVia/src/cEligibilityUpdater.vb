' Recomputes customer-order eligibility through stored procedures: set by hand for one order line,
' recalculated for one order, or recalculated for every order with stock reserved against a
' receipt.
Imports DRADEREX_DBTools
Public Class CEligibilityUpdater

  Public Shared Sub updateEligibilityFromIDLgncmdclient(ByVal dba As CDBAccess, ByVal idlgncmdclient As Integer, ByVal eligible As Boolean)
    ' The Boolean is concatenated in its text form, True or False.
    Dim query As String = "exec UPDATE_ELIGIBILITE_MANUAL " & idlgncmdclient & ", " & eligible
    dba.executeRequeteAction(query, -1)
  End Sub

  Public Shared Sub updateEligibility(ByVal dba As CDBAccess, ByVal idcmdclient As Integer)
    Dim query As String = "exec UPDATE_ELIGIBILITE " & idcmdclient
    dba.executeRequeteAction(query, -1)
  End Sub

  Public Shared Sub updateEligibilityFromIDRECE(ByVal dba As CDBAccess, ByVal idRece As Integer)
    ' The null filter drops receipt lines without a reservation tied to a customer order line.
    Dim query As String = "select lgncmdclient.idcmdclient from lgne" & _
    " left join RESESTOCK on RESESTOCK.IDLGNE = lgne.IDLGNE" & _
    " left join LGNCMDCLIENT on LGNCMDCLIENT.IDLGNCMDCLIENT = RESESTOCK.IDLGNCMDCLIENT" & _
    " where idRece = " & idRece & " And Not LGNCMDCLIENT.IDCMDCLIENT Is null"
    Dim ds As DataSet = dba.executeRequeteSelect(query, -1)
    ' Deduplicates orders, so rows 42, 42, 7 trigger two recalculations, not three.
    Dim orders As New HashSet(Of Integer)

    For Each row As DataRow In ds.Tables(0).Rows
      orders.Add(CInt(row("idcmdclient")))
    Next

    For Each idcmdclient As Integer In orders
      updateEligibility(dba, idcmdclient)
    Next

  End Sub


End Class
