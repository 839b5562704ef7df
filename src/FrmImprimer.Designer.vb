<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImprimer
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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

    Private components As System.ComponentModel.IContainer
    'Remarque : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents cmdEP As System.Windows.Forms.Button
    Friend WithEvents CmdMessage As System.Windows.Forms.Button
    Friend WithEvents crAper As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents LstModeles As System.Windows.Forms.ListBox
    Public WithEvents RdbType0 As System.Windows.Forms.RadioButton
    Public WithEvents RdbType1 As System.Windows.Forms.RadioButton
    Public WithEvents LblChamps0 As System.Windows.Forms.Label
    Public WithEvents FraTout As System.Windows.Forms.Panel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmImprimer))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.FraTout = New System.Windows.Forms.Panel
        Me.CmdMessage = New System.Windows.Forms.Button
        Me.cmdEP = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.LstModeles = New System.Windows.Forms.ListBox
        Me.RdbType0 = New System.Windows.Forms.RadioButton
        Me.RdbType1 = New System.Windows.Forms.RadioButton
        Me.LblChamps0 = New System.Windows.Forms.Label
        Me.crAper = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Me.FraTout.SuspendLayout()
        Me.SuspendLayout()
        '
        'FraTout
        '
        Me.FraTout.BackColor = System.Drawing.SystemColors.Control
        Me.FraTout.Controls.Add(Me.CmdMessage)
        Me.FraTout.Controls.Add(Me.cmdEP)
        Me.FraTout.Controls.Add(Me.TextBox1)
        Me.FraTout.Controls.Add(Me.LstModeles)
        Me.FraTout.Controls.Add(Me.RdbType0)
        Me.FraTout.Controls.Add(Me.RdbType1)
        Me.FraTout.Controls.Add(Me.LblChamps0)
        Me.FraTout.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FraTout.Location = New System.Drawing.Point(0, 0)
        Me.FraTout.Name = "FraTout"
        Me.FraTout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FraTout.Size = New System.Drawing.Size(305, 396)
        Me.FraTout.TabIndex = 0
        '
        'CmdMessage
        '
        Me.CmdMessage.Location = New System.Drawing.Point(8, 346)
        Me.CmdMessage.Name = "CmdMessage"
        Me.CmdMessage.Size = New System.Drawing.Size(45, 45)
        Me.CmdMessage.TabIndex = 15
        Me.CmdMessage.UseVisualStyleBackColor = True
        '
        'cmdEP
        '
        Me.cmdEP.Location = New System.Drawing.Point(251, 346)
        Me.cmdEP.Name = "cmdEP"
        Me.cmdEP.Size = New System.Drawing.Size(45, 45)
        Me.cmdEP.TabIndex = 14
        Me.cmdEP.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(12, 312)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(285, 20)
        Me.TextBox1.TabIndex = 13
        '
        'LstModeles
        '
        Me.LstModeles.BackColor = System.Drawing.Color.White
        Me.LstModeles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LstModeles.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LstModeles.Location = New System.Drawing.Point(8, 84)
        Me.LstModeles.Name = "LstModeles"
        Me.LstModeles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LstModeles.Size = New System.Drawing.Size(289, 223)
        Me.LstModeles.TabIndex = 8
        '
        'RdbType0
        '
        Me.RdbType0.BackColor = System.Drawing.SystemColors.Control
        Me.RdbType0.Checked = True
        Me.RdbType0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RdbType0.Location = New System.Drawing.Point(12, 12)
        Me.RdbType0.Name = "RdbType0"
        Me.RdbType0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RdbType0.Size = New System.Drawing.Size(284, 17)
        Me.RdbType0.TabIndex = 3
        Me.RdbType0.TabStop = True
        Me.RdbType0.Text = "d"
        Me.RdbType0.UseVisualStyleBackColor = False
        '
        'RdbType1
        '
        Me.RdbType1.BackColor = System.Drawing.SystemColors.Control
        Me.RdbType1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RdbType1.Location = New System.Drawing.Point(12, 35)
        Me.RdbType1.Name = "RdbType1"
        Me.RdbType1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RdbType1.Size = New System.Drawing.Size(285, 17)
        Me.RdbType1.TabIndex = 2
        Me.RdbType1.Text = "l"
        Me.RdbType1.UseVisualStyleBackColor = False
        '
        'LblChamps0
        '
        Me.LblChamps0.BackColor = System.Drawing.SystemColors.Control
        Me.LblChamps0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblChamps0.Location = New System.Drawing.Point(12, 64)
        Me.LblChamps0.Name = "LblChamps0"
        Me.LblChamps0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblChamps0.Size = New System.Drawing.Size(201, 17)
        Me.LblChamps0.TabIndex = 11
        Me.LblChamps0.Text = "M"
        '
        'crAper
        '
        Me.crAper.ActiveViewIndex = -1
        Me.crAper.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.crAper.Cursor = System.Windows.Forms.Cursors.Default
        Me.crAper.Location = New System.Drawing.Point(303, 0)
        Me.crAper.Name = "crAper"
        Me.crAper.ShowGroupTreeButton = False
        Me.crAper.ShowLogo = False
        Me.crAper.ShowParameterPanelButton = False
        Me.crAper.Size = New System.Drawing.Size(550, 307)
        Me.crAper.TabIndex = 2
        Me.crAper.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
        '
        'FrmImprimer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(865, 396)
        Me.Controls.Add(Me.crAper)
        Me.Controls.Add(Me.FraTout)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(159, 122)
        Me.MinimumSize = New System.Drawing.Size(685, 430)
        Me.Name = "FrmImprimer"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.FraTout.ResumeLayout(False)
        Me.FraTout.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
