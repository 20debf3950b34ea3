''' <summary>Jobs 6 to 8: the period, the company and the users.</summary>
Public Class SetupTests
    Inherits ProgramTest

    <Fact>
    Public Sub SetupPeriodSavesMonthAndYear()
        StartLoggedIn()
        Dim seen = Ui.Shown.Count
        Ui.Run(Sub()
                   Forms.MDIParent.RibbonButtonPeriod.PerformClick()
                   Dim form = Forms.PeriodForm
                   ' The period form opens as a child of the main window.
                   Assert.Same(Forms.MDIParent, form.MdiParent)
                   ' The month box starts on today's month, named in Indonesian.
                   Assert.Equal(GetMonthName(Date.Today.Month, "ID"), form.ComboBoxMonth.Text)
                   ' Index 5 is the sixth month, so the form saves month 6 with the typed year.
                   ' DATE_PERIOD and the status bar then show "Juni" followed by that year.
                   form.ComboBoxMonth.SelectedIndex = 5
                   form.txtYear.Text = "2016"
                   form.ToolStripButtonSave.PerformClick()
                   Assert.Equal("Juni 2016", DATE_PERIOD)
                   Assert.Equal("Juni 2016", Forms.MDIParent.ToolStripStatusLabelPeriod.Text)
               End Sub)
        Assert.Contains("Sukses Diperbarui|Data telah berhasil diperbarui", Ui.ShownSince(seen))
        Dim period = Query("SELECT month, year FROM tbl_period")
        ' Both values are compared as strings.
        Assert.Equal({"6", "2016"}, {period.Rows(0)(0).ToString(), period.Rows(0)(1).ToString()})
    End Sub

    <Fact>
    Public Sub PeriodYearMustHaveFourDigits()
        StartLoggedIn()
        Ui.Run(Sub()
                   Forms.MDIParent.RibbonButtonPeriod.PerformClick()
                   ' A two-digit year is refused with an error on the year box.
                   Forms.PeriodForm.txtYear.Text = "16"
                   Forms.PeriodForm.ToolStripButtonSave.PerformClick()
                   Assert.Equal("Silahkan isi tahun periode dengan 4 angka", ErrorOf(Forms.PeriodForm, Forms.PeriodForm.txtYear))
               End Sub)
        ' tbl_period already holds the current year before any save, and the refused save leaves
        ' it unchanged.
        Assert.Equal(Date.Today.Year.ToString(), Query("SELECT year FROM tbl_period").Rows(0)(0).ToString())
    End Sub

    <Fact>
    Public Sub SetupCompanyFirstEntryThenEdit()
        ' No company row is inserted here, so the test fills CompanyForm directly after login.
        StartProgram()
        Login("admin", "admin")
        Dim seen = Ui.Shown.Count
        Ui.Run(Sub()
                   Dim form = Forms.CompanyForm
                   form.txtName.Text = "PT CONTOH MAKMUR"
                   form.txtNPWP.Text = CompanyNpwp
                   form.txtAddr.Text = "JAKARTA"
                   form.ToolStripButtonSave.PerformClick()
                   Assert.Equal("PT CONTOH MAKMUR", Forms.MDIParent.ToolStripStatusLabelCompany.Text)
                   Assert.True(Forms.MDIParent.ToolStripStatusLabelCompany.Visible)
                   ' After the first save the name box is locked; Update unlocks the fields for
                   ' editing.
                   Assert.False(form.txtName.Enabled)
                   form.ToolStripButtonUpdate.PerformClick()
                   ' The apostrophe in the address must be stored intact.
                   form.txtAddr.Text = "JL. MAS'UD BANDUNG"
                   form.ToolStripButtonSave.PerformClick()
               End Sub)
        Assert.Contains("Sukses Disimpan|Data telah berhasil disimpan", Ui.ShownSince(seen))
        Assert.Contains("Sukses Diperbarui|Data telah berhasil diperbarui", Ui.ShownSince(seen))
        Dim company = Query("SELECT name, npwp, address FROM tbl_company")
        ' Saving the edit updates the one company row and adds no second row.
        Assert.Equal(1, company.Rows.Count)
        Assert.Equal({"PT CONTOH MAKMUR", CompanyNpwp, "JL. MAS'UD BANDUNG"}, company.Rows(0).ItemArray.Select(Function(v) v.ToString()).ToArray())
    End Sub

    <Fact>
    Public Sub CompanyNeedsAFullNpwpAndKeepsOneInUse()
        StartLoggedIn()
        Ui.Run(Sub()
                   Forms.MDIParent.RibbonButtonCompany.PerformClick()
                   Dim form = Forms.CompanyForm
                   form.ToolStripButtonUpdate.PerformClick()
                   ' A four-digit NPWP is refused.
                   form.txtNPWP.Text = "0123"
                   form.ToolStripButtonSave.PerformClick()
                   Assert.Equal("Silahkan isi/lengkapi NPWP perusahaan wajib pajak", ErrorOf(form, form.txtNPWP))
               End Sub)
        ' A stored invoice that names the company NPWP as its buyer blocks any change to that
        ' NPWP.
        Execute("INSERT INTO faktur_pm (npwpLawanTransaksi) VALUES (@p0)", CompanyNpwp)
        Dim seen = Ui.Shown.Count
        Ui.Run(Sub()
                   Dim form = Forms.CompanyForm
                   ' The form is still in edit mode from the first block, so this save tries the
                   ' NPWP change.
                   form.txtNPWP.Text = "019999999999000"
                   form.ToolStripButtonSave.PerformClick()
               End Sub)
        Assert.Contains("Gagal Diperbarui|Tidak dapat mengubah NPWP yang sudah ada di Faktur Pajak Masukan", Ui.ShownSince(seen))
        ' The company keeps its original NPWP.
        Assert.Equal(CompanyNpwp, Query("SELECT npwp FROM tbl_company").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub SetupUsersAddEditDelete()
        StartLoggedIn()
        Dim seen = Ui.Shown.Count
        Ui.Run(Sub()
                   Forms.MDIParent.RibbonButtonUser.PerformClick()
                   Dim form = Forms.UserForm
                   form.ToolStripButtonAdd.PerformClick()
                   form.txtUsername.Text = "budi"
                   form.txtFullname.Text = "Budi Santoso"
                   form.txtPassword.Text = "rahasia"
                   form.ToolStripButtonSave.PerformClick()
                   Assert.Equal({"budi"}, form.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray())
                   ' Ticking the row picks which user Update edits.
                   form.ListView1.Items(0).Checked = True
                   form.ToolStripButtonUpdate.PerformClick()
                   form.txtFullname.Text = "Budi S."
                   form.txtPassword.Text = "baru"
                   form.ToolStripButtonSave.PerformClick()
                   Assert.Equal("Budi S.", form.ListView1.Items(0).SubItems(2).Text)
               End Sub)
        Assert.Contains("Simpan Data|Data berhasil disimpan", Ui.ShownSince(seen))
        ' The new password is stored as EncodeBase64 of its text.
        Assert.Equal(EncodeBase64("baru"), Query("SELECT password FROM tbl_user WHERE username = @p0", "budi").Rows(0)(0))
        Ui.Run(Sub()
                   Forms.UserForm.ListView1.Items(0).Checked = True
                   ' Deleting the ticked user empties the list and leaves only the admin in
                   ' tbl_user.
                   Forms.UserForm.ToolStripButtonDelete.PerformClick()
                   Assert.Equal(0, Forms.UserForm.ListView1.Items.Count)
               End Sub)
        Assert.Contains("Hapus Data|Data telah dihapus!", Ui.ShownSince(seen))
        Assert.Equal(1, Count("tbl_user"))
    End Sub

    <Fact>
    Public Sub UserFieldsMustBeFilledAndNamesUnique()
        StartLoggedIn()
        Dim seen = Ui.Shown.Count
        Ui.Run(Sub()
                   Forms.MDIParent.RibbonButtonUser.PerformClick()
                   Dim form = Forms.UserForm
                   form.ToolStripButtonAdd.PerformClick()
                   ' Saving with every field empty puts an error on each of the three boxes.
                   form.ToolStripButtonSave.PerformClick()
                   Assert.Equal("Silahkan isi username", ErrorOf(form, form.txtUsername))
                   Assert.Equal("Silahkan isi nama lengkap", ErrorOf(form, form.txtFullname))
                   Assert.Equal("Silahkan isi password", ErrorOf(form, form.txtPassword))
                   ' A username that already exists is refused, and no row is added.
                   form.txtUsername.Text = "admin"
                   form.txtFullname.Text = "Lain"
                   form.txtPassword.Text = "lain"
                   form.ToolStripButtonSave.PerformClick()
               End Sub)
        Assert.Contains("Tambah Data|Maaf, Username 'admin' sudah ada", Ui.ShownSince(seen))
        Assert.Equal(1, Count("tbl_user"))
    End Sub

    <Fact>
    Public Sub TrialAllowsOneUserBesideTheAdmin()
        ' With the admin and budi already stored, adding a third user without a licence is
        ' refused.
        Execute("INSERT INTO tbl_user (username, password, fullname) VALUES (@p0, @p1, @p2)", "budi", EncodeBase64("rahasia"), "Budi")
        StartLoggedIn()
        Dim seen = Ui.Shown.Count
        Ui.Run(Sub()
                   Forms.MDIParent.RibbonButtonUser.PerformClick()
                   Forms.UserForm.ToolStripButtonAdd.PerformClick()
                   ' The form stays on tab 0 instead of opening the entry tab.
                   Assert.Equal(0, Forms.UserForm.TabControl1.SelectedIndex)
               End Sub)
        Assert.Contains("Tambah Data|Masukkan lisensi untuk dapat menambah data.", Ui.ShownSince(seen))
    End Sub

End Class
