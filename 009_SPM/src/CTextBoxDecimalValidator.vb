''' <summary>
''' Attaches decimal formatting and validation to WinForms text boxes and stores each box's settings
''' (decimal count, whether negatives are allowed) in a hashtable keyed by the box's Name. add hooks
''' TextChanged, which reformats text set while the box lacks focus. It also hooks Validating, which
''' rejects unparsable input or a forbidden negative through a shared ErrorProvider and cancels the
''' focus change. The two rule-based add overloads register two decimals first and then adjust the
''' negative flag on the stored entry.
''' </summary>
Public Class CTextBoxDecimalValidator
    Private Class CTextBoxData
        Private m_tbx As TextBox
        Private m_nbDecimal As Integer
        Public Sub New(ByVal tbx As TextBox, ByVal nbDecimal As Integer)
            m_tbx = tbx
            m_nbDecimal = nbDecimal
        End Sub
        Public ReadOnly Property Tbx() As TextBox
            Get
                Return m_tbx
            End Get
        End Property
        Public ReadOnly Property Name() As String
            Get
                Return m_tbx.Name
            End Get
        End Property
        ''' <summary>
        ''' False when the box may not hold a negative amount.
        ''' </summary>
        Public NegatifAutorise As Boolean = True
        Public Property NbDecimal() As Integer
            Get
                Return m_nbDecimal
            End Get
            Set(ByVal value As Integer)
                m_nbDecimal = value
            End Set
        End Property
        Public ReadOnly Property Filter() As String
            Get
                ' Builds a format mask with NbDecimal zeros after the point, e.g. 2 gives "0.00",
                ' so 3.5 displays as 3.50.
                Dim res As String = "0."
                For i As Integer = 0 To NbDecimal - 1
                    res += "0"
                Next
                Return res
            End Get
        End Property
    End Class
    Private m_tbxs As System.Collections.Hashtable
    Private WithEvents err As ErrorProvider

    Public Sub New()
        m_tbxs = New Hashtable()
        err = New ErrorProvider()
        err.BlinkStyle = ErrorBlinkStyle.NeverBlink
    End Sub

    Public Sub add(ByVal tbx As TextBox, ByVal nbDecimal As Integer)
        Dim data As New CTextBoxData(tbx, nbDecimal)

        ' Entries are keyed by Name, so a second box with a name already in use is neither hooked
        ' nor stored.
        If Not m_tbxs.Contains(data.Name) Then
            AddHandler tbx.TextChanged, AddressOf textChanged
            AddHandler tbx.Validating, AddressOf validate

            m_tbxs.Add(data.Name, data)
        End If
    End Sub

    ''' <summary>
    ''' Registers an amount box (two decimals) that may not be negative.
    ''' </summary>
    Public Sub add(ByVal tbx As TextBox, ByVal regle As DefaultValidators)
        add(tbx, 2)
        ' getTextBoxData finds the entry by Name, so this must follow the add call that creates
        ' it.
        getTextBoxData(tbx).NegatifAutorise = False
    End Sub

    ''' <summary>
    ''' Registers an amount box (two decimals): positive ones may not be negative, nul ones take
    ''' any amount.
    ''' </summary>
    Public Sub add(ByVal tbx As TextBox, ByVal regle As EValueTypeAllowed)
        add(tbx, 2)
        getTextBoxData(tbx).NegatifAutorise = (regle = EValueTypeAllowed.nul)
    End Sub

    Private Sub textChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tbx As TextBox = CType(sender, TextBox)
        ' Text the user is typing is left alone; only values assigned while the box is unfocused
        ' are reformatted.
        If tbx.Focused Then Exit Sub
        Dim decv As Decimal = 0D
        If Decimal.TryParse(tbx.Text, decv) Then
            tbx.Text = Decimal.Parse(tbx.Text).ToString(getTextBoxData(tbx).Filter)
        End If
    End Sub

    Private Function getTextBoxData(ByVal tbx As TextBox) As CTextBoxData
        Return CType(m_tbxs(tbx.Name), CTextBoxData)
    End Function

    Private Sub validate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If Not m_tbxs.ContainsKey(CType(sender, TextBox).Name) Then Throw New Exception("CTextBoxValidator.validate : sender inconnu.")
        Dim data As CTextBoxData = CType(m_tbxs(CType(sender, TextBox).Name), CTextBoxData)

        Dim dtDecimal As String = "."
        For i As Integer = 0 To data.NbDecimal - 1
            dtDecimal += "0"
        Next

        Try
            ' An empty box is accepted and its error cleared.
            If data.Tbx.Text = "" Then err.SetError(data.Tbx, "") : Exit Sub
            Dim v As Decimal = Decimal.Parse(data.Tbx.Text)
            If v < 0 AndAlso Not data.NegatifAutorise Then
                err.SetError(data.Tbx, Module1.GetLocalStr("Header_NotADecimal"))
                ' Cancelling keeps focus in the box until the amount is corrected.
                e.Cancel = True
                Exit Sub
            End If
            err.SetError(data.Tbx, "")
            ' Brings accepted input to NbDecimal places, e.g. 12.5 becomes 12.50 with two
            ' decimals. Text already in that form is not reassigned.
            If v.ToString(dtDecimal) <> data.Tbx.Text Then data.Tbx.Text = v.ToString(dtDecimal)
        Catch ex As Exception
            ' Decimal.Parse failures, such as letters, land here and show the same message as a
            ' forbidden negative.
            err.SetError(data.Tbx, Module1.GetLocalStr("Header_NotADecimal"))
            e.Cancel = True
        End Try
    End Sub
End Class

''' <summary>
''' The amounts a registered box accepts: positive ones may not be negative, nul ones take any.
''' </summary>
Public Enum EValueTypeAllowed
    nul
    positive
End Enum

''' <summary>
''' Rules of the amount boxes: GREATER_OR_EQUAL refuses negative amounts.
''' </summary>
Public Enum DefaultValidators
    GREATER_OR_EQUAL
End Enum
