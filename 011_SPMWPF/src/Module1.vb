' Holds application-wide state shared by the screens: the current user, two separate translator
' references, the date format taken from LorneNo.CGridBinderWPF, and the lookup tables Devises,
' TVA, DelaisPayements, ModePayements and TypeFactureRRQ. Every table property returns a copy of
' its stored table, so callers can bind or edit the result without touching the shared instance or
' each other's copies. The tables and translators must be assigned before they are read.
Imports TalvoVia.CUser
Imports TalvoVia.Dataset_Simple
Imports PeldeRex
Public Module Module1
    Public ReadOnly Property DateFormat() As String
        Get
            Return LorneNo.CGridBinderWPF.DateFormat
        End Get
    End Property


    Public Property User() As TalvoVia.CUser
        Get
            Return m_user
        End Get
        Set(ByVal value As TalvoVia.CUser)
            m_user = value
        End Set
    End Property
    Private m_user As TalvoVia.CUser


    Public Property Devises() As DataTable
        Get
            ' Copy is called on the stored field, so reading this before the setter has run fails
            ' with a null reference; the same holds for the other table properties.
            Return m_devises.Copy
        End Get
        Set(ByVal value As DataTable)
            m_devises = value
        End Set
    End Property
    Private m_devises As DataTable

    Public Property TVA() As DataTable
        Get
            Return m_tva.Copy
        End Get
        Set(ByVal value As DataTable)
            m_tva = value
        End Set
    End Property
    Private m_tva As DataTable

    Public Property DelaisPayements() As DataTable
        Get
            Return m_delaisPayement.Copy
        End Get
        Set(ByVal value As DataTable)
            m_delaisPayement = value
        End Set
    End Property
    Private m_delaisPayement As DataTable

    Public Property ModePayements() As DataTable
        Get
            Return m_modePayements.Copy
        End Get
        Set(ByVal value As DataTable)
            m_modePayements = value
        End Set
    End Property
    Private m_modePayements As DataTable


    Public Property Translator() As ITextTranslator
        Get
            Return m_translator
        End Get
        Set(ByVal value As ITextTranslator)
            m_translator = value
        End Set
    End Property
    Private m_translator As PeldeRex.ITextTranslator

    Public ReadOnly Property ExchangeRateDateOption() As DataTable
        Get
            ' Built anew on every read, using Translator, which must already be set; it holds ids
            ' 0 and 1, labelled with the localized strings for the two exchange-rate date options.
            Dim t = New TalvoVia.Dataset_Simple
            t.DataTable1.AddDataTable1Row(0, Translator.getLocalStr("Option_ExchangeRateDateAsQuotation"))
            t.DataTable1.AddDataTable1Row(1, Translator.getLocalStr("Option_ExchangeRateDateAsInvoice"))
            Return t.DataTable1.Copy
        End Get
    End Property

    Public Property TypeFactureRRQ() As DataTable
        Get
            Return m_TypeFactureRRQ.Copy
        End Get
        Set(ByVal value As DataTable)
            m_TypeFactureRRQ = value
        End Set
    End Property
    Private m_TypeFactureRRQ As DataTable

    Public Property TextTranslator() As ITextTranslator
        Get
            Return m_textTranslator
        End Get
        Set(ByVal value As ITextTranslator)
            m_textTranslator = value
        End Set
    End Property
    Private m_textTranslator As ITextTranslator

End Module
