' Provides the print, computer-selection, print-layout, close and row-detail handlers of the
' MachineViewExport form. The event log prints through a printer dialog and then a landscape
' preview bound to ugEventLog. Choosing computers or toggling the remote, local or all-computers
' checkboxes ends in HandleGreyItems. The three grids share one print setup that sizes columns and
' fits them to one page width. Closing the form drops both datasets, and double-clicking an audit
' row opens that record in a dialog.
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.Printing
Imports FileSureCSharp
Imports TracerX
Imports Utility
Imports Utility.RALRAREXLog
Imports FileSureCommon

Partial Public Class MachineViewExport
    Inherits System.Windows.Forms.Form

#Region "Eventlog handler"

    Private Sub bnPrintEventLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnPrintEventLog.Click
        Using (Log.InfoCall())
            ' Both objects are owned by this click and released when the inner Using block ends.
            Using Document As New UltraGridPrintDocument(), PrintPreviewDialog As New UltraPrintPreviewDialog()
                ' Printer choice comes first, so cancelling returns before any setting is applied;
                ' the Using blocks still release both objects.
                If pdSelectPrinter.ShowDialog <> DialogResult.OK Then Return
                Document.PrinterSettings = pdSelectPrinter.PrinterSettings
                ' Binding ugEventLog means its InitializePrint handler below sets column widths
                ' and page fit for this printout.
                Document.Grid = ugEventLog
                Document.DefaultPageSettings.Landscape = True
                ' Margins are in hundredths of an inch, so 50 leaves half an inch on the left and
                ' right of the landscape page.
                Document.DefaultPageSettings.Margins.Left = 50
                Document.DefaultPageSettings.Margins.Right = 50
                ' Assign the UltraGridPrintDocument to the UltraPrintPreviewDialog...
                PrintPreviewDialog.Document = Document
                PrintPreviewDialog.Name = "PrintPreviewDialog"
                PrintPreviewDialog.PreviewSettings.Zoom = 1.0
                PrintPreviewDialog.Document.DocumentName = "Event Log"
                PrintPreviewDialog.Text = "text"
                ' The preview is modal and owned by this form; both objects are disposed only
                ' after the user closes it.
                PrintPreviewDialog.ShowDialog(Me)
            End Using
        End Using
    End Sub

    Private Sub bnSelectComputers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnSelectComputers.Click
        Using (Log.InfoCall())
            Dim AllComputers As List(Of String) = FileSureConfiguration.EnumSlaveMachines
            ' The current m_machines list seeds the checked items, and it is replaced only on OK,
            ' so cancelling keeps the earlier selection.
            Dim dlg As New Dialogs.CheckListDlg(AllComputers, m_machines)
            dlg.m_title = "Select computers"
            If dlg.ShowDialog() = DialogResult.OK Then
                m_machines = dlg.m_checkedItems
                ' The selection change is handled the same way as the checkbox handlers, by
                ' calling HandleGreyItems.
                HandleGreyItems()
            End If
        End Using
    End Sub

    Private Sub cbRemoteComputer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbRemoteComputer.CheckedChanged
        Using (Log.InfoCall())
            HandleGreyItems()
        End Using
    End Sub

    Private Sub cbLocalComputer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbLocalComputer.CheckedChanged
        HandleGreyItems()
    End Sub

    Private Sub cbAllComputers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAllComputers.CheckedChanged
        HandleGreyItems()
    End Sub

#End Region

#Region "Formatting for printing"

    Private Sub uAuditGrid_InitializePrint(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.CancelablePrintEventArgs) Handles uAuditGrid.InitializePrint
        ' Columns of the first band are sized to the content of visible rows only, not to every
        ' row in the data.
        e.PrintLayout.Bands(0).PerformAutoResizeColumns(False, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows)
        ' A value of 1 scales the printout so all columns fit one page width, while rows may still
        ' run over several pages.
        e.DefaultLogicalPageLayoutInfo.FitWidthToPages = 1
    End Sub


    Private Sub ugEventLog_InitializePrint(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.CancelablePrintEventArgs) Handles ugEventLog.InitializePrint
        e.PrintLayout.Bands(0).PerformAutoResizeColumns(False, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows)
        e.DefaultLogicalPageLayoutInfo.FitWidthToPages = 1
    End Sub

    Private Sub ugEvents_InitializePrint(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.CancelablePrintEventArgs) Handles ugEvents.InitializePrint
        e.PrintLayout.Bands(0).PerformAutoResizeColumns(False, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows)
        e.DefaultLogicalPageLayoutInfo.FitWidthToPages = 1
    End Sub
#End Region

#Region " Dispose of form "

    Private Sub MachineViewExport_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Clearing these references lets the forced collection below reclaim the datasets once the
        ' form is closed.
        dsetEvents = Nothing
        dsetEventLog = Nothing
        GC.Collect()
    End Sub

#End Region

#Region "Summary view handler"

    Private Sub uAuditGrid_DoubleClickRow(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles uAuditGrid.DoubleClickRow
        ' A row index of -1 returns without opening a dialog.
        If e.Row.Index = -1 Then Return
        Dim ev As AuditRecord
        ' A top-level row uses its own index, and a child row uses its parent's index, so a child
        ' under row 3 opens GetRow(3).
        If (e.Row.ParentRow Is Nothing) Then
            ev = GetRow(e.Row.Index)
        Else
            ev = GetRow(e.Row.ParentRow.Index)
        End If
        Dim dlg As New Generic_Dialogs.FileAuditRecordDlg(ev)
        dlg.ShowDialog()
    End Sub

#End Region

End Class
