''' <summary>
''' Edits the single accounting period kept in tbl_period. On load the month box is filled with
''' Indonesian month names and set from the first row, whose ID is kept in periodId. Save checks the
''' inputs, updates that row by its ID, rebuilds DATE_PERIOD and refreshes the main window's period
''' label.
''' </summary>
Public Class PeriodForm
    Private strBar, strMsg As String
    Private tblName As String = "tbl_period"
    Private periodId As String

    Private Sub PeriodForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComboBoxMonth.Items.Clear()
        For month As Integer = 1 To 12
            ComboBoxMonth.Items.Add(GetMonthName(month, "ID"))
        Next
        ' LoginForm.MandatoryPeriod made the one period row at the first login.
        Dim frmData As String(,) = DbGetData(tblName, {"ID", "month", "year"}, Nothing)
        periodId = frmData(0, 0)
        ' Stored months run from 1 to 12 and list indexes from 0 to 11, so month 6 selects index
        ' 5, "Juni".
        ComboBoxMonth.SelectedIndex = CInt(frmData(0, 1)) - 1
        txtYear.Text = frmData(0, 2)
    End Sub

    Private Sub ToolStripButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSave.Click
        ErrorProvider1.Clear()
        If ComboBoxMonth.SelectedIndex < 0 Then
            ErrorProvider1.SetError(ComboBoxMonth, "Silahkan pilih bulan periode")
            Exit Sub
        End If
        ' Like "####" needs exactly four digits, so "2016" passes, while "16" and "2016 " fail.
        If Not (txtYear.Text Like "####") Then
            ErrorProvider1.SetError(txtYear, "Silahkan isi tahun periode dengan 4 angka")
            Exit Sub
        End If
        Dim month As Integer = ComboBoxMonth.SelectedIndex + 1
        Dim data As String(,) = {{"month", month.ToString()}, {"year", txtYear.Text}}
        DbUpdate(tblName, data, {{"ID", periodId}})
        ' As LoginForm.MandatoryPeriod does, the status bar shows the new period.
        DATE_PERIOD = GetMonthName(month, "ID") & " " & txtYear.Text
        UpdateMdiParent("ToolStripStatusLabelPeriod", "Show")
        strBar = "Sukses Diperbarui" : strMsg = "Data telah berhasil diperbarui"
        MessageBox.Show(strMsg, strBar, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

End Class
