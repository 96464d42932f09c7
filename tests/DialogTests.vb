''' <summary>
''' About and Tips, the two dialogs that MainForm opens.
''' </summary>
Public Class DialogTests

    <Fact>
    Public Sub AboutShowsTheProgramInfoAndTipsShowTheirText()
        Dim asmProgram As Reflection.Assembly = GetType(AboutForm).Assembly

        Using frmAbout As New AboutForm
            frmAbout.Show()
            Assert.Equal("XLCalendar", frmAbout.lblProductName.Text)
            Assert.Equal("Version " & asmProgram.GetName().Version.ToString(), frmAbout.lblVersion.Text)
            Assert.Equal(asmProgram.GetCustomAttributes(GetType(Reflection.AssemblyCopyrightAttribute), False).Cast(Of Reflection.AssemblyCopyrightAttribute)().Single().Copyright, frmAbout.lblCopyright.Text)
            Assert.NotEqual("", frmAbout.lblDescription.Text)
            ' OK must close the dialog, and a form opened with Show is disposed when it closes,
            ' which the next assertion checks.
            frmAbout.cmdOK.PerformClick()
            Assert.True(frmAbout.IsDisposed)
        End Using

        Using frmTips As New TipForm
            frmTips.Show()
            Assert.Contains("first dot", frmTips.lblTips.Text)
        End Using
    End Sub

End Class
