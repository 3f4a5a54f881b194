' Holds the values for one part-number row and, separately, a tally of outcomes; neither class
' reads a database or a form itself. CImportPN pairs each lookup value (family, manufacturer, unit
' of measure, effectivity, currency, condition, bin) as a text field plus an integer id. It keeps
' found/valid booleans that other code sets through the properties and then reads back, mainly
' through PNIsValidAndNew. Stock details (quantity, serial, batch, IN, price) are stored as given,
' with no checks. CImportPN_Result carries three integer counters, invalid, added and existing,
' that start at zero and only change through their setters.
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports AMS.DataBase
Imports AMS.DATATable
''' <summary>
''' Marked Serializable so the runtime serializer can copy every field, private ones included; any
''' field added later is serialized too unless it is marked NonSerialized.
''' </summary>
<Serializable()> _
Public Class CImportPN
    Private m_PN As String
    ''' <summary>
    ''' Starts False and only changes through the PNISFound setter; PNIsValidAndNew reads it as
    ''' "already exists".
    ''' </summary>
    Private m_PNisFound As Boolean


    ''' <summary>
    ''' Starts False, so PNIsValidAndNew stays False until a caller sets PNISValid to True.
    ''' </summary>
    Private m_PNisValid As Boolean

    Private m_desc As String
    Private m_iddesc As Integer
    ''' <summary>
    ''' Set only from outside through DESCISFound; no member of this class reads it.
    ''' </summary>
    Private m_DESCisFound As Boolean
    ''' <summary>
    ''' Set only from outside through DESCtoUpdate; it is separate from DESCISFound, so a
    ''' description can be both found and marked for update.
    ''' </summary>
    Private m_DESCtoUpdate As Boolean

    ''' <summary>
    ''' Each lookup is stored twice, as an id and as its text, and nothing here keeps the two in
    ''' step; setting Famille leaves idFamille unchanged.
    ''' </summary>
    Private m_idFamille As Integer
    Private m_Famille As String

    Private m_idFabriquant As Integer
    Private m_Fabriquant As String
    Private m_idUOM As Integer
    Private m_UOM As String

    Private m_FlgSerialise As Boolean
    ''' <summary>
    ''' The three FlgValid fields start True, unlike the plain flags, so a row counts as valid for
    ''' these flags until a caller sets one to False.
    ''' </summary>
    Private m_FlgValidSerialise As Boolean = True
    Private m_FlgReparable As Boolean
    Private m_FlgValidReparable As Boolean = True
    Private m_FlgRotable As Boolean
    Private m_FlgValidRotable As Boolean = True

    Private m_idEffectivite As Integer
    Private m_Effectivite As String

    ''' <summary>
    ''' Decimal rather than Integer, so fractional quantities such as 2.5 are kept without rounding.
    ''' </summary>
    Private m_qty As Decimal
    Private m_sn As String
    Private m_bn As String
    Private m_in As String
    Private m_price As Decimal
    Private m_idCurrency As Integer
    Private m_currency As String

    Private m_idCond As Integer
    Private m_cond As String


    ''' <summary>
    ''' Exposed as IDRef, which the XML summary calls the transaction id; the second constructor
    ''' sets it.
    ''' </summary>
    Private m_idref As Integer
    Private m_idBin As Integer
    Private m_bin As String

    ''' <summary>
    ''' Starts False; set only through ISUOMFound, separately from idUOM and UOM.
    ''' </summary>
    Private m_isuomfound As Boolean
    ''' <summary>
    ''' The parameterless constructor leaves every field at its default, except the three FlgValid
    ''' fields, which start True.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Sub New(ByVal pn As String, ByVal idref As Integer, ByVal desc As Integer)
        m_PN = pn
        m_idref = idref
        ' The PNISFound and PNISValid getters return these same fields, so both lines leave the
        ' flags as they already are, False on a new object.
        m_PNisFound = Me.PNISFound
        m_PNisValid = Me.PNISValid
        ' The description arrives as an Integer and is stored as its decimal text, so desc = 42
        ' gives DESC = "42".
        m_desc = CStr(desc)
        ' idDESC returns m_iddesc itself, so the id stays 0 here and the desc argument is kept
        ' only as text.
        m_iddesc = Me.idDESC
    End Sub

    ''' <summary>
    ''' Get/ Set value of PN
    ''' </summary>
    Public Property PN() As String
        Get
            Return m_PN
        End Get
        Set(ByVal value As String)
            m_PN = value
        End Set
    End Property

    ''' <summary>
    ''' Get/set PN IS found 
    ''' </summary>
    Public Property PNISFound() As Boolean
        Get
            Return m_PNisFound
        End Get
        Set(ByVal value As Boolean)
            m_PNisFound = value
        End Set
    End Property

    ''' <summary>
    ''' Get/set PN isValid
    ''' </summary>
    Public Property PNISValid() As Boolean
        Get
            Return m_PNisValid
        End Get
        Set(ByVal value As Boolean)
            m_PNisValid = value
        End Set
    End Property

    ''' <summary>
    ''' Read-only and computed on each read from the two flags, so it always matches their current
    ''' values.
    ''' </summary>
    Public ReadOnly Property PNIsValidAndNew() As Boolean
        Get

            ' Valid and not found gives True; valid and found gives False; not valid gives False
            ' whatever PNISFound holds.
            Return Me.PNISValid AndAlso Not Me.PNISFound
        End Get

    End Property

   
    ''' <summary>
    ''' Get/Set value of description
    ''' </summary>
    Public Property DESC() As String
        Get
            Return m_desc
        End Get
        Set(ByVal value As String)
            m_desc = value
        End Set
    End Property

    ''' <summary>
    ''' Get/set ID desc
    ''' </summary>
    Public Property idDESC() As Integer
        Get
            Return m_iddesc
        End Get
        Set(ByVal value As Integer)
            m_iddesc = value
        End Set
    End Property

    ''' <summary>
    ''' GEt/SEt DESC is found
    ''' </summary>
    Public Property DESCISFound() As Boolean
        Get
            Return m_DESCisFound
        End Get
        Set(ByVal value As Boolean)
            m_DESCisFound = value
        End Set
    End Property
    ''' <summary>
    ''' A plain flag with no logic; nothing in this class sets it from DESCISFound or DESC.
    ''' </summary>
    Public Property DESCtoUpdate() As Boolean
        Get
            Return m_DESCtoUpdate
        End Get
        Set(ByVal value As Boolean)
            m_DESCtoUpdate = value
        End Set
    End Property

    ''' <summary>
    ''' Get/set famille id
    ''' </summary>
    Public Property idFamille() As Integer
        Get
            Return m_idFamille
        End Get
        Set(ByVal value As Integer)
            m_idFamille = value
        End Set
    End Property

    ''' <summary>
    ''' get/set familly
    ''' </summary>
    Public Property Famille() As String
        Get
            Return m_Famille
        End Get
        Set(ByVal value As String)
            m_Famille = value
        End Set
    End Property
    ''' <summary>
    ''' Get/set fabriquant id
    ''' </summary>
    Public Property idFabriquant() As Integer
        Get
            Return m_idFabriquant
        End Get
        Set(ByVal value As Integer)
            m_idFabriquant = value
        End Set
    End Property

    ''' <summary>
    ''' get/set fabriquant
    ''' </summary>
    Public Property Fabriquant() As String
        Get
            Return m_Fabriquant
        End Get
        Set(ByVal value As String)
            m_Fabriquant = value
        End Set
    End Property
    ''' <summary>
    ''' Get/set uom id
    ''' </summary>
    Public Property idUOM() As Integer
        Get
            Return m_idUOM
        End Get
        Set(ByVal value As Integer)
            m_idUOM = value
        End Set
    End Property

    ''' <summary>
    ''' get/set UOM
    ''' </summary>
    Public Property UOM() As String
        Get
            Return m_UOM
        End Get
        Set(ByVal value As String)
            m_UOM = value
        End Set
    End Property

    ''' <summary>
    ''' Get/set if PN is serialise
    ''' </summary>
    Public Property FlgSerialise() As Boolean
        Get
            Return m_FlgSerialise
        End Get
        Set(ByVal value As Boolean)
            m_FlgSerialise = value
        End Set
    End Property

    ''' <summary>
    ''' The FlgValid properties are stored beside FlgSerialise, FlgReparable and FlgRotable, but no
    ''' member here ties a valid flag to its value flag.
    ''' </summary>
    Public Property FlgValidSerialise() As Boolean
        Get
            Return m_FlgValidSerialise
        End Get
        Set(ByVal value As Boolean)
            m_FlgValidSerialise = value
        End Set
    End Property
    ''' <summary>
    ''' Get/set if PN is reparable
    ''' </summary>
    Public Property FlgReparable() As Boolean
        Get
            Return m_FlgReparable
        End Get
        Set(ByVal value As Boolean)
            m_FlgReparable = value
        End Set
    End Property


    ''' <summary>
    ''' Starts True through its field initializer, like the other FlgValid properties.
    ''' </summary>
    Public Property FlgValidReparable() As Boolean
        Get
            Return m_FlgValidReparable
        End Get
        Set(ByVal value As Boolean)
            m_FlgValidReparable = value
        End Set
    End Property

    Public Property FlgRotable() As Boolean
        Get
            Return m_FlgRotable
        End Get
        Set(ByVal value As Boolean)
            m_FlgRotable = value
        End Set
    End Property


    ''' <summary>
    ''' Starts True, so only an explicit False marks the rotable flag as invalid.
    ''' </summary>
    Public Property FlgValidRotable() As Boolean
        Get
            Return m_FlgValidRotable
        End Get
        Set(ByVal value As Boolean)
            m_FlgValidRotable = value
        End Set
    End Property

    ''' <summary>
    ''' Integer id paired with the Effectivite text below; the two are set independently, like the
    ''' other id/text pairs.
    ''' </summary>
    Public Property idEffectivite() As Integer
        Get
            Return m_idEffectivite
        End Get
        Set(ByVal value As Integer)
            m_idEffectivite = value
        End Set
    End Property


    Public Property Effectivite() As String
        Get
            Return m_Effectivite
        End Get
        Set(ByVal value As String)
            m_Effectivite = value
        End Set
    End Property

    ''' <summary>
    ''' Get/set quantity
    ''' </summary>
    Public Property QTY() As Decimal
        Get
            Return m_qty
        End Get
        Set(ByVal value As Decimal)
            m_qty = value
        End Set
    End Property

    ''' <summary>
    ''' Get/set SN
    ''' </summary>
    Public Property SN() As String
        Get
            Return m_sn
        End Get
        Set(ByVal value As String)
            m_sn = value
        End Set
    End Property

    ''' <summary>
    ''' Get/set batch
    ''' </summary>
    Public Property BN() As String
        Get
            Return m_bn
        End Get
        Set(ByVal value As String)
            m_bn = value
        End Set
    End Property

    ''' <summary>
    ''' Get/set In
    ''' </summary>
    Public Property [IN]() As String
        Get
            ' Bracketed because IN is a Visual Basic keyword; callers write obj.IN or obj.[IN].
            Return m_in
        End Get
        Set(ByVal value As String)
            m_in = value
        End Set
    End Property

    ''' <summary>
    ''' Get/set price
    ''' </summary>
    Public Property Price() As Decimal
        Get
            ' Price and IDCurrency/Currency are stored apart, so nothing here checks or converts a
            ' price against its currency.
            Return m_price
        End Get
        Set(ByVal value As Decimal)
            m_price = value
        End Set
    End Property


    ''' <summary>
    ''' Get/set Currency id
    ''' </summary>
    Public Property IDCurrency() As Integer
        Get
            Return m_idCurrency
        End Get
        Set(ByVal value As Integer)
            m_idCurrency = value
        End Set
    End Property
    ''' <summary>
    ''' Get/set currency
    ''' </summary>
    Public Property Currency() As String
        Get
            Return m_currency
        End Get
        Set(ByVal value As String)
            m_currency = value
        End Set
    End Property


    ''' <summary>
    ''' Get/set condition id
    ''' </summary>
    Public Property IDCond() As Integer
        Get
            Return m_idCond
        End Get
        Set(ByVal value As Integer)
            m_idCond = value
        End Set
    End Property
    ''' <summary>
    ''' Get/set condition
    ''' </summary>
    Public Property Cond() As String
        Get
            Return m_cond
        End Get
        Set(ByVal value As String)
            m_cond = value
        End Set
    End Property

    ''' <summary>
    ''' Get/set Transaction ID
    ''' </summary>
    Public Property IDRef() As Integer
        Get
            ' Returns the idref value passed to the second constructor unless the setter has
            ' changed it since.
            Return m_idref
        End Get
        Set(ByVal value As Integer)
            m_idref = value
        End Set
    End Property

    ''' <summary>
    ''' get/set Warehouse id
    ''' </summary>
    Public Property IDBin() As Integer
        Get
            ' Stored separately from Bin; setting one property leaves the other as it was.
            Return m_idBin
        End Get
        Set(ByVal value As Integer)
            m_idBin = value
        End Set
    End Property
    ''' <summary>
    ''' Get/set warehouse
    ''' </summary>
    Public Property Bin() As String
        Get
            Return m_bin
        End Get
        Set(ByVal value As String)
            m_bin = value
        End Set
    End Property
    Public Property ISUOMFound() As Boolean
        Get
            Return m_isuomfound
        End Get
        Set(ByVal value As Boolean)
            m_isuomfound = value
        End Set
    End Property



End Class

''' <summary>
''' Serializable like CImportPN, so both types can travel together through the same serializer.
''' </summary>
<Serializable()> _
Public Class CImportPN_Result
    ''' <summary>
    ''' The three counters start at 0, and the setters replace the value rather than add to it, so
    ''' callers must read, increment and write back.
    ''' </summary>
    Private m_invalid As Integer
    Private m_added As Integer
    Private m_Existing As Integer

    Public Property invalid() As Integer
        Get
            Return m_invalid
        End Get
        Set(ByVal value As Integer)
            m_invalid = value
        End Set
    End Property


    Public Property Added() As Integer
        Get
            Return m_added
        End Get
        Set(ByVal value As Integer)
            m_added = value
        End Set
    End Property

    Public Property Existing() As Integer
        Get
            Return m_Existing
        End Get
        Set(ByVal value As Integer)
            m_Existing = value
        End Set
    End Property
End Class
