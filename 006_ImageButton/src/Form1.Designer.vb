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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PopupButton1 = New ImageButtonLib.ImageButton()
        Me.ImageButton1 = New ImageButtonLib.ImageButton()
        Me.ImageButton2 = New ImageButtonLib.ImageButton()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(21, 20)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.SystemColors.ActiveBorder
        '
        'Label1
        '
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Location = New System.Drawing.Point(107, 166)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(18, 23)
        Me.Label1.TabIndex = 2
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(264, 144)
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Button1"
        '
        'PopupButton1
        '
        Me.PopupButton1.DownImageIndex = 3
        Me.PopupButton1.HoverImageIndex = 4
        Me.PopupButton1.ImageList = Me.ImageList1
        Me.PopupButton1.Location = New System.Drawing.Point(160, 144)
        Me.PopupButton1.Name = "PopupButton1"
        Me.PopupButton1.TabIndex = 9
        Me.PopupButton1.UpImageIndex = 5
        '
        'ImageButton1
        '
        Me.ImageButton1.DownImageIndex = 0
        Me.ImageButton1.HoverImageIndex = 1
        Me.ImageButton1.ImageList = Me.ImageList1
        Me.ImageButton1.Location = New System.Drawing.Point(185, 144)
        Me.ImageButton1.Name = "ImageButton1"
        Me.ImageButton1.TabIndex = 10
        Me.ImageButton1.UpImageIndex = 2
        '
        'ImageButton2
        '
        Me.ImageButton2.DownImageIndex = 6
        Me.ImageButton2.HoverImageIndex = 7
        Me.ImageButton2.ImageList = Me.ImageList1
        Me.ImageButton2.Location = New System.Drawing.Point(210, 144)
        Me.ImageButton2.Name = "ImageButton2"
        Me.ImageButton2.TabIndex = 11
        Me.ImageButton2.UpImageIndex = 8
        '
        'ListBox1
        '
        Me.ListBox1.Location = New System.Drawing.Point(160, 13)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(179, 121)
        Me.ListBox1.TabIndex = 12
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(355, 181)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ListBox1, Me.ImageButton2, Me.ImageButton1, Me.PopupButton1, Me.Button1, Me.Label1})
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents PopupButton1 As ImageButtonLib.ImageButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ImageButton1 As ImageButtonLib.ImageButton
    Friend WithEvents ImageButton2 As ImageButtonLib.ImageButton

End Class
