Imports System.Collections.Generic

''' <summary>
''' Bounded stack: once Count goes past the capacity, the oldest item is dropped and handed to
''' DeleteFirst.
''' </summary>
Public Class CStack(Of T)

    ''' <summary>Le nb max d'éléments a mémoriser dans la pile</summary>
    Private m_capacity As Integer

    ''' <summary>La liste qui sert de pile</summary>
    Private m_list As List(Of T)

    ''' <summary>Creation de la pile avec une capcite limite</summary>
    ''' <param name="capacity">Capcite de mémorisation</param>
    Public Sub New(ByVal capacity As Integer)
        m_list = New List(Of T)
        m_capacity = capacity
    End Sub

    ''' <summary>Si la pile devient plus grande que capicite du fait de Push ; supprime le premier element et lance l'evenement DeleteFirst</summary>
    Public Event DeleteFirst(ByVal obj As T)

    ''' <summary>Empile un objet</summary>
    ''' <param name="obj">L'objet a empiler</param>
    ''' <remarks>Lance DeleteFirst si dépassement de capacité </remarks>
    Public Sub Push(ByVal obj As T)
        m_list.Add(obj)
        ' With capacity 10, the eleventh Push leaves 10 items, the first one pushed being
        ' removed.
        If m_list.Count > m_capacity Then
            Dim oldest = m_list(0)
            m_list.RemoveAt(0)
            RaiseEvent DeleteFirst(oldest)
        End If
    End Sub

    ''' <summary>Depile le dernier objet</summary>
    Public Function Pop() As T
        Dim obj = Me.Peek
        m_list.RemoveAt(m_list.Count - 1)
        Return obj
    End Function

    ''' <summary>Lit le dernier objet</summary>
    Public Function Peek() As T
        ' The top is the last list entry; Peek and Pop need Count above zero or the index is
        ' out of range.
        Return m_list(m_list.Count - 1)
    End Function

    ''' <summary>Efface toute la pile</summary>
    Public Sub Clear()
        m_list.Clear()
    End Sub

    ''' <summary>Nb d'éléments dans la pile</summary>
    Public ReadOnly Property Count() As Integer
        Get
            Return m_list.Count
        End Get
    End Property
End Class
