Imports System.Data

''' <summary> Un bloc d'action a undoer, contient une copie du dataset avant action </summary>
Public Class CUndoAction
    Private m_name As String
    ''' <summary>
    ''' Stays Nothing with the name-only constructor until Data is set.
    ''' </summary>
    Private m_data As DataSet

    ''' <summary> Enregistre une action </summary>
    ''' <param name="name">Un nom corespondant a l'action</param>
    ''' <param name="data">Un dataset a sauvegarder</param>
    Public Sub New(ByVal name As String, ByVal data As DataSet)
        m_name = name
        m_data = data
    End Sub

    ''' <summary> Enregistre une action </summary>
    ''' <param name="name">Un nom corespondant a l'action</param>
    Public Sub New(ByVal name As String)
        m_name = name
    End Sub

    ''' <summary>Le nom de l'action</summary>
    Public ReadOnly Property Name() As String
        Get
            Return m_name
        End Get
    End Property

    ''' <summary>Le dataset (ou sa sauvegarde)</summary>
    Public Property Data() As DataSet
        Get
            Return m_data
        End Get
        Set(ByVal value As DataSet)
            ' The setter keeps a copy, so later edits to the given dataset leave the saved
            ' state alone; the two-argument constructor keeps the reference as passed.
            m_data = value.Copy
        End Set
    End Property
End Class
