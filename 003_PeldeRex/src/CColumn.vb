' Adds an integer filter column, named by CConst.colFiltre, to a DataSet's first table and keeps a
' reference to it so CDataSourceListe can remove it later.
Imports System.Data
Imports System.Windows.Forms
#If MYSPREAD <> 1 Then
'manip le dataset et le grid

Public Class CColumn

    Private m_column As DataColumn
    Private m_gb As CGridBinder2

    Public Sub New(gb As CGridBinder2)
        m_gb = gb
    End Sub

    Public Sub addColumns(dts As DataSet)
        m_column = New DataColumn(CConst.colFiltre, GetType(Integer))
        dts.Tables(0).Columns.Add(m_column)
    End Sub

    Public ReadOnly Property ColFiltre As DataColumn
        Get
            Return m_column
        End Get
    End Property
End Class
#End If
