<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Certificates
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

    'This call is required by the Windows Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Certificates))
        Me.Label1 = New System.Windows.Forms.Label
        Me.CopyCert = New System.Windows.Forms.Button
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ListBox2 = New System.Windows.Forms.ListBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.RichTextBox
        Me.ViewCert = New System.Windows.Forms.Button
        Me.ExportCert = New System.Windows.Forms.Button
        Me.DeleteCert = New System.Windows.Forms.Button
        Me.AddCert = New System.Windows.Forms.Button
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Label4 = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ENTERKEYToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EnterKeyToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.RegLabel = New System.Windows.Forms.Label
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.Location = New System.Drawing.Point(298, 25)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 15)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Select Sertificate"
        '
        'CopyCert
        '
        Me.CopyCert.Location = New System.Drawing.Point(489, 467)
        Me.CopyCert.Margin = New System.Windows.Forms.Padding(4)
        Me.CopyCert.Name = "CopyCert"
        Me.CopyCert.Size = New System.Drawing.Size(148, 28)
        Me.CopyCert.TabIndex = 3
        Me.CopyCert.Text = "Copy to Clipboard"
        Me.CopyCert.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 15
        Me.ListBox1.Location = New System.Drawing.Point(4, 46)
        Me.ListBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(278, 139)
        Me.ListBox1.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(2, 25)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 15)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Select Certificates Store"
        '
        'ListBox2
        '
        Me.ListBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 15
        Me.ListBox2.Location = New System.Drawing.Point(292, 46)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(472, 139)
        Me.ListBox2.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(2, 216)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 15)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Certificate Data"
        '
        'TextBox1
        '
        Me.TextBox1.AcceptsTab = True
        Me.TextBox1.EnableAutoDragDrop = True
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(4, 243)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(758, 217)
        Me.TextBox1.TabIndex = 11
        Me.TextBox1.Text = ""
        '
        'ViewCert
        '
        Me.ViewCert.Location = New System.Drawing.Point(4, 467)
        Me.ViewCert.Margin = New System.Windows.Forms.Padding(4)
        Me.ViewCert.Name = "ViewCert"
        Me.ViewCert.Size = New System.Drawing.Size(112, 28)
        Me.ViewCert.TabIndex = 12
        Me.ViewCert.Text = "View Cert File"
        Me.ViewCert.UseVisualStyleBackColor = True
        '
        'ExportCert
        '
        Me.ExportCert.Location = New System.Drawing.Point(368, 467)
        Me.ExportCert.Margin = New System.Windows.Forms.Padding(4)
        Me.ExportCert.Name = "ExportCert"
        Me.ExportCert.Size = New System.Drawing.Size(112, 28)
        Me.ExportCert.TabIndex = 13
        Me.ExportCert.Text = "Export Cert."
        Me.ExportCert.UseVisualStyleBackColor = True
        '
        'DeleteCert
        '
        Me.DeleteCert.Location = New System.Drawing.Point(248, 467)
        Me.DeleteCert.Margin = New System.Windows.Forms.Padding(4)
        Me.DeleteCert.Name = "DeleteCert"
        Me.DeleteCert.Size = New System.Drawing.Size(112, 28)
        Me.DeleteCert.TabIndex = 14
        Me.DeleteCert.Text = "Delete Cert."
        Me.DeleteCert.UseVisualStyleBackColor = True
        '
        'AddCert
        '
        Me.AddCert.Location = New System.Drawing.Point(126, 467)
        Me.AddCert.Margin = New System.Windows.Forms.Padding(4)
        Me.AddCert.Name = "AddCert"
        Me.AddCert.Size = New System.Drawing.Size(112, 28)
        Me.AddCert.TabIndex = 15
        Me.AddCert.Text = "Add Cert."
        Me.AddCert.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(628, 192)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(136, 16)
        Me.LinkLabel1.TabIndex = 16
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "www.vendor.example"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.Location = New System.Drawing.Point(2, 192)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(629, 16)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Visit our web site to get decent solutions for protectig privacy of  your company " & _
            "information"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ENTERKEYToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(767, 25)
        Me.MenuStrip1.TabIndex = 18
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem1})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(42, 21)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ExitToolStripMenuItem1
        '
        Me.ExitToolStripMenuItem1.Name = "ExitToolStripMenuItem1"
        Me.ExitToolStripMenuItem1.Size = New System.Drawing.Size(116, 22)
        Me.ExitToolStripMenuItem1.Text = "Exit"
        '
        'ENTERKEYToolStripMenuItem
        '
        Me.ENTERKEYToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnterKeyToolStripMenuItem1})
        Me.ENTERKEYToolStripMenuItem.Name = "ENTERKEYToolStripMenuItem"
        Me.ENTERKEYToolStripMenuItem.Size = New System.Drawing.Size(104, 21)
        Me.ENTERKEYToolStripMenuItem.Text = "Registration"
        '
        'EnterKeyToolStripMenuItem1
        '
        Me.EnterKeyToolStripMenuItem1.Name = "EnterKeyToolStripMenuItem1"
        Me.EnterKeyToolStripMenuItem1.Size = New System.Drawing.Size(158, 22)
        Me.EnterKeyToolStripMenuItem1.Text = "Enter Key"
        '
        'RegLabel
        '
        Me.RegLabel.AutoSize = True
        Me.RegLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.RegLabel.Location = New System.Drawing.Point(289, 217)
        Me.RegLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.RegLabel.Name = "RegLabel"
        Me.RegLabel.Size = New System.Drawing.Size(79, 15)
        Me.RegLabel.TabIndex = 19
        Me.RegLabel.Text = "Registred to: "
        '
        'Certificates
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(767, 508)
        Me.Controls.Add(Me.RegLabel)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.AddCert)
        Me.Controls.Add(Me.DeleteCert)
        Me.Controls.Add(Me.ExportCert)
        Me.Controls.Add(Me.ViewCert)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CopyCert)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Certificates"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Certificates Super Manager v1.1   (c) Galvavex - WWW.VENDOR.EXAMPLE"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CopyCert As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents ViewCert As System.Windows.Forms.Button
    Friend WithEvents ExportCert As System.Windows.Forms.Button
    Friend WithEvents DeleteCert As System.Windows.Forms.Button
    Friend WithEvents AddCert As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ENTERKEYToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnterKeyToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegLabel As System.Windows.Forms.Label

End Class
