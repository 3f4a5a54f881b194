' Binds a DataSet to the binder's BindingSource in one of two ways. SetDataSource stores the
' DataSet and calls the subclass's setDataSourceInternal, and reinit passes the result of
' getDataSource back into SetDataSource. CDataSourceStandard binds the DataSet as it is and has no
' row helper. CDataSourceListe adds the integer filter column and two marker rows, rebuilds the
' grid columns, and removes the column and rows again in getDataSource.
Imports System
Imports System.Data
Imports System.Linq
Imports System.Xml.Linq
Imports System.Windows.Forms
Imports System.Collections.Generic

Public MustInherit Class CDataSourceBase

    Protected m_dts As DataSet
    Protected m_gb As CGridBinder2

    Public Sub SetDataSource(dts As DataSet)
        m_dts = dts
        setDataSourceInternal()
    End Sub

    Public Sub New(gb As CGridBinder2)
        m_gb = gb
    End Sub

    'recharge virtuellement, la source de données:
    'toutes les modifications non enregistres sont perdues.
    Public Sub reinit()
        ' In the list variant, getDataSource strips the filter column and marker rows and returns
        ' a copy, so rebinding adds them afresh to that copy.
        SetDataSource(getDataSource())
    End Sub

    Protected MustOverride Sub setDataSourceInternal()
    Public MustOverride Function getDataSource() As DataSet

#Region "RowManager"
    Public MustOverride ReadOnly Property Row As CRow
#End Region
End Class

#If MYSPREAD <> 1 Then
Public Class CDataSourceListe
    Inherits CDataSourceBase

    Private m_row As CRow

    Private m_column As CColumn

    Public Sub New(gb As CGridBinder2)
        MyBase.New(gb)
        m_row = New CRow(m_gb)
        m_column = New CColumn(m_gb)
    End Sub

    Public Overrides Function getDataSource() As DataSet
        ' The extra column and rows are removed from the bound DataSet itself before it is copied,
        ' so the copy carries only the caller's data.
        m_dts.Tables(0).Columns.Remove(m_column.ColFiltre)
        m_dts.Tables(0).Rows.Remove(m_row.RowPrincipale)
        m_dts.Tables(0).Rows.Remove(m_row.RowSecondaire)
        Return m_dts.Copy()
    End Function

    Protected Overrides Sub setDataSourceInternal()
        Dim AddColFiltre As Boolean = True
        m_gb.ColumnManager.delCols()
        ' If the previously bound DataSet already had the filter column, the new DataSet gets it
        ' before binding, so the first addCols already sees it; otherwise it is added only after
        ' that first addCols.
        If Not m_gb.Bind.DataSource Is Nothing Then
            If CType(m_gb.Bind.DataSource, DataSet).Tables(0).Columns.Contains(CConst.colFiltre) Then
                m_column.addColumns(m_dts)
                AddColFiltre = False
            End If
        End If

        m_gb.Bind.DataMember = m_dts.Tables(0).TableName
        m_gb.Bind.DataSource = m_dts

        m_gb.ColumnManager.addCols()

        If AddColFiltre Then
            m_column.addColumns(m_dts)
        End If

        m_row.addRows(m_dts)

        ' The columns are rebuilt a second time now that the filter column and marker rows exist.
        m_gb.ColumnManager.addCols()
    End Sub

    Public Overrides ReadOnly Property Row As CRow
        Get
            Return m_row
        End Get
    End Property
End Class
#End If

Public Class CDataSourceStandard
    Inherits CDataSourceBase

    Public Sub New(gb As CGridBinder2)
        MyBase.New(gb)
    End Sub

    Public Overrides Function getDataSource() As DataSet
        Return m_dts
    End Function

    Protected Overrides Sub setDataSourceInternal()
        m_gb.Bind.DataMember = m_dts.Tables(0).TableName
        m_gb.Bind.DataSource = m_dts
        m_gb.ColumnManager.addCols()
    End Sub

    Public Overrides ReadOnly Property Row As CRow
        Get
            ' Returns Nothing because this variant adds no marker rows; Row is dereferenced only
            ' through the list strategy's filter manager.
            Return Nothing
        End Get
    End Property
End Class
