Imports ASCII_Table_Wizard

Public Class AsciiTableTests

    <Fact>
    Public Sub ShowsAsciiAtStartThenExtendedThenAsciiAgain()
        ' Each assert reads txtDisplay straight after a Checked change, so the test depends on the
        ' form rebuilding the table as soon as the option changes.
        Using form As New ASCII_Table_Wizard.ASCII_Table_Wizard()
            form.Show()
            Assert.Contains("(nul)   0 $00", form.txtDisplay.Text)
            Assert.Contains("(del)  127 $7F", form.txtDisplay.Text)

            form.optExtended.Checked = True
            Assert.Contains("128 $80", form.txtDisplay.Text)
            Assert.Contains("ÿ   255 $FF", form.txtDisplay.Text)
            ' The extended view replaces the ASCII rows rather than adding to them.
            Assert.DoesNotContain("(nul)", form.txtDisplay.Text)

            form.optASCII.Checked = True
            Assert.Contains("(nul)   0 $00", form.txtDisplay.Text)
            Assert.DoesNotContain("255 $FF", form.txtDisplay.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CloseEndsTheForm()
        ' There is no Using here, because clicking Close is expected to dispose the form by
        ' itself.
        Dim form As New ASCII_Table_Wizard.ASCII_Table_Wizard()
        form.Show()
        form.btnClose.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

End Class
