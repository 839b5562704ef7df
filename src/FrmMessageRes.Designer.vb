<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMessageRes
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			Static fTerminateCalled As Boolean
			If Not fTerminateCalled Then
				fTerminateCalled = True
			End If
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents CmdOK As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.CmdOK = New System.Windows.Forms.Button()
        Me.TxtMess = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'CmdOK
        '
        Me.CmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.CmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOK.Location = New System.Drawing.Point(248, 108)
        Me.CmdOK.Name = "CmdOK"
        Me.CmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOK.Size = New System.Drawing.Size(49, 41)
        Me.CmdOK.TabIndex = 1
        Me.CmdOK.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdOK.UseVisualStyleBackColor = False
        '
        'TxtMess
        '
        Me.TxtMess.Location = New System.Drawing.Point(4, 5)
        Me.TxtMess.Multiline = True
        Me.TxtMess.Name = "TxtMess"
        Me.TxtMess.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtMess.Size = New System.Drawing.Size(292, 93)
        Me.TxtMess.TabIndex = 2
        '
        'FrmMessageRes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(301, 153)
        Me.ControlBox = False
        Me.Controls.Add(Me.TxtMess)
        Me.Controls.Add(Me.CmdOK)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(160, 114)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmMessageRes"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "T"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Friend WithEvents TxtMess As System.Windows.Forms.TextBox
#End Region 
End Class
