Imports System.Data.SqlClient
Imports SPM.Constantes
Imports SPM_Core.Module1
Imports AMS.DB

Partial Public Class FRM_RequisitionInfos
    Inherits System.Windows.Forms.Form
    Implements IDoc

#Region "Declaration"

#End Region

#Region "Liste Droit Utilisateur"

    ''' <summary>
    ''' Consultation locks the fields and uses the view colour; every other mode unlocks them, and
    ''' only Creation gets the creation colour.
    ''' </summary>
    Private Sub InitModeOuverture()
        Select Case ModeOuverture
            Case SPM_Core.Module1.ModeOuverture.Consultation
                InhibeRecursifChamps(Me, False)
                InitBackgroundColor(Me, SPM_Core.Constantes.Constantes.K_COLOR_FORM_VIEWMODE)
                ' Only an item that InitMenus has already made visible gets disabled, so InitMenus
                ' should run first. A hidden item stays enabled and would be active if shown
                ' later.
                If CTXMNU_STOCK_ADD.Visible = True Then
                    CTXMNU_STOCK_ADD.Enabled = False
                End If
            Case Else
                InhibeRecursifChamps(Me, True)
                If ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation Then
                    InitBackgroundColor(Me, SPM_Core.Constantes.Constantes.K_COLOR_FORM_CREATIONMODE)
                Else
                    InitBackgroundColor(Me, SPM_Core.Constantes.Constantes.K_COLOR_FORM_MODIFICATIONMODE)
                    ' Inter-site editing blocks adding stock and vendors. Creation mode leaves
                    ' both add items as they are.
                    If (InterSite = True) Then
                        If CTXMNU_STOCK_ADD.Visible = True Then
                            CTXMNU_STOCK_ADD.Enabled = False
                        End If
                        If CTXMNU_VENDOR_ADD.Visible = True Then
                            CTXMNU_VENDOR_ADD.Enabled = False
                        End If
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Each category row sets only its own items. If a category is missing, those items keep their
    ''' current visibility.
    ''' </summary>
    Private Sub InitMenus()
        For iCounter As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            ' Only the first row whose label matches counts. Exit For ignores any duplicates.
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("LIBELLE") = "Category_Requisition" Then
                ' The permission cell is converted to Boolean implicitly, so a DBNull value throws
                ' an InvalidCastException.
                CTXMNU_STOCK_ADD.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("MODIFIER")
                CTXMNU_VENDOR_ADD.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("MODIFIER")
                Exit For
            End If
        Next

        For iCounter As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("LIBELLE") = "Category_Store" Then
                CTXMNU_STOCK_VIEW.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("CONSULTER")
                Exit For
            End If
        Next
        For iCounter As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("LIBELLE") = "Category_Vendors" Then
                CTXMNU_VENDOR_VIEW.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("CONSULTER")
                Exit For
            End If
        Next
        For iCounter As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("LIBELLE") = "Category_Quotation" Then
                CTXMNU_QUOT_VIEW.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("CONSULTER")
                Exit For
            End If
        Next
        For iCounter As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            ' This matches Category_Requisition again, but reads CONSULTER for the view item,
            ' while the add items above use MODIFIER.
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("LIBELLE") = "Category_Requisition" Then
                CTXMNU_REQ_VIEW.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("CONSULTER")
                Exit For
            End If
        Next
        For iCounter As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("LIBELLE") = "Category_RFQ" Then
                CTXMNU_RFQ_VIEW.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("CONSULTER")
                Exit For
            End If
        Next
        For iCounter As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("LIBELLE") = "Category_PO" Then
                CTXMNU_PO_VIEW.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("CONSULTER")
                Exit For
            End If
        Next
        For iCounter As Integer = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("LIBELLE") = "Category_PN" Then
                TAB_PN.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(iCounter).Item("CONSULTER")
                Exit For
            End If
        Next
    End Sub

#End Region

End Class
