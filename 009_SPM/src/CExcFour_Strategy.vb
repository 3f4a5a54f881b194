''' <summary>
''' Sets the caption of an FRM_ExcFour form according to whether its order is linked with an ECR.
''' The abstract base keeps the form, and its constructor calls init, which writes the subclass's
''' getTitle into the form's Text. getTitle therefore runs during base construction, before any
''' subclass constructor body runs. getStrategyByIDExcType returns Flat when ISLINKEDWITHECR is null
''' or True, and Cost when it is False.
''' </summary>
Public MustInherit Class CExcFour_Strategy

#Region "Members"

    Protected m_frm As FRM_ExcFour

#End Region


#Region "Accesseurs"

#End Region

#Region "Accesseurs Virtuals"

#End Region

#Region "Constructeurs"
    Public MustOverride Function getTitle() As String

    Public Sub New(ByVal frm As FRM_ExcFour)
        m_frm = frm

        ' m_frm must be assigned first, because init writes to m_frm.Text.
        init()
    End Sub

    Private Sub init()
        m_frm.Text = getTitle()
    End Sub

#End Region

#Region "Opérations"

    Public Shared Function getStrategyByIDExcType(ByVal frm As FRM_ExcFour) As CExcFour_Strategy
        ' The null test comes first because reading a null typed-row column throws.
        If (frm.EO.CMD.IsISLINKEDWITHECRNull = True) Then
            Return New CExcFour_Strategy_Flat(frm)
        Else
            If (frm.EO.CMD.ISLINKEDWITHECR = True) Then
                Return New CExcFour_Strategy_Flat(frm)
            ElseIf (frm.EO.CMD.ISLINKEDWITHECR = False) Then
                Return New CExcFour_Strategy_Cost(frm)
            Else
                Throw New Exception("CExcFour_Strategy.getStrategyByIDExcType : type non géré.")
            End If
        End If
    End Function

#End Region

#Region "Evènements"

#End Region

End Class

#Region "KAE Cost"

Public Class CExcFour_Strategy_Cost
    Inherits CExcFour_Strategy

    Public Overrides Function getTitle() As String
        ' The caption text is looked up by a localization key.
        Return GetLocalStr("Title_ExcFourCost")
    End Function

#Region "Constructeurs"
    Public Sub New(ByVal frm As FRM_ExcFour)
        MyBase.New(frm)
    End Sub
#End Region

End Class

#End Region

#Region "Flat"
Public Class CExcFour_Strategy_Flat
    Inherits CExcFour_Strategy

    Public Overrides Function getTitle() As String
        Return GetLocalStr("Title_ExcFourFlat")
    End Function

#Region "Constructeurs"
    Public Sub New(ByVal frm As FRM_ExcFour)
        MyBase.New(frm)
    End Sub
#End Region

End Class
#End Region
