' Holds the state that the price list import wizard's steps share: a certificate, the raw imported
' DataSet, a current row and column position, a break manager, the update mode flag, the result
' and the unit-of-measure settings. Steps read and write these through plain properties.
' clearFromImport resets the position and passes the reset on to the break manager.
Imports TalvoVia
Public Class CWiz_importObject
    Private m_cert As New CCert
    Private m_dtsRaw As System.Data.DataSet
    Private m_rowIndex As Integer
    Private m_colIndex As Integer
    Private m_breakManager As New CBreakManager
    ''' <summary>
    ''' Stays False until the update-mode step's onGoNext sets it from its replace radio button.
    ''' </summary>
    Private m_replace As Boolean = False
    Public Property Certif() As CCert
        Get
            Return m_cert
        End Get
        Set(ByVal value As CCert)
            ' Keeps the object returned by value.Copy instead of the caller's reference, and a
            ' Nothing value throws here. The getter still hands out the stored instance itself.
            m_cert = value.Copy
        End Set
    End Property
    Public Property DtsRaw() As System.Data.DataSet
        Get
            Return m_dtsRaw
        End Get
        Set(ByVal value As System.Data.DataSet)
            m_dtsRaw = value
        End Set
    End Property
    Public Property rowIndex() As Integer
        Get
            Return m_rowIndex
        End Get
        Set(ByVal value As Integer)
            m_rowIndex = value
        End Set
    End Property
    Public Property ColIndex() As Integer
        Get
            Return m_colIndex
        End Get
        Set(ByVal value As Integer)
            m_colIndex = value
        End Set
    End Property
    Public Property BreakManager() As CBreakManager
        Get
            Return m_breakManager
        End Get
        Set(ByVal value As CBreakManager)
            m_breakManager = value
        End Set
    End Property

    ''' <summary>
    ''' Zeroes the row and column position and asks the break manager to clear its import state.
    ''' ColUOM, ConstIDUOM, ConstUOM, Replace, Result, DtsRaw and Certif are left unchanged.
    ''' </summary>
    Public Sub clearFromImport()
        Me.m_rowIndex = 0
        Me.m_colIndex = 0
        ' Goes through the property, so it clears whichever manager was last assigned by the
        ' setter, and a Nothing manager would throw here.
        BreakManager.ClearFromImport()

    End Sub
    Public Property Replace() As Boolean
        Get
            Return m_replace
        End Get
        Set(ByVal value As Boolean)
            m_replace = value
        End Set
    End Property
    Private m_result As CPriceList_Result
    Public Property Result() As CPriceList_Result
        Get
            Return m_result
        End Get
        Set(ByVal value As CPriceList_Result)
            m_result = value
        End Set
    End Property
    Private m_constIDUOM As Integer
    Public Property ConstIDUOM() As Integer
        Get
            Return m_constIDUOM
        End Get
        Set(ByVal value As Integer)
            m_constIDUOM = value
        End Set
    End Property
    Private m_ColUOM As Integer
    Public Property ColUOM() As Integer
        Get
            Return m_ColUOM
        End Get
        Set(ByVal value As Integer)
            m_ColUOM = value
        End Set
    End Property
    Private m_ConstUOM As String
    Public Property ConstUOM() As String
        Get
            Return m_ConstUOM
        End Get
        Set(ByVal value As String)
            m_ConstUOM = value
        End Set
    End Property
End Class
