<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.DisplayHex = New System.Windows.Forms.TextBox()
        Me.LoadFile = New System.Windows.Forms.Button()
        Me.OpenDia = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SuspendLayout()
        '
        'DisplayHex
        '
        Me.DisplayHex.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DisplayHex.Location = New System.Drawing.Point(2, 1)
        Me.DisplayHex.Multiline = True
        Me.DisplayHex.Name = "DisplayHex"
        Me.DisplayHex.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DisplayHex.Size = New System.Drawing.Size(645, 444)
        Me.DisplayHex.TabIndex = 0
        '
        'LoadFile
        '
        Me.LoadFile.Location = New System.Drawing.Point(682, 12)
        Me.LoadFile.Name = "LoadFile"
        Me.LoadFile.Size = New System.Drawing.Size(75, 23)
        Me.LoadFile.TabIndex = 1
        Me.LoadFile.Text = "Load File"
        Me.LoadFile.UseVisualStyleBackColor = True
        '
        'OpenDia
        '
        Me.OpenDia.FileName = "OpenFileDialog1"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(769, 447)
        Me.Controls.Add(Me.LoadFile)
        Me.Controls.Add(Me.DisplayHex)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.Text = "Hex View"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DisplayHex As System.Windows.Forms.TextBox
    Friend WithEvents LoadFile As System.Windows.Forms.Button
    Friend WithEvents OpenDia As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

End Class
