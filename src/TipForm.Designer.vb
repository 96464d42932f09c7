<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TipForm
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents lblTips As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.cmdOK = New System.Windows.Forms.Button
		Me.lblTips = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.lblTips.Location = New System.Drawing.Point(24, 20)
		Me.lblTips.Name = "lblTips"
		Me.lblTips.Size = New System.Drawing.Size(400, 180)
		Me.lblTips.TabIndex = 0
		Me.lblTips.Text = "- Put templates (.xls or .xlsx) in the template folder: they are listed when the program starts." & vbCrLf & vbCrLf & _
			"- The settings of each template are saved beside it as an .ini named after the template's name up to its first dot." & vbCrLf & vbCrLf & _
			"- Put holiday files in the holiday folder, and pick one with Change in Modify." & vbCrLf & vbCrLf & _
			"- A date range spans at most two calendar years." & vbCrLf & vbCrLf & _
			"- The calendar is written to the output folder, named the start year followed by the template's name."
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(183, 212)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.Size = New System.Drawing.Size(81, 25)
		Me.cmdOK.TabIndex = 1
		Me.cmdOK.Text = "&OK"
		Me.cmdOK.UseVisualStyleBackColor = False
		Me.AcceptButton = Me.cmdOK
		Me.CancelButton = Me.cmdOK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(448, 252)
		Me.Controls.Add(Me.lblTips)
		Me.Controls.Add(Me.cmdOK)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "TipForm"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Tips"
		Me.ResumeLayout(False)
	End Sub
#End Region
End Class
