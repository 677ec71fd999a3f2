<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.StatusMsg = New System.Windows.Forms.ToolStripStatusLabel
        Me.SubProgBar = New System.Windows.Forms.ToolStripProgressBar
        Me.ProgBar = New System.Windows.Forms.ToolStripProgressBar
        Me.lblScript = New System.Windows.Forms.Label
        Me.lblScriptDesc = New System.Windows.Forms.Label
        Me.TBWinEventLog = New System.Diagnostics.EventLog
        Me.StatusStrip1.SuspendLayout()
        CType(Me.TBWinEventLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusMsg, Me.SubProgBar, Me.ProgBar})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 203)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(720, 22)
        Me.StatusStrip1.TabIndex = 8
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'StatusMsg
        '
        Me.StatusMsg.Name = "StatusMsg"
        Me.StatusMsg.Size = New System.Drawing.Size(705, 17)
        Me.StatusMsg.Spring = True
        Me.StatusMsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SubProgBar
        '
        Me.SubProgBar.Name = "SubProgBar"
        Me.SubProgBar.Size = New System.Drawing.Size(100, 16)
        Me.SubProgBar.Visible = False
        '
        'ProgBar
        '
        Me.ProgBar.Name = "ProgBar"
        Me.ProgBar.Size = New System.Drawing.Size(100, 16)
        Me.ProgBar.Visible = False
        '
        'lblScript
        '
        Me.lblScript.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblScript.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScript.Location = New System.Drawing.Point(0, 0)
        Me.lblScript.Name = "lblScript"
        Me.lblScript.Size = New System.Drawing.Size(720, 54)
        Me.lblScript.TabIndex = 9
        Me.lblScript.Text = "Script Name"
        Me.lblScript.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblScriptDesc
        '
        Me.lblScriptDesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblScriptDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScriptDesc.Location = New System.Drawing.Point(0, 54)
        Me.lblScriptDesc.Name = "lblScriptDesc"
        Me.lblScriptDesc.Size = New System.Drawing.Size(720, 149)
        Me.lblScriptDesc.TabIndex = 10
        Me.lblScriptDesc.Text = "Script Description"
        Me.lblScriptDesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TBWinEventLog
        '
        Me.TBWinEventLog.Log = "Application"
        Me.TBWinEventLog.Source = "TBWinRuntime"
        Me.TBWinEventLog.SynchronizingObject = Me
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(720, 225)
        Me.Controls.Add(Me.lblScriptDesc)
        Me.Controls.Add(Me.lblScript)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.Text = "TrakBoard Runtime"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.TBWinEventLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusMsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SubProgBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ProgBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents lblScript As System.Windows.Forms.Label
    Friend WithEvents lblScriptDesc As System.Windows.Forms.Label
    Friend WithEvents TBWinEventLog As System.Diagnostics.EventLog

End Class
