''' <summary>
''' Validates a warranty period typed as three strings: the month is required, while hours and
''' cycles are each optional but must be given for at least one of them. Any supplied value must
''' parse as an Integer greater than zero. Each failed rule adds a CWarrantyPeriodError, whose
''' constructor picks localized text from its WarrantyErrors value. The result is Nothing when
''' everything passes, so callers must test for Nothing rather than for an empty list.
''' </summary>
Public Class CWarrantyPeriodChecker
    Public Function VerifWarrantyPeriod(ByVal strMonth As String, _
                                        ByVal strHours As String, _
                                        ByVal strCycles As String) As IList(Of CWarrantyPeriodError)

        Dim listeErr As List(Of CWarrantyPeriodError)

        Dim intCycles As Integer
        Dim intHours As Integer
        Dim intMonth As Integer
        Dim boolInputCheck As Boolean
        Dim cycleField As Boolean
        Dim hoursField As Boolean

        listeErr = New List(Of CWarrantyPeriodError)


        boolInputCheck = True
        intMonth = 0

        ' A parse failure and a value of zero or less raise the same month error, so "abc", "0"
        ' and "-3" are all rejected. An empty month string fails TryParse, which makes the month
        ' mandatory.
        If Not Integer.TryParse(strMonth, intMonth) Then
            boolInputCheck = False
        Else
            If intMonth <= 0 Then
                boolInputCheck = False
            End If
        End If

        If Not boolInputCheck Then
            listeErr.Add(New CWarrantyPeriodError(CWarrantyPeriodChecker.WarrantyErrors.month))
        End If

        boolInputCheck = True
        ' An empty string means the field was left out and is not checked. VB compares Nothing as
        ' equal to "", so Nothing also counts as omitted. A single space does not, and it fails
        ' TryParse.
        hoursField = strHours <> ""
        intHours = 0

        If hoursField Then
            If Not Integer.TryParse(strHours, intHours) Then
                boolInputCheck = False
            Else
                If intHours <= 0 Then
                    boolInputCheck = False
                End If
            End If

            If Not boolInputCheck Then
                listeErr.Add(New CWarrantyPeriodError(CWarrantyPeriodChecker.WarrantyErrors.hours))
            End If
        End If

        boolInputCheck = True
        cycleField = strCycles <> ""
        intCycles = 0

        If cycleField Then
            If Not Integer.TryParse(strCycles, intCycles) Then
                boolInputCheck = False
            Else
                If intCycles <= 0 Then
                    boolInputCheck = False
                End If
            End If

            If Not boolInputCheck Then
                listeErr.Add(New CWarrantyPeriodError(CWarrantyPeriodChecker.WarrantyErrors.cycles))
            End If
        End If

        ' This error appears only when both fields are empty. With month "12", hours "abc" and
        ' cycles "", only the hours error is raised.
        If Not (hoursField Or cycleField) Then
            listeErr.Add(New CWarrantyPeriodError(CWarrantyPeriodChecker.WarrantyErrors.noHoursOrCycles))
        End If

        If listeErr.Count <> 0 Then
            Return listeErr
        Else
            Return Nothing
        End If

    End Function


    Public Enum WarrantyErrors
        month = 0
        hours = 1
        cycles = 2
        noHoursOrCycles = 3
    End Enum


    Public Class CWarrantyPeriodError
        Private ReadOnly m_warrantyField As WarrantyErrors
        ReadOnly m_errorText As String

        Public ReadOnly Property WarrantyError() As WarrantyErrors
            Get
                Return m_warrantyField
            End Get
        End Property

        Public ReadOnly Property ErrorText() As String
            Get
                Return m_errorText
            End Get
        End Property

        ''' <summary>
        ''' Maps each enum value to its own resource key. An integer cast to WarrantyErrors outside
        ''' 0 to 3 reaches Case Else and throws.
        ''' </summary>
        Public Sub New(ByVal warrantyField As WarrantyErrors)
            m_warrantyField = warrantyField

            Select Case m_warrantyField
                Case WarrantyErrors.cycles
                    m_errorText = GetLocalStr("Error_Warranty_Cycles")
                Case WarrantyErrors.hours
                    m_errorText = GetLocalStr("Error_Warranty_Hours")
                Case WarrantyErrors.month
                    m_errorText = GetLocalStr("Error_Warranty_Month")
                Case WarrantyErrors.noHoursOrCycles
                    m_errorText = GetLocalStr("Error_Warranty_NoHoursOrCycles")
                Case Else
                    Throw New Exception("CWarrantyPeriodError.New : type de warrantyErrors '" & m_warrantyField & "' non géré.")
            End Select
        End Sub

    End Class

End Class
