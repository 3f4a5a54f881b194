' Standard-mode strategy whose data source binds the DataSet directly, without marker rows or
' filtering.
Imports System.Windows.Forms
Public Class CGridBinder2Strategy_Standard
    Inherits CGridBinder2Strategy

    Public Sub New(gb As CGridBinder2)
        MyBase.New(gb)
    End Sub

    Public Overrides Function getDataSourceInstance() As PeldeRex.CDataSourceBase
        Return New CDataSourceStandard(m_gb)
    End Function

End Class
