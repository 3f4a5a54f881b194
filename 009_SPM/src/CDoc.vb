' Holds the state flags of a document: whether it has changed, whether loading is in progress, and
' its open mode. The properties store and return values without any checks or side effects.
Imports SPM_Core

Public Class CDoc
    Private m_changement As Boolean
    Private m_chargementEnCours As Boolean
    Private m_modeOuverture As SPM_Core.Module1.ModeOuverture
    Private m_etatDocument As EEtatDocument

    ''' <summary>
    ''' Stored exactly as callers set it; this class never resets it on its own.
    ''' </summary>
    Public Property Changement() As Boolean
        Get
            Return m_changement
        End Get

        Set(ByVal Value As Boolean)
            m_changement = Value
        End Set
    End Property

    Public Property ChargementEnCours() As Boolean
        Get
            Return m_chargementEnCours
        End Get

        Set(ByVal Value As Boolean)
            m_chargementEnCours = Value
        End Set
    End Property

    Public Property ModeOuverture() As SPM_Core.Module1.ModeOuverture
        Get
            Return m_modeOuverture
        End Get

        Set(ByVal Value As SPM_Core.Module1.ModeOuverture)
            m_modeOuverture = Value
        End Set
    End Property

End Class
