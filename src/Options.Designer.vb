<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Options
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
        Me.components = New System.ComponentModel.Container
        Me.bClose = New System.Windows.Forms.Button
        Me.bSave = New System.Windows.Forms.Button
        Me.bReset = New System.Windows.Forms.Button
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbSize = New System.Windows.Forms.ComboBox
        Me.cbFontName = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cbLocation = New System.Windows.Forms.ComboBox
        Me.cbSeparator = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cbCD = New System.Windows.Forms.CheckBox
        Me.cbNet = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'bClose
        '
        Me.bClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bClose.Location = New System.Drawing.Point(319, 147)
        Me.bClose.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(71, 27)
        Me.bClose.TabIndex = 11
        Me.bClose.Text = "Cancel"
        Me.bClose.UseVisualStyleBackColor = True
        '
        'bSave
        '
        Me.bSave.AutoSize = True
        Me.bSave.Location = New System.Drawing.Point(74, 147)
        Me.bSave.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.bSave.Name = "bSave"
        Me.bSave.Size = New System.Drawing.Size(98, 27)
        Me.bSave.TabIndex = 9
        Me.bSave.Text = "&Save && Close"
        Me.bSave.UseVisualStyleBackColor = True
        '
        'bReset
        '
        Me.bReset.Location = New System.Drawing.Point(181, 147)
        Me.bReset.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.bReset.Name = "bReset"
        Me.bReset.Size = New System.Drawing.Size(129, 27)
        Me.bReset.TabIndex = 10
        Me.bReset.Text = "&Reset without Save"
        Me.bReset.UseVisualStyleBackColor = True
        '
        'tt
        '
        Me.tt.IsBalloon = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 79)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 16)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "&Data Separator"
        '
        'cbSize
        '
        Me.cbSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSize.FormattingEnabled = True
        Me.cbSize.Items.AddRange(New Object() {"8", "9", "10", "11", "12", "14", "16", "18", "20", "22", "24", "26", "28"})
        Me.cbSize.Location = New System.Drawing.Point(344, 9)
        Me.cbSize.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbSize.Name = "cbSize"
        Me.cbSize.Size = New System.Drawing.Size(46, 24)
        Me.cbSize.TabIndex = 2
        '
        'cbFontName
        '
        Me.cbFontName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFontName.FormattingEnabled = True
        Me.cbFontName.Location = New System.Drawing.Point(121, 9)
        Me.cbFontName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbFontName.Name = "cbFontName"
        Me.cbFontName.Size = New System.Drawing.Size(214, 24)
        Me.cbFontName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(103, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "&Toolbar Location"
        '
        'cbLocation
        '
        Me.cbLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbLocation.FormattingEnabled = True
        Me.cbLocation.Items.AddRange(New Object() {"Top", "Left", "Right", "Bottom"})
        Me.cbLocation.Location = New System.Drawing.Point(121, 42)
        Me.cbLocation.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbLocation.Name = "cbLocation"
        Me.cbLocation.Size = New System.Drawing.Size(269, 24)
        Me.cbLocation.TabIndex = 4
        '
        'cbSeparator
        '
        Me.cbSeparator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSeparator.FormattingEnabled = True
        Me.cbSeparator.Items.AddRange(New Object() {"~", "!", "@", "#", "$", "%", "^", "*", "&", "<", ">", "|", "\", "/", ":", ",", "-", "_", "=", "+"})
        Me.cbSeparator.Location = New System.Drawing.Point(121, 75)
        Me.cbSeparator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbSeparator.Name = "cbSeparator"
        Me.cbSeparator.Size = New System.Drawing.Size(269, 24)
        Me.cbSeparator.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(48, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Tree &Font"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(-1, 137)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(467, 1)
        Me.Label4.TabIndex = 45
        '
        'cbCD
        '
        Me.cbCD.AutoSize = True
        Me.cbCD.Location = New System.Drawing.Point(94, 108)
        Me.cbCD.Name = "cbCD"
        Me.cbCD.Size = New System.Drawing.Size(128, 20)
        Me.cbCD.TabIndex = 7
        Me.cbCD.Text = "Show CD Drive(s)"
        Me.cbCD.UseVisualStyleBackColor = True
        '
        'cbNet
        '
        Me.cbNet.AutoSize = True
        Me.cbNet.Location = New System.Drawing.Point(231, 108)
        Me.cbNet.Name = "cbNet"
        Me.cbNet.Size = New System.Drawing.Size(159, 20)
        Me.cbNet.TabIndex = 8
        Me.cbNet.Text = "Show Network Drive(s)"
        Me.cbNet.UseVisualStyleBackColor = True
        '
        'Options
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.bClose
        Me.ClientSize = New System.Drawing.Size(400, 184)
        Me.Controls.Add(Me.cbNet)
        Me.Controls.Add(Me.cbCD)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cbLocation)
        Me.Controls.Add(Me.cbSeparator)
        Me.Controls.Add(Me.cbSize)
        Me.Controls.Add(Me.cbFontName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.bClose)
        Me.Controls.Add(Me.bSave)
        Me.Controls.Add(Me.bReset)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Options"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Preferences"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents bClose As System.Windows.Forms.Button
    Friend WithEvents bSave As System.Windows.Forms.Button
    Friend WithEvents bReset As System.Windows.Forms.Button
    Friend WithEvents tt As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbSize As System.Windows.Forms.ComboBox
    Friend WithEvents cbFontName As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbLocation As System.Windows.Forms.ComboBox
    Friend WithEvents cbSeparator As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbCD As System.Windows.Forms.CheckBox
    Friend WithEvents cbNet As System.Windows.Forms.CheckBox
End Class
