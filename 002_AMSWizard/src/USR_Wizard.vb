''' <summary>
''' The hooks here do nothing by default, so a page that overrides none of them always allows Next.
''' </summary>
Public Class USR_Wizard

    ''' <summary>
    ''' Protected so derived pages can use the process directly. It stays Nothing until Process is
    ''' assigned.
    ''' </summary>
    Protected m_process As CWizardProcess

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' sub: Process (property(rw))                                        
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Property Process() As CWizardProcess
        Get
            Return Me.m_process
        End Get
        Set(value As CWizardProcess)
            Me.m_process = value
        End Set
    End Property

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' sub: LeftName (property(r))                                        
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Overridable ReadOnly Property LeftName() As String
        Get
            ' Empty by default; derived pages override it to supply their own value.
            Return ""
        End Get
    End Property

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' sub: Title (property(rw))                                 
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private m_title As String
    ''' <summary>
    ''' Title is Nothing, not an empty string, until assigned.
    ''' </summary>
    Public Property Title() As String
        Get
            Return m_title
        End Get
        Set(value As String)
            m_title = value
        End Set
    End Property

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' if"False-return" then dialog wont advance to the next page         
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Overridable Function AllowNext() As Boolean
        ' The base page never blocks advancing; a derived page overrides this to return False
        ' while its input is incomplete.
        Return True

    End Function

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' called before going to the "next" page.  
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Overridable Sub onGoNext()

    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' enter form the "next" button and we were previously at the back pag
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Overridable Sub EnterFromNext()

    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' called when we are entering this form from the back button.        
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Overridable Sub EnterFromBack()

    End Sub

End Class
