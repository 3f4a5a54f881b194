' Bundles the user ID, text translator and grid descriptor loader/saver passed to the constructor
' and exposes them read-only, so grid code receives all three through one object.
Imports PeldeRex
Public Class CWPFGridConfig


    ''' <summary>
    ''' Accéder au translateur pour avoir les mots en français, en anglais, ...
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property TextTranslator() As ITextTranslator
        Get
            Return m_TextTranslator
        End Get
    End Property

    Public ReadOnly Property Loader() As ICAllGridDescriptorLoaderSaver
        Get
            Return m_loader
        End Get
    End Property

    Public ReadOnly Property IDUser As Integer
        Get
            Return m_idUser
        End Get
    End Property

    Private m_TextTranslator As ITextTranslator
    Private m_loader As ICAllGridDescriptorLoaderSaver
    ''' <summary>
    ''' All three fields are assigned only in the constructor and never change afterwards.
    ''' </summary>
    Private m_idUser As Integer

    Public Sub New(ByVal idUser As Integer, ByVal tt As ITextTranslator, _
                   ByVal loader As ICAllGridDescriptorLoaderSaver)
        m_idUser = idUser
        m_TextTranslator = tt
        m_loader = loader
    End Sub
End Class
