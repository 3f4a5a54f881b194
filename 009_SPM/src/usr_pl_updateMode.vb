Imports DRADEREX_Wizard
Public Class usr_pl_updateMode
    Inherits DRADEREX_Wizard.USR_Wizard

    ''' <summary>
    ''' The data object of either price list wizard (CWiz_PriceListObject or CWiz_importObject); both
    ''' carry Replace.
    ''' </summary>
    Private m_obj As Object

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Update mode"
        End Get
    End Property
    ''' <summary>
    ''' Replace is True only for the Replace option. Update is checked by default, so Replace starts
    ''' False.
    ''' </summary>
    Public Overrides Sub onGoNext()
        m_Obj.Replace = rb_replace.Checked
    End Sub

#Region "Step handlers"
    Private Sub usr_pl_updateMode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' onGoNext writes through m_obj, so Load must run first.
        m_obj = Process.DataObject
    End Sub

#End Region

End Class
