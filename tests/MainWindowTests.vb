''' <summary>
''' Checks the main window's start state, that its terms button opens a Terms of Use window holding
''' the disclaimer, and that cmd_fin closes that window along with the main one, leaving it
''' disposed. Each test opens its own window through OpenMain and closes what it opened.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Sub OpensWithItsDefaults()
        Dim f = OpenMain()
        Assert.Equal("NC Code Generator For Thread Mill V2.1", f.Text)
        Assert.NotNull(f.PictureBox1.Image)
        Assert.True(f.Radioabs.Checked)
        Assert.True(f.Radiodpn.Checked)
        Assert.True(f.Radiomain.Checked)
        Assert.True(f.CheckBox1.Checked)
        Assert.False(f.cmb_hzai.Visible)
        f.Close()
    End Sub

    <Fact>
    Sub TermsOfUseOpensTheTermsWindow()
        Dim f = OpenMain()
        f.Button_to_Terms_of_service.PerformClick()
        Dim terms = Application.OpenForms.OfType(Of Form2_Terms_of_service).Single()
        Assert.True(terms.Visible)
        Assert.Equal("Terms of Use", terms.Text)
        Assert.Contains("not responsible", terms.txt_terms.Text)
        terms.Close()
        f.Close()
    End Sub

    <Fact>
    Sub CloseClosesTheTermsWindowAndTheMainWindow()
        Dim f = OpenMain()
        f.Button_to_Terms_of_service.PerformClick()
        f.cmd_fin.PerformClick()
        Assert.Empty(Application.OpenForms.OfType(Of Form2_Terms_of_service))
        Assert.True(f.IsDisposed)
    End Sub
End Class
