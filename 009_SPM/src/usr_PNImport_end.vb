''' <summary>
''' Final wizard step: when entered, binds its data source to the shared import object's end result,
''' resultat_fin.
''' </summary>
Public Class usr_PNImport_end
    Inherits AMS_Wizard.USR_Wizard

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "PN Importation report"
        End Get
    End Property

    Public Overrides Sub EnterFromNext()
        Me.bind.DataSource = CType(m_process.DataObject, CWiz_importObject_PNImport).resultat_fin
    End Sub
End Class
