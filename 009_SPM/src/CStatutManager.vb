''' <summary>
''' The statuses of one kind of document (table STATUT, by TYPEDOC), their labels translated, for
''' the status drop-downs of the lists: value IDSTATUT, text LIBELLE.
''' </summary>
Public MustInherit Class CStatutManager
    Implements PeldeRex.IStatutManager

    ''' <summary>
    ''' Filled on the first read of Bind and never reset, so each manager reads table STATUT from
    ''' the server once and keeps that snapshot afterwards.
    ''' </summary>
    Private m_bind As BindingSource

    ''' <summary>
    ''' The TYPEDOC of the statuses in table STATUT.
    ''' </summary>
    Protected MustOverride ReadOnly Property TypeDoc() As String

    ''' <summary>
    ''' DisplayMember and ValueMember name columns of the table that Bind wraps, so they must match
    ''' the column names returned by getListeStatus.
    ''' </summary>
    Public ReadOnly Property DisplayMember() As String Implements PeldeRex.IStatutManager.DisplayMember
        Get
            Return "LIBELLE"
        End Get
    End Property

    Public ReadOnly Property ValueMember() As String Implements PeldeRex.IStatutManager.ValueMember
        Get
            Return "IDSTATUT"
        End Get
    End Property

    ''' <summary>
    ''' Read from the server the first time it is asked for.
    ''' </summary>
    Public ReadOnly Property Bind() As BindingSource Implements PeldeRex.IStatutManager.Bind
        Get
            If m_bind Is Nothing Then
                ' Only the first table of the returned dataset is used.
                Dim Statuts As DataTable = webGeneralData.getListeStatus(TypeDoc).Tables(0)
                For Each Ligne As DataRow In Statuts.Rows
                    ' A DBNull label becomes "", and an empty key is skipped without a resource
                    ' lookup.
                    Dim Cle As String = CStr(ConvertDBNull(Ligne("LIBELLE"), ""))
                    Dim Traduction As String = If(Cle = "", Nothing, ressource.GetString(Cle))
                    ' When the resource has no text for the key, the raw LIBELLE value stays as
                    ' the label shown in the drop-down.
                    If Not String.IsNullOrEmpty(Traduction) Then Ligne("LIBELLE") = Traduction
                Next
                ' A Nothing DataMember binds the whole table, already translated in place.
                m_bind = New BindingSource(Statuts, Nothing)
            End If
            Return m_bind
        End Get
    End Property
End Class

''' <summary>
''' Each subclass supplies only its TYPEDOC code, which need not match its class suffix: QTN reads
''' "QUO".
''' </summary>
Public Class CStatutManager_QTN
    Inherits CStatutManager
    Protected Overrides ReadOnly Property TypeDoc() As String
        Get
            Return "QUO"
        End Get
    End Property
End Class

Public Class CStatutManager_REQ
    Inherits CStatutManager
    Protected Overrides ReadOnly Property TypeDoc() As String
        Get
            Return "REQ"
        End Get
    End Property
End Class

Public Class CStatutManager_RFQ
    Inherits CStatutManager
    Protected Overrides ReadOnly Property TypeDoc() As String
        Get
            Return "RFQ"
        End Get
    End Property
End Class

Public Class CStatutManager_FAC
    Inherits CStatutManager
    Protected Overrides ReadOnly Property TypeDoc() As String
        Get
            Return "FAC"
        End Get
    End Property
End Class

Public Class CStatutManager_RO
    Inherits CStatutManager
    Protected Overrides ReadOnly Property TypeDoc() As String
        Get
            Return "RO"
        End Get
    End Property
End Class

Public Class CStatutManager_RRQ
    Inherits CStatutManager
    Protected Overrides ReadOnly Property TypeDoc() As String
        Get
            Return "RRQ"
        End Get
    End Property
End Class

''' <summary>
''' EXC reads "EXCSTOCK", not "EXC".
''' </summary>
Public Class CStatutManager_EXC
    Inherits CStatutManager
    Protected Overrides ReadOnly Property TypeDoc() As String
        Get
            Return "EXCSTOCK"
        End Get
    End Property
End Class

Public Class CStatutManager_EO
    Inherits CStatutManager
    Protected Overrides ReadOnly Property TypeDoc() As String
        Get
            Return "EO"
        End Get
    End Property
End Class

''' <summary>
''' A new document kind needs one more subclass like these, returning its TYPEDOC code as stored in
''' table STATUT.
''' </summary>
Public Class CStatutManager_WO
    Inherits CStatutManager
    Protected Overrides ReadOnly Property TypeDoc() As String
        Get
            Return "WO"
        End Get
    End Property
End Class
