<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Conversion_db_2_udb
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Conversion_db_2_udb))
        Me.TextBox_Dir_db = New System.Windows.Forms.TextBox()
        Me.Button_BrowseDB = New System.Windows.Forms.Button()
        Me.Button_BrowseBackup = New System.Windows.Forms.Button()
        Me.TextBox_Dir_dbBackup = New System.Windows.Forms.TextBox()
        Me.Button_BrowseUDB = New System.Windows.Forms.Button()
        Me.TextBox_newUDBfile = New System.Windows.Forms.TextBox()
        Me.MessageBox = New System.Windows.Forms.RichTextBox()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button_Convert = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'TextBox_Dir_db
        '
        Me.TextBox_Dir_db.Location = New System.Drawing.Point(182, 24)
        Me.TextBox_Dir_db.Name = "TextBox_Dir_db"
        Me.TextBox_Dir_db.Size = New System.Drawing.Size(510, 20)
        Me.TextBox_Dir_db.TabIndex = 0
        '
        'Button_BrowseDB
        '
        Me.Button_BrowseDB.Location = New System.Drawing.Point(182, 47)
        Me.Button_BrowseDB.Name = "Button_BrowseDB"
        Me.Button_BrowseDB.Size = New System.Drawing.Size(75, 23)
        Me.Button_BrowseDB.TabIndex = 1
        Me.Button_BrowseDB.Text = "Browse"
        Me.Button_BrowseDB.UseVisualStyleBackColor = True
        '
        'Button_BrowseBackup
        '
        Me.Button_BrowseBackup.Location = New System.Drawing.Point(182, 104)
        Me.Button_BrowseBackup.Name = "Button_BrowseBackup"
        Me.Button_BrowseBackup.Size = New System.Drawing.Size(75, 23)
        Me.Button_BrowseBackup.TabIndex = 3
        Me.Button_BrowseBackup.Text = "Browse"
        Me.Button_BrowseBackup.UseVisualStyleBackColor = True
        '
        'TextBox_Dir_dbBackup
        '
        Me.TextBox_Dir_dbBackup.Location = New System.Drawing.Point(182, 80)
        Me.TextBox_Dir_dbBackup.Name = "TextBox_Dir_dbBackup"
        Me.TextBox_Dir_dbBackup.Size = New System.Drawing.Size(510, 20)
        Me.TextBox_Dir_dbBackup.TabIndex = 2
        '
        'Button_BrowseUDB
        '
        Me.Button_BrowseUDB.Location = New System.Drawing.Point(182, 159)
        Me.Button_BrowseUDB.Name = "Button_BrowseUDB"
        Me.Button_BrowseUDB.Size = New System.Drawing.Size(75, 23)
        Me.Button_BrowseUDB.TabIndex = 5
        Me.Button_BrowseUDB.Text = "Browse"
        Me.Button_BrowseUDB.UseVisualStyleBackColor = True
        '
        'TextBox_newUDBfile
        '
        Me.TextBox_newUDBfile.Location = New System.Drawing.Point(182, 135)
        Me.TextBox_newUDBfile.Name = "TextBox_newUDBfile"
        Me.TextBox_newUDBfile.Size = New System.Drawing.Size(510, 20)
        Me.TextBox_newUDBfile.TabIndex = 4
        '
        'MessageBox
        '
        Me.MessageBox.Location = New System.Drawing.Point(182, 202)
        Me.MessageBox.Name = "MessageBox"
        Me.MessageBox.Size = New System.Drawing.Size(510, 175)
        Me.MessageBox.TabIndex = 6
        Me.MessageBox.Text = ""
        '
        'Button_Close
        '
        Me.Button_Close.Location = New System.Drawing.Point(65, 322)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(105, 55)
        Me.Button_Close.TabIndex = 7
        Me.Button_Close.Text = "Close"
        Me.Button_Close.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(156, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Convert db files in this directory:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(123, 205)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Messages:"
        '
        'Button_Convert
        '
        Me.Button_Convert.Location = New System.Drawing.Point(65, 250)
        Me.Button_Convert.Name = "Button_Convert"
        Me.Button_Convert.Size = New System.Drawing.Size(105, 55)
        Me.Button_Convert.TabIndex = 13
        Me.Button_Convert.Text = "Convert"
        Me.Button_Convert.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(62, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(114, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Move those db files to:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(72, 138)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Path to new udb file:"
        '
        'Conversion_db_2_udb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(708, 389)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Button_Convert)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button_Close)
        Me.Controls.Add(Me.MessageBox)
        Me.Controls.Add(Me.Button_BrowseUDB)
        Me.Controls.Add(Me.TextBox_newUDBfile)
        Me.Controls.Add(Me.Button_BrowseBackup)
        Me.Controls.Add(Me.TextBox_Dir_dbBackup)
        Me.Controls.Add(Me.Button_BrowseDB)
        Me.Controls.Add(Me.TextBox_Dir_db)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Conversion_db_2_udb"
        Me.Text = "Conversion: db files to single udb file"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TextBox_Dir_db As TextBox
    Friend WithEvents Button_BrowseDB As Button
    Friend WithEvents Button_BrowseBackup As Button
    Friend WithEvents TextBox_Dir_dbBackup As TextBox
    Friend WithEvents Button_BrowseUDB As Button
    Friend WithEvents TextBox_newUDBfile As TextBox
    Friend WithEvents MessageBox As RichTextBox
    Friend WithEvents Button_Close As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Button_Convert As Button
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents Label2 As Label
    Friend WithEvents Label4 As Label
End Class
