<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditor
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
        Me.txtCode = New ScintillaNET.Scintilla()
        Me.Panel1 = New System.Windows.Forms.Panel()
        CType(Me.txtCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtCode
        '
        Me.txtCode.ConfigurationManager.Language = "cpp"
        Me.txtCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCode.Font = New System.Drawing.Font("Courier New", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCode.Location = New System.Drawing.Point(0, 0)
        Me.txtCode.Margins.Margin0.Width = 20
        Me.txtCode.Margins.Margin4.Type = ScintillaNET.MarginType.Back
        Me.txtCode.Margins.Margin4.Width = 10
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(808, 529)
        Me.txtCode.Styles.BraceBad.Size = 11.0!
        Me.txtCode.Styles.BraceLight.Size = 11.0!
        Me.txtCode.Styles.ControlChar.Size = 11.0!
        Me.txtCode.Styles.[Default].BackColor = System.Drawing.SystemColors.Window
        Me.txtCode.Styles.[Default].Size = 11.0!
        Me.txtCode.Styles.IndentGuide.Size = 11.0!
        Me.txtCode.Styles.LastPredefined.Size = 11.0!
        Me.txtCode.Styles.LineNumber.Size = 11.0!
        Me.txtCode.Styles.Max.Size = 11.0!
        Me.txtCode.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtCode)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(808, 529)
        Me.Panel1.TabIndex = 1
        '
        'frmEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(808, 529)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmEditor"
        Me.Text = "frmEditor"
        CType(Me.txtCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtCode As ScintillaNET.Scintilla
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
