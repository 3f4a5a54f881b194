''' <summary>
''' Dialog for editing a condition text and a parts-base text. Callers set both properties before
''' showing it, because Load copies the stored fields into the text boxes, and the getters return
''' whatever the text boxes then hold.
''' </summary>
Public Class FRM_Cond

    Private m_Partsbase As String
    Private m_condition As String

    Public Property GetSetCondition() As String
        Get
            Return TBX_Condition.Text
        End Get
        Set(ByVal value As String)
            m_condition = value
        End Set
    End Property

    Public Property GetSetPartsBase() As String
        Get
            Return TBX_ILSPARTSBASE.Text
        End Get
        Set(ByVal value As String)
            m_Partsbase = value
        End Set
    End Property

    Private Sub FRM_Cond_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A value set after Load stays in the field and never reaches the text box.
        TBX_Condition.Text = m_condition
        TBX_ILSPARTSBASE.Text = m_Partsbase
    End Sub

    ''' <summary>
    ''' Builds the controls.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()

    End Sub

End Class
