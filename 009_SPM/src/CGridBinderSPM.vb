''' <summary>
''' Adapts the base grid binder for this module. Both constructors pass the spread id and grid to
''' the base, along with the singleton translators, User.IDUser and rs_PersonnalData; the second
''' also passes a status manager. Each then sets Icon to the image resource named bulb_16.
''' </summary>
Public Class CGridBinderSPM

    Inherits PeldeRex.CGridBinder

    ''' <summary>
    ''' Grids bound to business objects (SPREAD rows with ISOBJET).
    ''' </summary>
    Public Enum eGRIDID
        KITMAKING = 2221
    End Enum

    Public Sub New(ByVal idspread As Integer, ByRef grid As DataGridView)
        MyBase.New(idspread, grid, CTranslator.getInstance, CImageTranslator.getInstance, _
                   CIDTranslator.getInstance, User.IDUser, rs_PersonnalData)

        Icon = images.GetObject("bulb_16")
    End Sub

    Public Sub New(ByVal idSpread As Integer, ByRef grid As DataGridView, ByVal statutManager As PeldeRex.IStatutManager)
        MyBase.New(idSpread, grid, CTranslator.getInstance, CImageTranslator.getInstance, _
                   CIDTranslator.getInstance, statutManager, User.IDUser, rs_PersonnalData)

        Icon = images.GetObject("bulb_16")
    End Sub

End Class
