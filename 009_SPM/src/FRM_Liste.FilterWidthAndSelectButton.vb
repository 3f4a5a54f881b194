' Keeps the list grid's column widths in step with the filter grid's when a filter column is
' resized, and passes the select button's click to ValiderSelection.
#Region "Imports"
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic
Imports System.Deployment
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports SPM_Core
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports FarPoint.CalcEngine
Imports TalvoVia
Imports SPM_WPF
Imports SPM_WPF.CalqueMapInfo
Imports GemBox
Imports GemBox.Spreadsheet
Imports GemBox.Spreadsheet.Charts
Imports SPM.SharedModule
#End Region

Partial Public Class FRM_Liste
    Inherits System.Windows.Forms.Form

    Private Sub FPS_FILTRE_ColumnWidthChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles FPS_FILTRE.ColumnWidthChanged

        For Each ext As ColumnWidthChangeExtents In e.ColumnList
            ' Widths are copied by column index, so both sheets must keep their columns in the
            ' same order for resized widths to line up.
            FPS_LISTE_Sheet1.Columns(ext.FirstColumn).Width = FPS_FILTRE_Sheet1.Columns(ext.FirstColumn).Width
        Next

    End Sub

    Private Sub BTN_SELECT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_SELECT.Click
        ValiderSelection()
    End Sub


End Class
