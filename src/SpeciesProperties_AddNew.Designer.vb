<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SpeciesProperties_AddNew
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SpeciesProperties_AddNew))
        Me.SpecificHeat = New System.Windows.Forms.Button()
        Me.SpecificVolume = New System.Windows.Forms.Button()
        Me.HeatOfVaporization = New System.Windows.Forms.Button()
        Me.CpCv = New System.Windows.Forms.Button()
        Me.Z = New System.Windows.Forms.Button()
        Me.VaporPressure = New System.Windows.Forms.Button()
        Me.SpeciesName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MolecularWeight = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.OK = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'SpecificHeat
        '
        Me.SpecificHeat.Location = New System.Drawing.Point(127, 49)
        Me.SpecificHeat.Margin = New System.Windows.Forms.Padding(1)
        Me.SpecificHeat.Name = "SpecificHeat"
        Me.SpecificHeat.Size = New System.Drawing.Size(141, 33)
        Me.SpecificHeat.TabIndex = 0
        Me.SpecificHeat.Text = "Specific Heat"
        Me.ToolTip1.SetToolTip(Me.SpecificHeat, "Click to edit this species' specific heat")
        Me.SpecificHeat.UseVisualStyleBackColor = True
        '
        'SpecificVolume
        '
        Me.SpecificVolume.Location = New System.Drawing.Point(127, 92)
        Me.SpecificVolume.Margin = New System.Windows.Forms.Padding(1)
        Me.SpecificVolume.Name = "SpecificVolume"
        Me.SpecificVolume.Size = New System.Drawing.Size(141, 33)
        Me.SpecificVolume.TabIndex = 1
        Me.SpecificVolume.Text = "Specific Volume"
        Me.ToolTip1.SetToolTip(Me.SpecificVolume, "Click to edit this species' specific volume")
        Me.SpecificVolume.UseVisualStyleBackColor = True
        '
        'HeatOfVaporization
        '
        Me.HeatOfVaporization.Location = New System.Drawing.Point(127, 137)
        Me.HeatOfVaporization.Margin = New System.Windows.Forms.Padding(1)
        Me.HeatOfVaporization.Name = "HeatOfVaporization"
        Me.HeatOfVaporization.Size = New System.Drawing.Size(141, 33)
        Me.HeatOfVaporization.TabIndex = 2
        Me.HeatOfVaporization.Text = "Heat of Vaporization"
        Me.ToolTip1.SetToolTip(Me.HeatOfVaporization, "Click to edit this species' heat of vaporization")
        Me.HeatOfVaporization.UseVisualStyleBackColor = True
        '
        'CpCv
        '
        Me.CpCv.Location = New System.Drawing.Point(127, 181)
        Me.CpCv.Margin = New System.Windows.Forms.Padding(1)
        Me.CpCv.Name = "CpCv"
        Me.CpCv.Size = New System.Drawing.Size(141, 33)
        Me.CpCv.TabIndex = 3
        Me.CpCv.Text = "Ratio of Specific Heats"
        Me.ToolTip1.SetToolTip(Me.CpCv, "Click to edit this species' ratio of specific heats")
        Me.CpCv.UseVisualStyleBackColor = True
        '
        'Z
        '
        Me.Z.Location = New System.Drawing.Point(127, 225)
        Me.Z.Margin = New System.Windows.Forms.Padding(1)
        Me.Z.Name = "Z"
        Me.Z.Size = New System.Drawing.Size(141, 33)
        Me.Z.TabIndex = 4
        Me.Z.Text = "Compressibility Factor"
        Me.ToolTip1.SetToolTip(Me.Z, "Click to edit this species' compressibility factor")
        Me.Z.UseVisualStyleBackColor = True
        '
        'VaporPressure
        '
        Me.VaporPressure.Location = New System.Drawing.Point(127, 268)
        Me.VaporPressure.Margin = New System.Windows.Forms.Padding(1)
        Me.VaporPressure.Name = "VaporPressure"
        Me.VaporPressure.Size = New System.Drawing.Size(141, 33)
        Me.VaporPressure.TabIndex = 5
        Me.VaporPressure.Text = "Vapor Pressure"
        Me.ToolTip1.SetToolTip(Me.VaporPressure, "Click to edit this species' vapor pressure")
        Me.VaporPressure.UseVisualStyleBackColor = True
        '
        'SpeciesName
        '
        Me.SpeciesName.Location = New System.Drawing.Point(127, 24)
        Me.SpeciesName.Margin = New System.Windows.Forms.Padding(1)
        Me.SpeciesName.Name = "SpeciesName"
        Me.SpeciesName.Size = New System.Drawing.Size(143, 20)
        Me.SpeciesName.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.SpeciesName, "Name of this pure species, used in creating an n-Species lading")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(17, 24)
        Me.Label1.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Species Name"
        '
        'MolecularWeight
        '
        Me.MolecularWeight.Location = New System.Drawing.Point(127, 314)
        Me.MolecularWeight.Margin = New System.Windows.Forms.Padding(1)
        Me.MolecularWeight.Name = "MolecularWeight"
        Me.MolecularWeight.Size = New System.Drawing.Size(143, 20)
        Me.MolecularWeight.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.MolecularWeight, "This pure species' molecular weight")
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(17, 314)
        Me.Label2.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 14)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Molecular Weight"
        '
        'OK
        '
        Me.OK.Location = New System.Drawing.Point(94, 372)
        Me.OK.Margin = New System.Windows.Forms.Padding(1)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(79, 34)
        Me.OK.TabIndex = 10
        Me.OK.Text = "OK"
        Me.OK.UseVisualStyleBackColor = True
        '
        'Cancel
        '
        Me.Cancel.Location = New System.Drawing.Point(189, 372)
        Me.Cancel.Margin = New System.Windows.Forms.Padding(1)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(79, 34)
        Me.Cancel.TabIndex = 11
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'SpeciesProperties_AddNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(343, 419)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.MolecularWeight)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.SpeciesName)
        Me.Controls.Add(Me.VaporPressure)
        Me.Controls.Add(Me.Z)
        Me.Controls.Add(Me.CpCv)
        Me.Controls.Add(Me.HeatOfVaporization)
        Me.Controls.Add(Me.SpecificVolume)
        Me.Controls.Add(Me.SpecificHeat)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(1)
        Me.Name = "SpeciesProperties_AddNew"
        Me.Text = "Species Editor"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents SpecificHeat As Button
    Friend WithEvents SpecificVolume As Button
    Friend WithEvents HeatOfVaporization As Button
    Friend WithEvents CpCv As Button
    Friend WithEvents Z As Button
    Friend WithEvents VaporPressure As Button
    Friend WithEvents SpeciesName As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents MolecularWeight As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents OK As Button
    Friend WithEvents Cancel As Button
    Friend WithEvents ToolTip1 As ToolTip
End Class
