<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Signal
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ItemTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LengthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LevelNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents CclButton As System.Windows.Forms.Button
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FolderPathTextBox As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Signal))
        Me.Label1 = New System.Windows.Forms.Label
        Me.ItemTextBox = New System.Windows.Forms.TextBox
        Me.NameTextBox = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.LengthTextBox = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.LevelNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.FolderPathTextBox = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.BrowseButton = New System.Windows.Forms.Button
        Me.CclButton = New System.Windows.Forms.Button
        Me.SaveButton = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        CType(Me.LevelNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "List item no."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ItemTextBox
        '
        Me.ItemTextBox.Location = New System.Drawing.Point(128, 8)
        Me.ItemTextBox.Name = "ItemTextBox"
        Me.ItemTextBox.ReadOnly = True
        Me.ItemTextBox.Size = New System.Drawing.Size(152, 20)
        Me.ItemTextBox.TabIndex = 1
        '
        'NameTextBox
        '
        Me.NameTextBox.Location = New System.Drawing.Point(128, 40)
        Me.NameTextBox.Name = "NameTextBox"
        Me.NameTextBox.ReadOnly = True
        Me.NameTextBox.Size = New System.Drawing.Size(152, 20)
        Me.NameTextBox.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Signal name"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LengthTextBox
        '
        Me.LengthTextBox.Location = New System.Drawing.Point(128, 72)
        Me.LengthTextBox.Name = "LengthTextBox"
        Me.LengthTextBox.ReadOnly = True
        Me.LengthTextBox.Size = New System.Drawing.Size(152, 20)
        Me.LengthTextBox.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Signal length"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Relative signal level"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LevelNumericUpDown
        '
        Me.LevelNumericUpDown.DecimalPlaces = 3
        Me.LevelNumericUpDown.Location = New System.Drawing.Point(128, 104)
        Me.LevelNumericUpDown.Minimum = New Decimal(New Integer() {100, 0, 0, Integer.MinValue})
        Me.LevelNumericUpDown.Name = "LevelNumericUpDown"
        Me.LevelNumericUpDown.Size = New System.Drawing.Size(112, 20)
        Me.LevelNumericUpDown.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(256, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(20, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "dB"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FolderPathTextBox
        '
        Me.FolderPathTextBox.Location = New System.Drawing.Point(128, 137)
        Me.FolderPathTextBox.Name = "FolderPathTextBox"
        Me.FolderPathTextBox.ReadOnly = True
        Me.FolderPathTextBox.Size = New System.Drawing.Size(152, 20)
        Me.FolderPathTextBox.TabIndex = 18
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 137)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 16)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Folder path"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BrowseButton
        '
        Me.BrowseButton.Location = New System.Drawing.Point(8, 169)
        Me.BrowseButton.Name = "BrowseButton"
        Me.BrowseButton.Size = New System.Drawing.Size(75, 23)
        Me.BrowseButton.TabIndex = 19
        Me.BrowseButton.Text = "Browse File"
        '
        'CclButton
        '
        Me.CclButton.Location = New System.Drawing.Point(112, 169)
        Me.CclButton.Name = "CclButton"
        Me.CclButton.Size = New System.Drawing.Size(75, 23)
        Me.CclButton.TabIndex = 20
        Me.CclButton.Text = "Cancel"
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(208, 169)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveButton.TabIndex = 21
        Me.SaveButton.Text = "Save"
        '
        'Signal
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(288, 204)
        Me.ControlBox = False
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.CclButton)
        Me.Controls.Add(Me.BrowseButton)
        Me.Controls.Add(Me.FolderPathTextBox)
        Me.Controls.Add(Me.LengthTextBox)
        Me.Controls.Add(Me.NameTextBox)
        Me.Controls.Add(Me.ItemTextBox)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LevelNumericUpDown)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Signal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Signal"
        CType(Me.LevelNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
