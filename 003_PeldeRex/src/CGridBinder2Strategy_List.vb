' List-mode strategy: it uses CDataSourceListe and, after every setDataSource, calls
' CFiltreManager.init so the sorting, row heights and edit handler apply to the newly bound data.
Imports System
Imports System.Windows.Forms

Public Class CGridBinder2Strategy_List
    Inherits CGridBinder2Strategy

    Private WithEvents m_bind As BindingSource
    Private m_filtreManager As CFiltreManager

    Public Sub New(gb As CGridBinder2)
        MyBase.New(gb)
        ' This replaces the CDataSourceListe the base constructor already created through
        ' getDataSourceInstance.
        m_dataSource = New CDataSourceListe(m_gb)
        m_filtreManager = New CFiltreManager(m_gb)
        m_bind = m_gb.Bind
    End Sub

    Public Overrides Sub setDataSource(dts As System.Data.DataSet)
        m_dataSource.SetDataSource(dts)
        m_filtreManager.init()
    End Sub

    Public Overrides Function getDataSourceInstance() As PeldeRex.CDataSourceBase
        Return New CDataSourceListe(m_gb)
    End Function
End Class
