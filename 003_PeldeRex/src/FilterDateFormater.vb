''' <summary>
''' Turns a date filter choice of the grid filter row (today, last N days, a period) into one Date
''' code that the combo cells hold, and reads the period back out of that code.
''' Choices are the first days of year 1 (Nothing is "no filter"); a period packs its start and end
''' day numbers into the ticks after 2 January of year 2 (0 means no start or no end).
''' </summary>
Public Class FilterDateFormater

    Public Enum eFiltreDate
        NoFilter = 0
        Today = 1
        Day3 = 3
        Day7 = 7
        Day15 = 15
        Day30 = 30
        Period = 100
    End Enum

    Public Class Periode
        Public TypeFiltre As eFiltreDate
        Public datedebut As Date
        Public datefin As Date
        Public IsStartDate As Boolean
        Public IsEndDate As Boolean
    End Class

    Private Shared ReadOnly m_basePeriode As New Date(2, 1, 2)
    Private Const m_span As Long = 4000000

    Public Shared Function ConvertitChoix(ByVal choix As eFiltreDate) As Date
        Return Date.MinValue.AddDays(choix)
    End Function

    Public Shared Function ConvertitPeriode(ByVal debut As Date, ByVal fin As Date) As Date
        Return m_basePeriode.AddTicks(numJour(debut) * m_span + numJour(fin))
    End Function

    Public Shared Function ExtraitPeriodeFromDateCode(ByVal code As Date) As Periode
        Dim p As New Periode
        If code >= m_basePeriode Then
            Dim offset As Long = code.Ticks - m_basePeriode.Ticks
            p.TypeFiltre = eFiltreDate.Period
            p.IsStartDate = offset \ m_span > 0
            p.IsEndDate = offset Mod m_span > 0
            If p.IsStartDate Then p.datedebut = Date.MinValue.AddDays(offset \ m_span)
            If p.IsEndDate Then p.datefin = Date.MinValue.AddDays(offset Mod m_span)
        Else
            p.TypeFiltre = CType((code - Date.MinValue).Days, eFiltreDate)
            If p.TypeFiltre <> eFiltreDate.NoFilter Then
                ' Today is the one day; the others run from N days ago up to today.
                p.IsStartDate = True
                p.IsEndDate = True
                p.datefin = Date.Today
                p.datedebut = If(p.TypeFiltre = eFiltreDate.Today, Date.Today, Date.Today.AddDays(-CInt(p.TypeFiltre)))
            End If
        End If
        Return p
    End Function

    Private Shared Function numJour(ByVal d As Date) As Long
        If d = Nothing Then Return 0
        Return (d.Date - Date.MinValue).Days
    End Function
End Class
