' Singleton that maps a grid cell to an image resource path, chosen from the grid id, the column
' name and the cell value, and returns Nothing when the cell gets no image. Column names are
' compared in lower case, and idcriticite is tested before any grid id, so that rule applies to
' every grid.
Imports LorneNo

Public Class CGridImageTranslator
    Implements IImageTranslatorWPF

    ''' <summary>
    ''' The instance is created on the first call and reused afterwards, and the private constructor
    ''' stops other code from creating one.
    ''' </summary>
    Public Shared Function getInstance() As CGridImageTranslator
        If m_instance Is Nothing Then
            m_instance = New CGridImageTranslator
        End If
        Return m_instance
    End Function
    Private Sub New()

    End Sub
    Public Function getImage(idSpread As Integer, ColumnName As String, value As Object) As String Implements IImageTranslatorWPF.getImage
        If ColumnName.ToLower = "idcriticite" Then
            If TypeOf value Is DBNull Then
                Return Nothing
            End If
            Dim idcriticite As Int32 = CInt(value)
            ' Only the values 3 and 4 get an icon, so for example 2 or a database null yields
            ' Nothing.
            Select Case idcriticite
                Case 3
                    Return ("/SPM_WPF;component/_Images/lightning.png")
                Case 4
                    Return ("/SPM_WPF;component/_Images/lightningAOG.png")
                Case Else
                    Return Nothing

            End Select
        ElseIf idSpread = 2157 Or idSpread = 2158 Then
            If ColumnName.ToLower = "dangereux" Then
                If CInt(value) = True Then
                    Return "/SPM_WPF;component/_Images/caution_16.png"
                End If
            End If

        ElseIf idSpread = GridEnum.gridDiscrepanyManager Then
            ' A value of 1 picks the first icon and every other number the second.
            If ColumnName.ToLower = "ouverte" Then
                If CInt(value) = 1 Then
                    Return "/SPM_WPF;component/_Images/teachers_day_1_16.png"
                Else
                    Return "/SPM_WPF;component/_Images/teachers_day_2_16.png"
                End If
            ElseIf ColumnName.ToLower = "ouvertequal" Then
                If CBool(value) = False Then
                    Return "/SPM_WPF;component/_Images/star_16.png"
                End If
            End If
        End If

        Return Nothing

    End Function

    Private Shared m_instance As CGridImageTranslator
End Class
