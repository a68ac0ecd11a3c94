Partial Class Form2
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents official_blog As System.Windows.Forms.LinkLabel
    Friend WithEvents korean_blog As System.Windows.Forms.LinkLabel
    Friend WithEvents yim As System.Windows.Forms.LinkLabel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.official_blog = New System.Windows.Forms.LinkLabel
        Me.korean_blog = New System.Windows.Forms.LinkLabel
        Me.yim = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(304, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Hangeul2Konglish"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(24, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(224, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Version:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(24, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(224, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "by Jane Roe"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(24, 192)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(224, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Copyright (c) 2006 Jane Roe"
        '
        'official_blog
        '
        Me.official_blog.Location = New System.Drawing.Point(24, 120)
        Me.official_blog.Name = "official_blog"
        Me.official_blog.Size = New System.Drawing.Size(224, 24)
        Me.official_blog.TabIndex = 4
        Me.official_blog.TabStop = True
        Me.official_blog.Text = "Official Blog: http://blog.example/jroe"
        '
        'korean_blog
        '
        Me.korean_blog.Location = New System.Drawing.Point(24, 152)
        Me.korean_blog.Name = "korean_blog"
        Me.korean_blog.Size = New System.Drawing.Size(296, 24)
        Me.korean_blog.TabIndex = 5
        Me.korean_blog.TabStop = True
        Me.korean_blog.Text = "Korean Blog: http://kr.blog.example/jroe"
        '
        'yim
        '
        Me.yim.Location = New System.Drawing.Point(24, 88)
        Me.yim.Name = "yim"
        Me.yim.Size = New System.Drawing.Size(224, 16)
        Me.yim.TabIndex = 6
        Me.yim.TabStop = True
        Me.yim.Text = "Yahoo Messenger: JROE01"
        '
        'Form2
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(336, 273)
        Me.Controls.Add(Me.yim)
        Me.Controls.Add(Me.korean_blog)
        Me.Controls.Add(Me.official_blog)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form2"
        Me.ShowInTaskbar = False
        Me.Text = "About Me"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
