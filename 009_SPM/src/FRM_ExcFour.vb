' Designer-side part of a form deriving from CDocMDI: it disposes the form's component container
' and holds paired grid binders and selection managers, a modification flag and a loaded status
' identifier.
Imports SPM.Services
Imports SPM.ParamsTools
Imports SPM.Depannage
Imports TalvoVia
Imports SPM.Parametres
Imports SPM.Depannage.Services.Disposition
Imports System.Data.SqlClient
Imports SPM.Cache
Imports SPM.ParamsTools.Services
Imports SPM.Services.SQL
Imports SPM.Tools
Imports SPM.CacheTools
Imports SPM_DBUpdater
Imports SPM.Commands
Imports TelteRel
Imports SPM.CacheTools.CodeBarre
Imports WelreRex
Imports SPM.EmailBuilder
Imports SPM.Outil
Imports DRADEREX_DBTools
Imports PeldeRex
Imports SPM.CacheTools.ValueList
Imports SPM_Core.CacheTools.Tiers
Imports SPM.Win32.Win_Registry
Imports SPMStatus_Library

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FRM_ExcFour
    Inherits CDocMDI

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components may be Nothing, so it is checked first, and it is released only on explicit
        ' disposal (disposing True), not during finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base cleanup runs in every case, after this form's own components.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region "Membres"

    Private m_gbRfDn As CGridBinder
    Private m_gbInvoice As CGridBinder

    ''' <summary>
    ''' Each selection manager sits beside a grid binder: m_sel beside m_gbRfDn, m_selInvoice beside
    ''' m_gbInvoice.
    ''' </summary>
    Private m_sel As CDatagridviewSelectionManager
    Private m_selInvoice As CDatagridviewSelectionManager

    Private m_modifiedBeforeUpdate As Boolean

    Private m_idStatutLoaded As Integer

#End Region

End Class
