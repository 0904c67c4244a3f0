''' <summary>
''' Lets the user print or preview the grid in xg, and choose the printer, orientation and page
''' range. On load it wraps xg in a GridPrintDocument, then showdata copies that document's settings
''' into the form's controls. Before printing, previewing or opening the printer dialog,
''' set_printer_options writes the controls back into the document, so any edits made on the form
''' reach the output. xg is read only at load, so it has to be assigned before the form is shown.
''' </summary>
Public Class dbaxgprint
    Dim oPrintDoc As Xceed.Grid.GridPrintDocument
    Public xg As Xceed.Grid.GridControl

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub

    Private Sub btnprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprint.Click
        Try
            set_printer_options()
            ' The form closes only after Print returns; if an exception occurs, its message is
            ' shown and the form stays open for another try.
            oPrintDoc.Print()
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnprev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprev.Click
        Try
            Using pv As New PrintPreviewDialog
                set_printer_options()
                pv.Document = oPrintDoc
                pv.ShowDialog()
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub dbaxgprint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            initialise_form(Me, False)
            oPrintDoc = New Xceed.Grid.GridPrintDocument(Me.xg)
            showdata()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnprinter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprinter.Click
        Try
            Dim ppd As New PrintDialog
            ppd.Document = dbamdi.psd.Document
            ppd.AllowCurrentPage = True
            ppd.AllowSomePages = True
            ppd.UseEXDialog = True
            ' Form values are pushed into the document first, so the dialog opens with the
            ' orientation and range now shown on the form.
            set_printer_options()
            ppd.PrinterSettings = oPrintDoc.PrinterSettings
            If ppd.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' On OK the chosen settings replace the document's and showdata refreshes the
                ' controls; on cancel nothing changes.
                oPrintDoc.PrinterSettings = ppd.PrinterSettings
                showdata()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub showdata()
        Try
            txtprinter.Text = oPrintDoc.PrinterSettings.PrinterName
            chkland.Checked = oPrintDoc.DefaultPageSettings.Landscape
            Dim pall As Boolean = (oPrintDoc.PrinterSettings.PrintRange = Printing.PrintRange.AllPages)
            chkall.Checked = pall
            txtfrompage.Enabled = Not pall
            txttopage.Enabled = Not pall
            ' A page number of 0 is replaced so the boxes show a usable range, which is 1 to 9999
            ' when neither page has been set.
            If oPrintDoc.PrinterSettings.FromPage = 0 Then
                oPrintDoc.PrinterSettings.FromPage = 1
            End If
            If oPrintDoc.PrinterSettings.ToPage = 0 Then
                oPrintDoc.PrinterSettings.ToPage = 9999
            End If
            txttopage.Text = oPrintDoc.PrinterSettings.ToPage
            txtfrompage.Text = oPrintDoc.PrinterSettings.FromPage
        Catch ex As Exception
        End Try
    End Sub

    Private Sub chkall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkall.Click
        ' Only the boxes change here; the range itself reaches the document in
        ' set_printer_options.
        txtfrompage.Enabled = Not chkall.Checked
        txttopage.Enabled = Not chkall.Checked
    End Sub

    Private Sub set_printer_options()
        oPrintDoc.DefaultPageSettings.Landscape = chkland.Checked
        If chkall.Checked Then
            oPrintDoc.PrinterSettings.PrintRange = Printing.PrintRange.AllPages
        Else
            oPrintDoc.PrinterSettings.PrintRange = Printing.PrintRange.SomePages
            ' Val returns 0 for text that does not start with a number, so "abc" leaves the
            ' previous FromPage in place; only positive values are applied.
            Dim pval As Integer = Val(txtfrompage.Text)
            If pval > 0 Then oPrintDoc.PrinterSettings.FromPage = pval
            pval = Val(txttopage.Text)
            If pval > 0 Then oPrintDoc.PrinterSettings.ToPage = pval
        End If
    End Sub
End Class
