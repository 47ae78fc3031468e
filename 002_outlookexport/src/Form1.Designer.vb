Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents lbContacts As System.Windows.Forms.ListBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbContacts = New System.Windows.Forms.ListBox
        Me.cbFolder = New System.Windows.Forms.ComboBox
        Me.cbFolder2 = New System.Windows.Forms.ComboBox
        Me.Export = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.exPath = New System.Windows.Forms.TextBox
        Me.exFolder = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lbContacts
        '
        Me.lbContacts.Location = New System.Drawing.Point(24, 104)
        Me.lbContacts.Name = "lbContacts"
        Me.lbContacts.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lbContacts.Size = New System.Drawing.Size(368, 199)
        Me.lbContacts.Sorted = True
        Me.lbContacts.TabIndex = 0
        '
        'cbFolder
        '
        Me.cbFolder.Location = New System.Drawing.Point(24, 24)
        Me.cbFolder.Name = "cbFolder"
        Me.cbFolder.Size = New System.Drawing.Size(368, 21)
        Me.cbFolder.TabIndex = 1
        Me.cbFolder.Text = "ComboBox1"
        '
        'cbFolder2
        '
        Me.cbFolder2.Location = New System.Drawing.Point(24, 64)
        Me.cbFolder2.Name = "cbFolder2"
        Me.cbFolder2.Size = New System.Drawing.Size(368, 21)
        Me.cbFolder2.TabIndex = 2
        Me.cbFolder2.Text = "ComboBox1"
        '
        'Export
        '
        Me.Export.Location = New System.Drawing.Point(136, 344)
        Me.Export.Name = "Export"
        Me.Export.Size = New System.Drawing.Size(120, 24)
        Me.Export.TabIndex = 3
        Me.Export.Text = "Export"
        '
        'exPath
        '
        Me.exPath.Location = New System.Drawing.Point(24, 320)
        Me.exPath.Name = "exPath"
        Me.exPath.Size = New System.Drawing.Size(280, 20)
        Me.exPath.TabIndex = 4
        Me.exPath.Text = ""
        '
        'exFolder
        '
        Me.exFolder.Location = New System.Drawing.Point(312, 320)
        Me.exFolder.Name = "exFolder"
        Me.exFolder.Size = New System.Drawing.Size(80, 24)
        Me.exFolder.TabIndex = 5
        Me.exFolder.Text = "Folder.."
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 304)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(280, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Export Folder Path"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(24, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(280, 16)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Contacts in selected Outlook Folder"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(24, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(280, 16)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Contacts Outlook Folder"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(24, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(280, 16)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Outlook Folders"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(8, 352)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(56, 16)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "Credits"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(408, 373)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.exFolder)
        Me.Controls.Add(Me.exPath)
        Me.Controls.Add(Me.Export)
        Me.Controls.Add(Me.cbFolder2)
        Me.Controls.Add(Me.cbFolder)
        Me.Controls.Add(Me.lbContacts)
        Me.Name = "Form1"
        Me.Text = "Export From Outlook Contacts"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cbFolder As System.Windows.Forms.ComboBox
    Friend WithEvents cbFolder2 As System.Windows.Forms.ComboBox
    Friend WithEvents Export As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents exPath As System.Windows.Forms.TextBox
    Friend WithEvents exFolder As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
