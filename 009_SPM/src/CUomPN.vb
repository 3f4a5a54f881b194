Imports SPM_Core.Module1
Imports TalvoVia

''' <summary>
''' Permet de connaitre les uom pour un pn donné
''' </summary>
''' <remarks></remarks>
Public Class CUomPN
    Private m_idRef As Integer
    Private m_datas As Dataset_Simple.DataTable1DataTable

    ''' <summary>
    ''' Units are loaded once here. UOMs returns this same table, so later server changes are not
    ''' seen.
    ''' </summary>
    Public Sub New(ByVal idRef As Integer)
        m_idRef = idRef
        m_datas = CTools.convertToDatasetSimple_Datatable(rs_PN.getListUOMs(m_idRef))
    End Sub

    Public ReadOnly Property UOMs() As Dataset_Simple.DataTable1DataTable
        Get
            Return m_datas
        End Get
    End Property
End Class
