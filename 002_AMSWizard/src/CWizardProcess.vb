''' <summary>
''' One wizard: its pages in the order addStep receives them, the object they share (DataObject),
''' the caption and the picture FRM_Wiz shows above them. A process derives from this class and adds
''' its pages in its constructor.
''' </summary>
Public Class CWizardProcess

    Private m_dataObject As Object
    Private m_title As String
    Private m_image As Image
    Private m_steps As New List(Of USR_Wizard)
    Private m_inList As New List(Of Boolean)
    Friend m_wizForm As FRM_Wiz

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' dataObject: object shared by every page; title: caption of the
    ' wizard window; image: picture shown in its header.
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub New(ByVal dataObject As Object, ByVal title As String, ByVal image As Image)
        m_dataObject = dataObject
        m_title = title
        m_image = image
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' sub: DataObject (property(rw))
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Property DataObject() As Object
        Get
            Return m_dataObject
        End Get
        Set(value As Object)
            m_dataObject = value
        End Set
    End Property

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' sub: WizForm (property(r)) : the form showing this process, Nothing
    ' until FRM_Wiz.setWizardProcess receives it.
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public ReadOnly Property WizForm() As FRM_Wiz
        Get
            Return m_wizForm
        End Get
    End Property

    Friend ReadOnly Property Title() As String
        Get
            Return m_title
        End Get
    End Property

    Friend ReadOnly Property Image() As Image
        Get
            Return m_image
        End Get
    End Property

    Friend ReadOnly Property Steps() As List(Of USR_Wizard)
        Get
            Return m_steps
        End Get
    End Property

    Friend ReadOnly Property InList() As List(Of Boolean)
        Get
            Return m_inList
        End Get
    End Property

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Adds a page after the others. With showInList False the page is
    ' still shown in its turn but its LeftName is not listed on the left.
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Protected Sub addStep(ByVal page As USR_Wizard, ByVal showInList As Boolean)
        page.Process = Me
        m_steps.Add(page)
        m_inList.Add(showInList)
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Goes back nbSteps pages at once; the page reached is entered from
    ' the back button.
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub MovePrevious(ByVal nbSteps As Integer)
        m_wizForm.goBack(nbSteps)
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Text shown when a page fails while the wizard moves.
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Overridable Function getErrorText(ByVal ex As System.Exception) As String
        Return ex.Message
    End Function

End Class
