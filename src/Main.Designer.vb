<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.btnEnterAPX = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.btnEnterFastboot = New System.Windows.Forms.Button()
        Me.btnEnterRecovery = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.btnDumpDmesgToDesktop = New System.Windows.Forms.Button()
        Me.btnViewDmesg = New System.Windows.Forms.Button()
        Me.btnLogcat = New System.Windows.Forms.Button()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtBLVersion = New System.Windows.Forms.TextBox()
        Me.btnExtractBLVersion = New System.Windows.Forms.Button()
        Me.txtSerialno = New System.Windows.Forms.TextBox()
        Me.btnExtractSerialno = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btnRebootTablet = New System.Windows.Forms.Button()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.ssStatusBar = New System.Windows.Forms.StatusStrip()
        Me.tsslblA500Mode = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tmrModeChecker = New System.Windows.Forms.Timer(Me.components)
        Me.bgwkLogcat = New System.ComponentModel.BackgroundWorker()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.ssStatusBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnEnterAPX
        '
        Me.btnEnterAPX.ForeColor = System.Drawing.Color.Black
        Me.btnEnterAPX.Location = New System.Drawing.Point(6, 6)
        Me.btnEnterAPX.Name = "btnEnterAPX"
        Me.btnEnterAPX.Size = New System.Drawing.Size(324, 50)
        Me.btnEnterAPX.TabIndex = 0
        Me.btnEnterAPX.Text = "Enter APX Mode"
        Me.btnEnterAPX.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(298, 29)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "renvalix A500 Manager"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 41)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(344, 209)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Black
        Me.TabPage1.Controls.Add(Me.btnEnterFastboot)
        Me.TabPage1.Controls.Add(Me.btnEnterRecovery)
        Me.TabPage1.Controls.Add(Me.btnEnterAPX)
        Me.TabPage1.Location = New System.Drawing.Point(4, 28)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(336, 177)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Modes"
        '
        'btnEnterFastboot
        '
        Me.btnEnterFastboot.ForeColor = System.Drawing.Color.Black
        Me.btnEnterFastboot.Location = New System.Drawing.Point(3, 118)
        Me.btnEnterFastboot.Name = "btnEnterFastboot"
        Me.btnEnterFastboot.Size = New System.Drawing.Size(327, 50)
        Me.btnEnterFastboot.TabIndex = 2
        Me.btnEnterFastboot.Text = "Enter Fastboot (Requires a patched bootloader)"
        Me.btnEnterFastboot.UseVisualStyleBackColor = True
        '
        'btnEnterRecovery
        '
        Me.btnEnterRecovery.ForeColor = System.Drawing.Color.Black
        Me.btnEnterRecovery.Location = New System.Drawing.Point(6, 62)
        Me.btnEnterRecovery.Name = "btnEnterRecovery"
        Me.btnEnterRecovery.Size = New System.Drawing.Size(324, 50)
        Me.btnEnterRecovery.TabIndex = 1
        Me.btnEnterRecovery.Text = "Enter Recovery Mode"
        Me.btnEnterRecovery.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Black
        Me.TabPage3.Controls.Add(Me.btnDumpDmesgToDesktop)
        Me.TabPage3.Controls.Add(Me.btnViewDmesg)
        Me.TabPage3.Controls.Add(Me.btnLogcat)
        Me.TabPage3.Location = New System.Drawing.Point(4, 28)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(336, 177)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Logs"
        '
        'btnDumpDmesgToDesktop
        '
        Me.btnDumpDmesgToDesktop.ForeColor = System.Drawing.Color.Black
        Me.btnDumpDmesgToDesktop.Location = New System.Drawing.Point(3, 115)
        Me.btnDumpDmesgToDesktop.Name = "btnDumpDmesgToDesktop"
        Me.btnDumpDmesgToDesktop.Size = New System.Drawing.Size(330, 50)
        Me.btnDumpDmesgToDesktop.TabIndex = 3
        Me.btnDumpDmesgToDesktop.Text = "Dump dmesg to desktop"
        Me.btnDumpDmesgToDesktop.UseVisualStyleBackColor = True
        '
        'btnViewDmesg
        '
        Me.btnViewDmesg.ForeColor = System.Drawing.Color.Black
        Me.btnViewDmesg.Location = New System.Drawing.Point(3, 59)
        Me.btnViewDmesg.Name = "btnViewDmesg"
        Me.btnViewDmesg.Size = New System.Drawing.Size(330, 50)
        Me.btnViewDmesg.TabIndex = 2
        Me.btnViewDmesg.Text = "View dmesg"
        Me.btnViewDmesg.UseVisualStyleBackColor = True
        '
        'btnLogcat
        '
        Me.btnLogcat.ForeColor = System.Drawing.Color.Black
        Me.btnLogcat.Location = New System.Drawing.Point(3, 3)
        Me.btnLogcat.Name = "btnLogcat"
        Me.btnLogcat.Size = New System.Drawing.Size(330, 50)
        Me.btnLogcat.TabIndex = 1
        Me.btnLogcat.Text = "View Logcat"
        Me.btnLogcat.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Black
        Me.TabPage4.Controls.Add(Me.Label2)
        Me.TabPage4.Controls.Add(Me.txtBLVersion)
        Me.TabPage4.Controls.Add(Me.btnExtractBLVersion)
        Me.TabPage4.Controls.Add(Me.txtSerialno)
        Me.TabPage4.Controls.Add(Me.btnExtractSerialno)
        Me.TabPage4.Location = New System.Drawing.Point(4, 28)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(336, 177)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Info Extraction"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(330, 29)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "REQUIRES BUSYBOX INSTALLED"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtBLVersion
        '
        Me.txtBLVersion.Location = New System.Drawing.Point(3, 147)
        Me.txtBLVersion.Name = "txtBLVersion"
        Me.txtBLVersion.ReadOnly = True
        Me.txtBLVersion.Size = New System.Drawing.Size(330, 27)
        Me.txtBLVersion.TabIndex = 3
        Me.txtBLVersion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnExtractBLVersion
        '
        Me.btnExtractBLVersion.ForeColor = System.Drawing.Color.Black
        Me.btnExtractBLVersion.Location = New System.Drawing.Point(3, 106)
        Me.btnExtractBLVersion.Name = "btnExtractBLVersion"
        Me.btnExtractBLVersion.Size = New System.Drawing.Size(330, 35)
        Me.btnExtractBLVersion.TabIndex = 2
        Me.btnExtractBLVersion.Text = "Get Bootloader Version"
        Me.btnExtractBLVersion.UseVisualStyleBackColor = True
        '
        'txtSerialno
        '
        Me.txtSerialno.Location = New System.Drawing.Point(3, 73)
        Me.txtSerialno.Name = "txtSerialno"
        Me.txtSerialno.ReadOnly = True
        Me.txtSerialno.Size = New System.Drawing.Size(330, 27)
        Me.txtSerialno.TabIndex = 1
        Me.txtSerialno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnExtractSerialno
        '
        Me.btnExtractSerialno.ForeColor = System.Drawing.Color.Black
        Me.btnExtractSerialno.Location = New System.Drawing.Point(3, 32)
        Me.btnExtractSerialno.Name = "btnExtractSerialno"
        Me.btnExtractSerialno.Size = New System.Drawing.Size(330, 35)
        Me.btnExtractSerialno.TabIndex = 0
        Me.btnExtractSerialno.Text = "Get Serial Number"
        Me.btnExtractSerialno.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Black
        Me.TabPage2.Controls.Add(Me.btnRebootTablet)
        Me.TabPage2.Controls.Add(Me.LinkLabel4)
        Me.TabPage2.Controls.Add(Me.LinkLabel3)
        Me.TabPage2.Controls.Add(Me.LinkLabel2)
        Me.TabPage2.Controls.Add(Me.LinkLabel1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 28)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(336, 177)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Other Tools"
        '
        'btnRebootTablet
        '
        Me.btnRebootTablet.ForeColor = System.Drawing.Color.Black
        Me.btnRebootTablet.Location = New System.Drawing.Point(6, 134)
        Me.btnRebootTablet.Name = "btnRebootTablet"
        Me.btnRebootTablet.Size = New System.Drawing.Size(327, 37)
        Me.btnRebootTablet.TabIndex = 4
        Me.btnRebootTablet.Text = "Reboot Tablet"
        Me.btnRebootTablet.UseVisualStyleBackColor = True
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Location = New System.Drawing.Point(7, 81)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(329, 19)
        Me.LinkLabel4.TabIndex = 3
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Acer USB Drivers Download (renvalix Mirror)"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Font = New System.Drawing.Font("Calibri", 15.75!)
        Me.LinkLabel3.Location = New System.Drawing.Point(6, 55)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(245, 26)
        Me.LinkLabel3.TabIndex = 2
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Acer USB Drivers Download"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.Location = New System.Drawing.Point(6, 29)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(185, 26)
        Me.LinkLabel2.TabIndex = 1
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "A500 APX Flash Tool"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(6, 3)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(162, 26)
        Me.LinkLabel1.TabIndex = 0
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "ICS Root for A500"
        '
        'ssStatusBar
        '
        Me.ssStatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslblA500Mode})
        Me.ssStatusBar.Location = New System.Drawing.Point(0, 258)
        Me.ssStatusBar.Name = "ssStatusBar"
        Me.ssStatusBar.Size = New System.Drawing.Size(368, 22)
        Me.ssStatusBar.TabIndex = 3
        Me.ssStatusBar.Text = "StatusStrip1"
        '
        'tsslblA500Mode
        '
        Me.tsslblA500Mode.Name = "tsslblA500Mode"
        Me.tsslblA500Mode.Size = New System.Drawing.Size(120, 17)
        Me.tsslblA500Mode.Text = "Loading device info..."
        '
        'tmrModeChecker
        '
        Me.tmrModeChecker.Enabled = True
        Me.tmrModeChecker.Interval = 3000
        '
        'bgwkLogcat
        '
        Me.bgwkLogcat.WorkerSupportsCancellation = True
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(368, 280)
        Me.Controls.Add(Me.ssStatusBar)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "renvalix A500 Manager v1"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ssStatusBar.ResumeLayout(False)
        Me.ssStatusBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnEnterAPX As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ssStatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslblA500Mode As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnEnterFastboot As System.Windows.Forms.Button
    Friend WithEvents btnEnterRecovery As System.Windows.Forms.Button
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents tmrModeChecker As System.Windows.Forms.Timer
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents btnLogcat As System.Windows.Forms.Button
    Friend WithEvents bgwkLogcat As System.ComponentModel.BackgroundWorker
    Friend WithEvents btnViewDmesg As System.Windows.Forms.Button
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents btnExtractSerialno As System.Windows.Forms.Button
    Friend WithEvents txtSerialno As System.Windows.Forms.TextBox
    Friend WithEvents btnExtractBLVersion As System.Windows.Forms.Button
    Friend WithEvents txtBLVersion As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnRebootTablet As System.Windows.Forms.Button
    Friend WithEvents btnDumpDmesgToDesktop As System.Windows.Forms.Button
End Class
