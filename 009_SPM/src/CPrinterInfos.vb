' Abstract description of one printable document. A subclass supplies the report data, the
' template folder, the export file name, the title text and how send details are saved, while the
' base keeps the repair document given at construction. getDocumentTitle joins a localized header
' to the subclass title for the preview window.
Imports Microsoft.VisualBasic
Imports TalvoVia
Imports System.Web.Services.Protocols

Public MustInherit Class CPrinterInfos

    Private m_doc As IRepairDoc

    ''' <summary>
    ''' How a printed document was sent, kept (as the number) in the METHODE of its send records.
    ''' </summary>
    Public Enum METHODE_ENVOI
        BY_MAIL = 1
        BY_FAX = 2
        BY_SITA = 3
        AUTRE = 4
    End Enum

    Public MustOverride Function getDataset() As DataSet
    Public MustOverride Function getFolderName() As String
    Public MustOverride Function getExportName() As String
    Protected MustOverride Function getTitle() As String
    Public MustOverride Sub saveInfosEnvoi()



#Region " For preselection templates "

    ReadOnly Property Doc() As IRepairDoc
        Get
            Return m_doc
        End Get
    End Property

    Public Sub New(ByVal doc As IRepairDoc)
        Me.m_doc = doc
    End Sub


#End Region

    Public Function getDocumentTitle() As String
        Return GetLocalStr("Header_PrintWindowTitle") & getTitle()
    End Function

End Class
