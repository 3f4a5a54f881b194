Namespace My

    ''' <summary>
    ''' Settings of the part: the connection string that the TableAdapters of DTS_SpreadColonnes read
    ''' is the one of CDBAccess, as CAllGridDescriptor sets on them.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Private Shared ReadOnly m_default As New MySettings

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return m_default
            End Get
        End Property

        Public ReadOnly Property GALVENO_PRODConnectionString() As String
            Get
                Return New DRADEREX_DBTools.CDBAccess().getConnectionString()
            End Get
        End Property
    End Class
End Namespace
