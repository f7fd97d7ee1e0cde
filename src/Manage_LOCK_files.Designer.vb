<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Manage_LOCK_files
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
        Me.Label_Folder = New System.Windows.Forms.Label()
        Me.ListView_Locks = New System.Windows.Forms.ListView()
        Me.ColumnHeader_File = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader_Owner = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Button_Delete = New System.Windows.Forms.Button()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label_Folder
        '
        Me.Label_Folder.Location = New System.Drawing.Point(19, 15)
        Me.Label_Folder.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_Folder.Name = "Label_Folder"
        Me.Label_Folder.Size = New System.Drawing.Size(716, 48)
        Me.Label_Folder.TabIndex = 0
        Me.Label_Folder.Text = "Label1"
        '
        'ListView_Locks
        '
        Me.ListView_Locks.CheckBoxes = True
        Me.ListView_Locks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader_File, Me.ColumnHeader_Owner})
        Me.ListView_Locks.FullRowSelect = True
        Me.ListView_Locks.HideSelection = False
        Me.ListView_Locks.Location = New System.Drawing.Point(22, 66)
        Me.ListView_Locks.Name = "ListView_Locks"
        Me.ListView_Locks.Size = New System.Drawing.Size(713, 300)
        Me.ListView_Locks.TabIndex = 1
        Me.ListView_Locks.UseCompatibleStateImageBehavior = False
        Me.ListView_Locks.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader_File
        '
        Me.ColumnHeader_File.Text = "Locked File"
        Me.ColumnHeader_File.Width = 500
        '
        'ColumnHeader_Owner
        '
        Me.ColumnHeader_Owner.Text = "Locked By"
        Me.ColumnHeader_Owner.Width = 200
        '
        'Button_Delete
        '
        Me.Button_Delete.Location = New System.Drawing.Point(398, 380)
        Me.Button_Delete.Name = "Button_Delete"
        Me.Button_Delete.Size = New System.Drawing.Size(194, 48)
        Me.Button_Delete.TabIndex = 2
        Me.Button_Delete.Text = "Delete Checked"
        Me.Button_Delete.UseVisualStyleBackColor = True
        '
        'Button_Close
        '
        Me.Button_Close.Location = New System.Drawing.Point(598, 380)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(137, 48)
        Me.Button_Close.TabIndex = 3
        Me.Button_Close.Text = "Close"
        Me.Button_Close.UseVisualStyleBackColor = True
        '
        'Manage_LOCK_files
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(757, 445)
        Me.Controls.Add(Me.Button_Close)
        Me.Controls.Add(Me.Button_Delete)
        Me.Controls.Add(Me.ListView_Locks)
        Me.Controls.Add(Me.Label_Folder)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "Manage_LOCK_files"
        Me.Text = "Manage LOCK Files"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label_Folder As Label
    Friend WithEvents ListView_Locks As ListView
    Friend WithEvents ColumnHeader_File As ColumnHeader
    Friend WithEvents ColumnHeader_Owner As ColumnHeader
    Friend WithEvents Button_Delete As Button
    Friend WithEvents Button_Close As Button
End Class
