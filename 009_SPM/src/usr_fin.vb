''' <summary>
''' Final wizard page titled "Importation report"; EnterFromNext binds the import data object's
''' Result to bind.
''' </summary>
Public Class usr_fin

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Importation report"
        End Get
    End Property

    Public Overrides Sub EnterFromNext()
        bind.DataSource = CType(m_process.DataObject, CWiz_importObject).Result
    End Sub
End Class
