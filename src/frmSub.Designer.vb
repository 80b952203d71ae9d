<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSub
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.ColorDialog2 = New System.Windows.Forms.ColorDialog()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TransferToNAMEFieldToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransferToCOMMENTFieldToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransferToNOTESFieldToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransferToTENTENFieldToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(-3, 174)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FontDialog1
        '
        Me.FontDialog1.Font = My.MySettings.Default.myFont
        '
        'ColorDialog1
        '
        Me.ColorDialog1.Color = My.MySettings.Default.myForeColor
        '
        'ColorDialog2
        '
        Me.ColorDialog2.Color = My.MySettings.Default.myBackColor
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TextBox1.Location = New System.Drawing.Point(0, 20)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(0, 20, 0, 0)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(229, 85)
        Me.TextBox1.TabIndex = 1
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TransferToNAMEFieldToolStripMenuItem, Me.TransferToCOMMENTFieldToolStripMenuItem, Me.TransferToNOTESFieldToolStripMenuItem, Me.TransferToTENTENFieldToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(249, 100)
        '
        'TransferToNAMEFieldToolStripMenuItem
        '
        Me.TransferToNAMEFieldToolStripMenuItem.Name = "TransferToNAMEFieldToolStripMenuItem"
        Me.TransferToNAMEFieldToolStripMenuItem.Size = New System.Drawing.Size(248, 24)
        Me.TransferToNAMEFieldToolStripMenuItem.Text = "Transfer to NAME field"
        '
        'TransferToCOMMENTFieldToolStripMenuItem
        '
        Me.TransferToCOMMENTFieldToolStripMenuItem.Name = "TransferToCOMMENTFieldToolStripMenuItem"
        Me.TransferToCOMMENTFieldToolStripMenuItem.Size = New System.Drawing.Size(248, 24)
        Me.TransferToCOMMENTFieldToolStripMenuItem.Text = "Transfer to COMMENT field"
        '
        'TransferToNOTESFieldToolStripMenuItem
        '
        Me.TransferToNOTESFieldToolStripMenuItem.Name = "TransferToNOTESFieldToolStripMenuItem"
        Me.TransferToNOTESFieldToolStripMenuItem.Size = New System.Drawing.Size(248, 24)
        Me.TransferToNOTESFieldToolStripMenuItem.Text = "Transfer to NOTES field"
        '
        'TransferToTENTENFieldToolStripMenuItem
        '
        Me.TransferToTENTENFieldToolStripMenuItem.Name = "TransferToTENTENFieldToolStripMenuItem"
        Me.TransferToTENTENFieldToolStripMenuItem.Size = New System.Drawing.Size(248, 24)
        Me.TransferToTENTENFieldToolStripMenuItem.Text = "Transfer to TEN_TEN field"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "CheckCall"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmSub
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(465, 398)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "LocationSub", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = My.MySettings.Default.LocationSub
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmSub"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents ColorDialog2 As System.Windows.Forms.ColorDialog
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TransferToNAMEFieldToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransferToCOMMENTFieldToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransferToNOTESFieldToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransferToTENTENFieldToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
