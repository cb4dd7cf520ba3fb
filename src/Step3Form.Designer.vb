Imports System.Drawing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Step3Form
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Step3Form))
        Me.NextButton = New System.Windows.Forms.Button()
        Me.BackButton = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ExitButton = New System.Windows.Forms.Button()
        Me.NetFrameworkCheckbox = New System.Windows.Forms.CheckBox()
        Me.VCRedistCheckbox = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'NextButton
        '
        Me.NextButton.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.NextButton.Location = New System.Drawing.Point(736, 401)
        Me.NextButton.Margin = New System.Windows.Forms.Padding(20, 30, 35, 30)
        Me.NextButton.Name = "NextButton"
        Me.NextButton.Size = New System.Drawing.Size(120, 40)
        Me.NextButton.TabIndex = 0
        Me.NextButton.Text = "Install"
        Me.NextButton.UseVisualStyleBackColor = True
        '
        'BackButton
        '
        Me.BackButton.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BackButton.Location = New System.Drawing.Point(594, 401)
        Me.BackButton.Margin = New System.Windows.Forms.Padding(2)
        Me.BackButton.Name = "BackButton"
        Me.BackButton.Size = New System.Drawing.Size(120, 40)
        Me.BackButton.TabIndex = 1
        Me.BackButton.Text = "Back"
        Me.BackButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.Label1.Location = New System.Drawing.Point(375, 50)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(215, 25)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Select Installation folder"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label2.Location = New System.Drawing.Point(375, 129)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(481, 42)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "To install in this folder, click on ""Next"". To install in another existing folder" &
    ", enter this folder or click on ""Browse..."""
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TextBox1.Location = New System.Drawing.Point(375, 187)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(296, 25)
        Me.TextBox1.TabIndex = 6
        '
        'BrowseButton
        '
        Me.BrowseButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BrowseButton.Location = New System.Drawing.Point(677, 187)
        Me.BrowseButton.Margin = New System.Windows.Forms.Padding(35, 30, 35, 30)
        Me.BrowseButton.Name = "BrowseButton"
        Me.BrowseButton.Size = New System.Drawing.Size(179, 25)
        Me.BrowseButton.TabIndex = 7
        Me.BrowseButton.Text = "Browse..."
        Me.BrowseButton.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label3.Location = New System.Drawing.Point(375, 283)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(481, 90)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'ExitButton
        '
        Me.ExitButton.FlatAppearance.BorderSize = 0
        Me.ExitButton.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ExitButton.Location = New System.Drawing.Point(452, 401)
        Me.ExitButton.Margin = New System.Windows.Forms.Padding(35, 28, 20, 28)
        Me.ExitButton.Name = "ExitButton"
        Me.ExitButton.Size = New System.Drawing.Size(120, 40)
        Me.ExitButton.TabIndex = 9
        Me.ExitButton.Text = "Exit"
        Me.ExitButton.UseVisualStyleBackColor = True
        '
        'NetFrameworkCheckbox
        '
        Me.NetFrameworkCheckbox.AutoSize = True
        Me.NetFrameworkCheckbox.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.NetFrameworkCheckbox.Enabled = False
        Me.NetFrameworkCheckbox.Location = New System.Drawing.Point(375, 239)
        Me.NetFrameworkCheckbox.Name = "NetFrameworkCheckbox"
        Me.NetFrameworkCheckbox.Size = New System.Drawing.Size(177, 19)
        Me.NetFrameworkCheckbox.TabIndex = 10
        Me.NetFrameworkCheckbox.Text = ".NET Framework 4.8 installed"
        Me.NetFrameworkCheckbox.UseVisualStyleBackColor = False
        '
        'VCRedistCheckbox
        '
        Me.VCRedistCheckbox.AutoSize = True
        Me.VCRedistCheckbox.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.VCRedistCheckbox.Enabled = False
        Me.VCRedistCheckbox.Location = New System.Drawing.Point(594, 239)
        Me.VCRedistCheckbox.Name = "VCRedistCheckbox"
        Me.VCRedistCheckbox.Size = New System.Drawing.Size(234, 19)
        Me.VCRedistCheckbox.TabIndex = 11
        Me.VCRedistCheckbox.Text = "Visual C++ Redistributable x64 installed"
        Me.VCRedistCheckbox.UseVisualStyleBackColor = False
        '
        'Step3Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Form2_lg
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(900, 480)
        Me.Controls.Add(Me.VCRedistCheckbox)
        Me.Controls.Add(Me.NetFrameworkCheckbox)
        Me.Controls.Add(Me.ExitButton)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.BrowseButton)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BackButton)
        Me.Controls.Add(Me.NextButton)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "Step3Form"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CyvoLin"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents NextButton As Button
    Friend WithEvents BackButton As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents BrowseButton As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents ExitButton As Button
    Friend WithEvents NetFrameworkCheckbox As CheckBox
    Friend WithEvents VCRedistCheckbox As CheckBox
End Class
