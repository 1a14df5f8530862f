<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportxml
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportxml))
        Me.cmdImportaCartella = New Janus.Windows.EditControls.UIButton()
        Me.cmdImportaFile = New Janus.Windows.EditControls.UIButton()
        Me.SuspendLayout()
        '
        'cmdImportaCartella
        '
        Me.cmdImportaCartella.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdImportaCartella.Image = CType(resources.GetObject("cmdImportaCartella.Image"), System.Drawing.Image)
        Me.cmdImportaCartella.Location = New System.Drawing.Point(12, 8)
        Me.cmdImportaCartella.Name = "cmdImportaCartella"
        Me.cmdImportaCartella.Size = New System.Drawing.Size(214, 54)
        Me.cmdImportaCartella.TabIndex = 18
        Me.cmdImportaCartella.Text = "Importa cartella"
        Me.cmdImportaCartella.ToolTipText = "Crea File XML"
        Me.cmdImportaCartella.VisualStyle = CType(7, Janus.Windows.UI.VisualStyle)
        '
        'cmdImportaFile
        '
        Me.cmdImportaFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdImportaFile.Image = CType(resources.GetObject("cmdImportaFile.Image"), System.Drawing.Image)
        Me.cmdImportaFile.Location = New System.Drawing.Point(12, 79)
        Me.cmdImportaFile.Name = "cmdImportaFile"
        Me.cmdImportaFile.Size = New System.Drawing.Size(214, 54)
        Me.cmdImportaFile.TabIndex = 19
        Me.cmdImportaFile.Text = "Importa singolo file"
        Me.cmdImportaFile.ToolTipText = "Crea File XML"
        Me.cmdImportaFile.VisualStyle = CType(7, Janus.Windows.UI.VisualStyle)
        '
        'frmImportxml
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(238, 145)
        Me.Controls.Add(Me.cmdImportaFile)
        Me.Controls.Add(Me.cmdImportaCartella)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportxml"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importa corrispettivi"
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents cmdImportaCartella As Janus.Windows.EditControls.UIButton
	Friend WithEvents cmdImportaFile As Janus.Windows.EditControls.UIButton
End Class
