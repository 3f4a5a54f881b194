' Shared helpers that feed report printing. Two shared Hashtables cache, per key, a site's header
' table and a user's mail and initial-and-name; each entry is filled on first request and reused
' for the life of the process. PrintWithTraces and Print each open a template-selection dialog.
' When the user confirms, both pass the chosen file and printer to AfficheOuImprime, which loads
' the Crystal template with the infos' dataset and then previews or prints it. Exceptions from
' either path are shown in an error dialog and not rethrown.
Imports Microsoft.VisualBasic
Imports TalvoVia
Imports System.Web.Services.Protocols

Public Class CPrinter

    ''' <summary>
    ''' Keyed by site id; each value is the site's header table after the per-site overrides below,
    ''' added once and never refreshed or removed.
    ''' </summary>
    Private Shared m_tblOutletForPrints As New Hashtable

    Public Shared Function getTblCartouche(ByVal idSite As Integer) As DTS_CoordOutletForPrint.TBL_VCOORD_OUTLET_FOR_PRINTDataTable

        ' Only the first call for a site reaches the service; later calls go straight to the copy
        ' at the end.
        If Not (m_tblOutletForPrints.ContainsKey(idSite)) Then
            Dim tbl As DTS_CoordOutletForPrint.TBL_VCOORD_OUTLET_FOR_PRINTDataTable
            tbl = webSite.getCoordOutletForPrint(idSite).TBL_VCOORD_OUTLET_FOR_PRINT

            ' Sites 3, 8252, 2 and 16 overwrite fields of the first row with fixed values and rely
            ' on the service having returned at least one row; any other site gets an empty row
            ' added if none came back, then fixed text in all four fields.
            Select Case idSite
                Case 3
                    CType(tbl.Rows(0), DTS_CoordOutletForPrint.TBL_VCOORD_OUTLET_FOR_PRINTRow).VAT = "FR00123456789"
                    CType(tbl.Rows(0), DTS_CoordOutletForPrint.TBL_VCOORD_OUTLET_FOR_PRINTRow).SIRET = "123 456 789"
                    CType(tbl.Rows(0), DTS_CoordOutletForPrint.TBL_VCOORD_OUTLET_FOR_PRINTRow).APE = "4614Z"
                    CType(tbl.Rows(0), DTS_CoordOutletForPrint.TBL_VCOORD_OUTLET_FOR_PRINTRow).CAPITAL = "SAS au Capital de : 1000000 €"
                Case 8252
                    CType(tbl.Rows(0), DTS_CoordOutletForPrint.TBL_VCOORD_OUTLET_FOR_PRINTRow).VAT = "4000000000"
                    CType(tbl.Rows(0), DTS_CoordOutletForPrint.TBL_VCOORD_OUTLET_FOR_PRINTRow).SIRET = "2000/000000/07"
                    CType(tbl.Rows(0), DTS_CoordOutletForPrint.TBL_VCOORD_OUTLET_FOR_PRINTRow).CAPITAL = "SAS au Capital de : 1000000 €"
                Case 2
                    CType(tbl.Rows(0), DTS_CoordOutletForPrint.TBL_VCOORD_OUTLET_FOR_PRINTRow).VAT = "4000000000"
                    CType(tbl.Rows(0), DTS_CoordOutletForPrint.TBL_VCOORD_OUTLET_FOR_PRINTRow).SIRET = "2000/000000/07"
                    CType(tbl.Rows(0), DTS_CoordOutletForPrint.TBL_VCOORD_OUTLET_FOR_PRINTRow).CAPITAL = "SAS au Capital de : 1000000 €"

                Case 16
                    CType(tbl.Rows(0), DTS_CoordOutletForPrint.TBL_VCOORD_OUTLET_FOR_PRINTRow).VAT = "20-0000000-E"
                    CType(tbl.Rows(0), DTS_CoordOutletForPrint.TBL_VCOORD_OUTLET_FOR_PRINTRow).CAPITAL = "SAS au Capital de : 1000000 €"
                Case Else
                    If (tbl.Rows.Count = 0) Then
                        Dim rw As DTS_CoordOutletForPrint.TBL_VCOORD_OUTLET_FOR_PRINTRow
                        rw = tbl.NewTBL_VCOORD_OUTLET_FOR_PRINTRow
                        tbl.AddTBL_VCOORD_OUTLET_FOR_PRINTRow(rw)
                    End If
                    CType(tbl.Rows(0), DTS_CoordOutletForPrint.TBL_VCOORD_OUTLET_FOR_PRINTRow).VAT = "XXXXX"
                    CType(tbl.Rows(0), DTS_CoordOutletForPrint.TBL_VCOORD_OUTLET_FOR_PRINTRow).SIRET = "XXXXX"
                    CType(tbl.Rows(0), DTS_CoordOutletForPrint.TBL_VCOORD_OUTLET_FOR_PRINTRow).APE = "XXXXX"
                    CType(tbl.Rows(0), DTS_CoordOutletForPrint.TBL_VCOORD_OUTLET_FOR_PRINTRow).CAPITAL = "XXXXX"
            End Select

            ' Stored after the overrides, so later calls see the edited row, not the raw service
            ' result.
            m_tblOutletForPrints.Add(idSite, tbl)
        End If
        ' Returns a copy so callers may edit or dispose the result without changing the cached
        ' table.
        Return CType(CType(m_tblOutletForPrints.Item(idSite), DTS_CoordOutletForPrint.TBL_VCOORD_OUTLET_FOR_PRINTDataTable).Copy, DTS_CoordOutletForPrint.TBL_VCOORD_OUTLET_FOR_PRINTDataTable)
    End Function

    ''' <summary>
    ''' Keyed by user id; each value is a one-row table with the user's mail and the
    ''' initial-and-name text, never evicted.
    ''' </summary>
    Private Shared m_userInfos As New Hashtable

    Public Shared Function getMailAndInitiale(ByVal idUser As Integer) As DTS_MailAndInitiale.TBLDataTable


        If m_userInfos.ContainsKey(idUser) Then
            ' Unlike getTblCartouche, this returns the cached table itself, so a caller's edits
            ' would show up in later calls.
            Return CType(m_userInfos(idUser), DTS_MailAndInitiale.TBLDataTable)
        End If


        ' The second column is the first letter of prenom, a dot, then nom, with no space between.
        Dim rq As String = "select MAIL, left(prenom, 1)+ '.' + nom as INITIALEANDNAME from utilisateur where idutilisateur = " & idUser
        Dim ds As DataSet = webFreeRequest.ExecuteRequest(rq)
        Dim dts As New DTS_MailAndInitiale
        Dim rw As DTS_MailAndInitiale.TBLRow = dts.TBL.NewTBLRow

        ' Reads the first row by column position (0 mail, 1 name); when no user matches, the
        ' indexing throws before anything is cached, so the next call runs the query again.
        rw.MAIL = ds.Tables(0).Rows(0)(0)
        rw.INITIALEANDNAME = ds.Tables(0).Rows(0)(1)
        dts.TBL.AddTBLRow(rw)

        m_userInfos.Add(idUser, dts.TBL.Copy)

        Return CType(m_userInfos(idUser), DTS_MailAndInitiale.TBLDataTable)
    End Function

    ''' <summary>
    ''' Returns the dialog's isSent only when the user confirms; cancelling, or an exception before
    ''' that assignment, leaves False.
    ''' </summary>
    Public Shared Function PrintWithTraces(ByVal infos As CPrinterInfos) As Boolean
        Dim isSent As Boolean = False
        Try

            Using frm As New FRM_SelectReportNew(infos)

            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                isSent = frm.isSent
                ' isSent is read before printing, so a failure inside AfficheOuImprime still
                ' returns the dialog's value after the error dialog closes.
                AfficheOuImprime(infos, frm.FileName, frm.GetPrinter)
            End If
            End Using
        Catch ex As Exception
            Dim oFrmError As New FRM_Erreur(ressource.GetString("Error_GettingReport"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_ReceivingCheckList"), FRM_Erreur.MessageErreurIcone.Error)
            oFrmError.ShowDialog()
            oFrmError.Dispose()
        End Try
        Return isSent
    End Function

    ''' <summary>
    ''' Loads the template with the infos' data, then previews it or prints it on the printer chosen.
    ''' </summary>
    Private Shared Sub AfficheOuImprime(ByVal infos As CPrinterInfos, ByVal fileName As String, ByVal prt As String)
        ' The Finally ends the wait display even when Load or SetDataSource throws; the exception
        ' then reaches the caller's error dialog.
        DebutAttente()
        Dim rap As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Try
            rap.Load(fileName)
            rap.SetDataSource(infos.getDataset)
        Finally
            FinAttente(False)
        End Try
        ' A Nothing printer means preview; the report stays open as the viewer's source, so it is
        ' not closed here.
        If prt Is Nothing Then
            Dim frmr As New FRM_Report(infos.getDocumentTitle)
            frmr.MdiParent = m_MDI
            frmr.CRV_Viewer.ReportSource = rap
            frmr.ExportFileName = infos.getExportName
            frmr.Show()
        Else
            rap.PrintOptions.PrinterName = prt
            ' Prints one uncollated copy, then closes and disposes the engine document, since
            ' nothing else holds it.
            rap.PrintToPrinter(1, False, 0, 0)
            rap.Close()
            rap.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as PrintWithTraces, but the dialog opens on infos' folder name, an empty file name
    ''' counts as cancel, and no sent flag is returned.
    ''' </summary>
    Public Shared Sub Print(ByVal infos As CPrinterInfos)

        Try

            Using frm As New Frm_SelectOnlyReport(infos.getFolderName)

            If frm.ShowDialog = Windows.Forms.DialogResult.OK AndAlso frm.FileName <> "" Then
                AfficheOuImprime(infos, frm.FileName, frm.GetPrinter)
            End If
            End Using
        Catch ex As Exception
            Dim oFrmError As New FRM_Erreur(ressource.GetString("Error_GettingReport"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_ReceivingCheckList"), FRM_Erreur.MessageErreurIcone.Error)
            oFrmError.ShowDialog()
            oFrmError.Dispose()
        End Try

    End Sub

End Class
