Option Strict Off
Option Explicit On

''' <summary>
''' The dialog fills its captions from the application's assembly information when it loads, and
''' closes when OK is pressed, so it keeps no state of its own.
''' </summary>
Friend Class AboutForm
    Inherits System.Windows.Forms.Form

    ' ********************************************************************************
    ' ********************************************************************************
    '  <Function Description>
    '   Show the name, version, copyright and description of the program
    ' --------------------------------------------------------------------------------
    '  <Return>
    '   None
    ' --------------------------------------------------------------------------------
    '  <Argument Description>
    '   None
    ' ********************************************************************************
    ' ********************************************************************************
    Private Sub frmAbout_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Every caption comes from My.Application.Info, which reads the assembly attributes. To
        ' change the product name or other details, edit the assembly information, not this form.
        Me.Text = "About " & My.Application.Info.ProductName
        lblProductName.Text = My.Application.Info.ProductName
        lblVersion.Text = "Version " & My.Application.Info.Version.ToString
        lblCopyright.Text = My.Application.Info.Copyright
        lblDescription.Text = My.Application.Info.Description
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

End Class
