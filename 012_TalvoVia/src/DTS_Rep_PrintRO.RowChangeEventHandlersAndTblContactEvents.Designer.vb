Option Strict Off
Option Explicit On

Partial Public Class DTS_Rep_PrintRO
    Inherits Global.System.Data.DataSet
    
    Public Delegate Sub TBLRowChangeEventHandler(ByVal sender As Object, ByVal e As TBLRowChangeEvent)
    
    Public Delegate Sub TBL_VCOORD_OUTLET_FOR_PRINTRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_VCOORD_OUTLET_FOR_PRINTRowChangeEvent)
    
    Public Delegate Sub TBL_InfoFacturationRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_InfoFacturationRowChangeEvent)
    
    Public Delegate Sub TBL_InfoLivraisonRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_InfoLivraisonRowChangeEvent)
    
    Public Delegate Sub TBL_VREP_LGN_PRINT_RORowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_VREP_LGN_PRINT_RORowChangeEvent)
    
    Public Delegate Sub TBL_REP_LGNCMDFOURRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_REP_LGNCMDFOURRowChangeEvent)
    
    Public Delegate Sub TBL_CONTACTRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_CONTACTRowChangeEvent)
    
    Public Delegate Sub TBL_REP_CMDFOURRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_REP_CMDFOURRowChangeEvent)
    
    Public Delegate Sub TBL_REP_INFOSTRANSITAIRERowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_REP_INFOSTRANSITAIRERowChangeEvent)
    
    Public Delegate Sub TBL_InfoRepairRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_InfoRepairRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class TBLRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TBLRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As TBLRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As TBLRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class TBL_CONTACTRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TBL_CONTACTRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As TBL_CONTACTRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As TBL_CONTACTRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
