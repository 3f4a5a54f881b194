''' <summary>
''' Holds a template string and an optional edit template string. isEditTemplate reports whether the
''' edit template is set, so it is false when editDt is omitted from the constructor or when Nothing
''' is later assigned through EditTemplate.
''' </summary>
Public Class CSpecialTemplate
    Private m_template As String
    Private m_editTemplate As String
    Sub New(ByVal dt As String, Optional ByVal editDt As String = Nothing)
        m_template = dt
        m_editTemplate = editDt
    End Sub

    Public ReadOnly Property isEditTemplate
        Get
            Return Not m_editTemplate Is Nothing
        End Get
    End Property

    Property Template() As String
        Get
            Return m_template
        End Get
        Set(ByVal value As String)
            m_template = value
        End Set
    End Property

    Property EditTemplate() As String
        Get
            Return m_editTemplate
        End Get
        Set(ByVal value As String)
            m_editTemplate = value
        End Set
    End Property

End Class
