''' <summary>
''' A dialog for Excel export settings (file name, sheet, format year and new-file mode) that reads
''' from and writes to the shared CompExportOptions. Loading the form fills the controls from
''' CompExportOptions. OK writes them back and sets dialogok to True, while Cancel sets it to False.
''' The browse button opens a save-file picker and puts the chosen path into txtfname.
''' </summary>
Public Class dbadatacompexp


    Private Sub btnsel_Click(sender As Object, e As EventArgs) Handles btnsel.Click
        Try

            Dim e_extension As String
            Dim e_filter As String
            Dim eftemp As String
            Dim eftemp1 As String

            eftemp = txtfname.Text
            e_extension = file_extL(eftemp)
            txtfname.Text = eftemp
            ' Puts the filter for the current extension first, so "book.xlsx" opens on the 2007
            ' filter and any other name opens on the .xls filter.
            If e_extension = "xlsx" Then
                e_filter = "Excel 2007 Files (*.xlsx)|*.xlsx|Excel Files (*.xls)|*.xls|XML Spreadsheet (*.xml)|*.xml"
            Else
                e_filter = "Excel Files (*.xls)|*.xls|Excel 2007 Files (*.xlsx)|*.xlsx|XML Spreadsheet (*.xml)|*.xml"
            End If
            eftemp = txtfname.Text
            eftemp1 = get_save_file_name(eftemp, e_filter, 1, "Select Excel File", "", True)
            txtfname.Text = eftemp
            ' An empty result keeps the typed name unchanged.
            If eftemp1 <> "" Then
                txtfname.Text = eftemp1
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub dbadatacompexp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' Clearing first keeps the format list free of duplicates if the form loads again.
            cmbformat.Items.Clear()
            cmbformat.Items.Add("2013")
            cmbformat.Items.Add("2010")
            cmbformat.Items.Add("2007")
            cmbformat.Items.Add("1997")

            txtfname.Text = CompExportOptions.fname
            txtsheet.Text = CompExportOptions.sheet
            cmbformat.Text = CompExportOptions.format
            chknew.Checked = CompExportOptions.newfilemode

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnok_Click(sender As Object, e As EventArgs) Handles btnok.Click
        Try
            CompExportOptions.fname = txtfname.Text
            CompExportOptions.sheet = txtsheet.Text
            CompExportOptions.format = cmbformat.Text
            CompExportOptions.newfilemode = chknew.Checked
            ' Only this handler sets dialogok to True.
            CompExportOptions.dialogok = True

            Me.Close()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btncan_Click(sender As Object, e As EventArgs) Handles btncan.Click
        CompExportOptions.dialogok = False
        Me.Close()
    End Sub
End Class
