' Base strategy that owns the data source object, created through getDataSourceInstance inside the
' base constructor. Because that runs before a derived constructor's body, an override can rely
' only on m_gb.
Imports System.Data
Imports System.Windows.Forms
Public MustInherit Class CGridBinder2Strategy

    Protected m_gb As CGridBinder2
    Protected m_dataSource As CDataSourceBase

    Public MustOverride Function getDataSourceInstance() As CDataSourceBase

    Public Sub New(gb As CGridBinder2)
        m_gb = gb
        m_dataSource = getDataSourceInstance()
    End Sub

    Public Overridable Sub setDataSource(dts As DataSet)
        m_dataSource.SetDataSource(dts)
    End Sub

    Public ReadOnly Property DataSource As CDataSourceBase
        Get
            Return m_dataSource
        End Get
    End Property

End Class
