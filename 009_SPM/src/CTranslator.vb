' Provides the pieces a grid binder needs: a binder set up with the text and image translators,
' the current user and the personal data, and lazily created singletons. One singleton turns a
' cell value into a picture from the images resources. The other fills a row field from an ID.
' Each getInstance call creates the instance on first use and returns the same one afterwards.
Imports TalvoVia
Imports SPM_Core

Public Class CGridBinder2SPM
    Inherits PeldeRex.CGridBinder2

    Public Sub New(ByVal idspread As Integer, ByRef grid As DataGridView)
        MyBase.New(idspread, grid, CTranslator.getInstance(), CImageTranslator.getInstance(), SPM.User.IDUser, SPM_Core.Module1.rs_PersonnalData)

        Me.Icon = images.GetObject("bulb_16")
    End Sub

End Class

''' <summary>
''' The pictures shown in grid cells: for a column and a value, the image named
''' "column_value" in images, or none (a blank cell).
''' </summary>
Public Class CImageTranslator
    Implements PeldeRex.IImageTranslator

    Private Shared m_instance As CImageTranslator

    Private Sub New()
    End Sub

    Public Shared Function getInstance() As CImageTranslator
        If m_instance Is Nothing Then m_instance = New CImageTranslator
        Return m_instance
    End Function

    Public Function getImage(ByVal idSpread As Integer, ByVal ColumnName As String, ByVal value As Object, ByVal cell As DataGridViewCell) As Image Implements PeldeRex.IImageTranslator.getImage
        ' A missing resource set, or a Nothing or DBNull value, gives a blank cell with no lookup
        ' at all.
        If images Is Nothing OrElse value Is Nothing OrElse TypeOf value Is DBNull Then Return Nothing
        Try
            ' For column "STATUS" and value 2 the key is "STATUS_2". A resource that is not an
            ' Image becomes Nothing through TryCast.
            Return TryCast(images.GetObject(ColumnName & "_" & CStr(value)), Image)
        Catch ex As System.Resources.MissingManifestResourceException
            Return Nothing
        End Try
    End Function
End Class

Public Class CIDTranslator
    Implements PeldeRex.IIdTranslator

    Private Shared m_instance As CIDTranslator

    Private Sub New()
    End Sub

    Public Shared Function getInstance() As CIDTranslator

        If (m_instance Is Nothing) Then
            m_instance = New CIDTranslator
        End If

        getInstance = m_instance
    End Function

    ''' <summary>
    ''' Writes its result into the row rather than returning it. The function's return value is left
    ''' unset, so it gives Nothing.
    ''' </summary>
    Public Function getAssociatedField(ByVal colName As String, ByVal tag As String, ByVal targetCol As String, ByRef dtrow As DataRow) As String Implements PeldeRex.IIdTranslator.getAssociatedField
        Select Case tag
            Case "VENDOR"
                Try
                    Dim id As Integer
                    Dim ctiers As SPM_Core.CacheTools.Tiers.CCacheTiers
                    Dim sname As String

                    ' The cell value is converted to Integer here. A DBNull or non-numeric value
                    ' throws, and the empty Catch below swallows it, leaving the row unchanged.
                    id = dtrow(colName)

                    ctiers = SPM_Core.CacheTools.Tiers.CCacheTiers.GetInstance(SPM_Core.CacheTools.Tiers.CCacheTiers.typeReload.OnlyOnLoad, TalvoVia.RSCache.typeCacheTiers.Vendor)
                    sname = ""
                    Dim scode As String = ""

                    Call ctiers.SearchById(id, scode, sname)

                    ' If the vendor cache does not find the ID, sname stays empty and targetCol
                    ' keeps its earlier value.
                    If (sname <> "") Then
                        dtrow(targetCol) = sname
                    End If
                Catch ex As Exception
                End Try
            ' Only "VENDOR" is handled. Any other tag raises an exception to the caller.
            Case Else
                Throw New Exception("CIDTranslator.getAssocitedField : tag non géré.")
        End Select

    End Function

End Class
