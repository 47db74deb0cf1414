<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class lofix
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(lofix))
        Me.RichTextBox_Console = New System.Windows.Forms.RichTextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel_Footer = New System.Windows.Forms.Panel()
        Me.Label_Donate = New System.Windows.Forms.Label()
        Me.Label_Minimize = New System.Windows.Forms.Label()
        Me.Label_Close = New System.Windows.Forms.Label()
        Me.Label_Title = New System.Windows.Forms.Label()
        Me.Panel_Footer.SuspendLayout()
        Me.SuspendLayout()
        '
        'RichTextBox_Console
        '
        Me.RichTextBox_Console.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Console.BackColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(36, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.RichTextBox_Console.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox_Console.Font = New System.Drawing.Font("Verdana Pro Cond", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox_Console.ForeColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.RichTextBox_Console.HideSelection = False
        Me.RichTextBox_Console.Location = New System.Drawing.Point(15, 50)
        Me.RichTextBox_Console.Margin = New System.Windows.Forms.Padding(100)
        Me.RichTextBox_Console.Name = "RichTextBox_Console"
        Me.RichTextBox_Console.ReadOnly = True
        Me.RichTextBox_Console.ShortcutsEnabled = False
        Me.RichTextBox_Console.Size = New System.Drawing.Size(553, 206)
        Me.RichTextBox_Console.TabIndex = 0
        Me.RichTextBox_Console.Text = "-"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Source Code Pro", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(19, 20)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "10"
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Source Code Pro", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(57, 21)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(19, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "-"
        '
        'Panel_Footer
        '
        Me.Panel_Footer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Footer.BackColor = System.Drawing.Color.Black
        Me.Panel_Footer.Controls.Add(Me.Label_Donate)
        Me.Panel_Footer.Controls.Add(Me.Label1)
        Me.Panel_Footer.Controls.Add(Me.Label2)
        Me.Panel_Footer.Location = New System.Drawing.Point(0, 259)
        Me.Panel_Footer.Name = "Panel_Footer"
        Me.Panel_Footer.Size = New System.Drawing.Size(586, 62)
        Me.Panel_Footer.TabIndex = 3
        '
        'Label_Donate
        '
        Me.Label_Donate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Donate.AutoSize = True
        Me.Label_Donate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_Donate.Font = New System.Drawing.Font("Source Code Pro", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Donate.ForeColor = System.Drawing.Color.White
        Me.Label_Donate.Location = New System.Drawing.Point(506, 20)
        Me.Label_Donate.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label_Donate.Name = "Label_Donate"
        Me.Label_Donate.Size = New System.Drawing.Size(69, 20)
        Me.Label_Donate.TabIndex = 3
        Me.Label_Donate.Text = "DONATE"
        '
        'Label_Minimize
        '
        Me.Label_Minimize.AutoSize = True
        Me.Label_Minimize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Minimize.ForeColor = System.Drawing.Color.White
        Me.Label_Minimize.Location = New System.Drawing.Point(539, 7)
        Me.Label_Minimize.Name = "Label_Minimize"
        Me.Label_Minimize.Size = New System.Drawing.Size(14, 13)
        Me.Label_Minimize.TabIndex = 4
        Me.Label_Minimize.Text = "_"
        '
        'Label_Close
        '
        Me.Label_Close.AutoSize = True
        Me.Label_Close.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Close.ForeColor = System.Drawing.Color.White
        Me.Label_Close.Location = New System.Drawing.Point(560, 9)
        Me.Label_Close.Name = "Label_Close"
        Me.Label_Close.Size = New System.Drawing.Size(15, 13)
        Me.Label_Close.TabIndex = 5
        Me.Label_Close.Text = "X"
        '
        'Label_Title
        '
        Me.Label_Title.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Title.AutoSize = True
        Me.Label_Title.Font = New System.Drawing.Font("Source Code Pro", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Title.ForeColor = System.Drawing.Color.White
        Me.Label_Title.Location = New System.Drawing.Point(11, 9)
        Me.Label_Title.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label_Title.Name = "Label_Title"
        Me.Label_Title.Size = New System.Drawing.Size(289, 20)
        Me.Label_Title.TabIndex = 3
        Me.Label_Title.Text = "Launcher Logitech Option Fix"
        '
        'lofix
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(36, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(585, 321)
        Me.Controls.Add(Me.Label_Title)
        Me.Controls.Add(Me.Label_Close)
        Me.Controls.Add(Me.Label_Minimize)
        Me.Controls.Add(Me.Panel_Footer)
        Me.Controls.Add(Me.RichTextBox_Console)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "lofix"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LOGITECH OPTIONS FIX"
        Me.TopMost = True
        Me.Panel_Footer.ResumeLayout(False)
        Me.Panel_Footer.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents RichTextBox_Console As RichTextBox
    Friend WithEvents Timer1 As Timer
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel_Footer As Panel
    Friend WithEvents Label_Minimize As Label
    Friend WithEvents Label_Close As Label
    Friend WithEvents Label_Title As Label
    Friend WithEvents Label_Donate As Label
End Class
