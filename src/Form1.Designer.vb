<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'Places, sizes, colours, fonts and visibility come from the layout files (Set_layout).
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.gui1 = New System.Windows.Forms.RichTextBox()
        Me.gui2 = New System.Windows.Forms.RichTextBox()
        Me.gui3 = New System.Windows.Forms.RichTextBox()
        Me.gui4 = New System.Windows.Forms.RichTextBox()
        Me.gui5 = New System.Windows.Forms.RichTextBox()
        Me.gui6 = New System.Windows.Forms.RichTextBox()
        Me.gui7 = New System.Windows.Forms.RichTextBox()
        Me.gui8 = New System.Windows.Forms.RichTextBox()
        Me.gui9 = New System.Windows.Forms.RichTextBox()
        Me.gui10 = New System.Windows.Forms.RichTextBox()
        Me.gui11 = New System.Windows.Forms.RichTextBox()
        Me.gui12 = New System.Windows.Forms.RichTextBox()
        Me.gui13 = New System.Windows.Forms.RichTextBox()
        Me.gui14 = New System.Windows.Forms.RichTextBox()
        Me.gui15 = New System.Windows.Forms.RichTextBox()
        Me.gui16 = New System.Windows.Forms.RichTextBox()
        Me.gui17 = New System.Windows.Forms.RichTextBox()
        Me.gui18 = New System.Windows.Forms.RichTextBox()
        Me.gui19 = New System.Windows.Forms.RichTextBox()
        Me.gui20 = New System.Windows.Forms.RichTextBox()
        Me.gui21 = New System.Windows.Forms.RichTextBox()
        Me.gui22 = New System.Windows.Forms.RichTextBox()
        Me.gui23 = New System.Windows.Forms.RichTextBox()
        Me.gui24 = New System.Windows.Forms.RichTextBox()
        Me.gui25 = New System.Windows.Forms.RichTextBox()
        Me.gui26 = New System.Windows.Forms.RichTextBox()
        Me.gui27 = New System.Windows.Forms.RichTextBox()
        Me.gui28 = New System.Windows.Forms.RichTextBox()
        Me.gui29 = New System.Windows.Forms.RichTextBox()
        Me.gui30 = New System.Windows.Forms.RichTextBox()
        Me.gui31 = New System.Windows.Forms.RichTextBox()
        Me.gui32 = New System.Windows.Forms.RichTextBox()
        Me.gui33 = New System.Windows.Forms.RichTextBox()
        Me.gui34 = New System.Windows.Forms.RichTextBox()
        Me.gui35 = New System.Windows.Forms.RichTextBox()
        Me.gui36 = New System.Windows.Forms.RichTextBox()
        Me.gui37 = New System.Windows.Forms.RichTextBox()
        Me.gui38 = New System.Windows.Forms.RichTextBox()
        Me.gui39 = New System.Windows.Forms.RichTextBox()
        Me.gui40 = New System.Windows.Forms.RichTextBox()
        Me.gui41 = New System.Windows.Forms.RichTextBox()
        Me.gui42 = New System.Windows.Forms.RichTextBox()
        Me.gui43 = New System.Windows.Forms.RichTextBox()
        Me.gui44 = New System.Windows.Forms.RichTextBox()
        Me.gui45 = New System.Windows.Forms.RichTextBox()
        Me.gui46 = New System.Windows.Forms.RichTextBox()
        Me.gui47 = New System.Windows.Forms.RichTextBox()
        Me.gui48 = New System.Windows.Forms.RichTextBox()
        Me.gui49 = New System.Windows.Forms.RichTextBox()
        Me.gui50 = New System.Windows.Forms.RichTextBox()
        Me.gui51 = New System.Windows.Forms.RichTextBox()
        Me.gui52 = New System.Windows.Forms.RichTextBox()
        Me.gui53 = New System.Windows.Forms.RichTextBox()
        Me.gui54 = New System.Windows.Forms.RichTextBox()
        Me.gui55 = New System.Windows.Forms.RichTextBox()
        Me.gui56 = New System.Windows.Forms.RichTextBox()
        Me.gui57 = New System.Windows.Forms.RichTextBox()
        Me.gui58 = New System.Windows.Forms.RichTextBox()
        Me.gui59 = New System.Windows.Forms.RichTextBox()
        Me.gui60 = New System.Windows.Forms.RichTextBox()
        Me.gui61 = New System.Windows.Forms.RichTextBox()
        Me.gui62 = New System.Windows.Forms.RichTextBox()
        Me.gui63 = New System.Windows.Forms.RichTextBox()
        Me.gui64 = New System.Windows.Forms.RichTextBox()
        Me.gui65 = New System.Windows.Forms.RichTextBox()
        Me.gui66 = New System.Windows.Forms.RichTextBox()
        Me.gui67 = New System.Windows.Forms.RichTextBox()
        Me.gui68 = New System.Windows.Forms.RichTextBox()
        Me.gui69 = New System.Windows.Forms.RichTextBox()
        Me.gui70 = New System.Windows.Forms.RichTextBox()
        Me.gui71 = New System.Windows.Forms.RichTextBox()
        Me.gui72 = New System.Windows.Forms.RichTextBox()
        Me.gui73 = New System.Windows.Forms.RichTextBox()
        Me.gui74 = New System.Windows.Forms.RichTextBox()
        Me.gui75 = New System.Windows.Forms.RichTextBox()
        Me.gui76 = New System.Windows.Forms.RichTextBox()
        Me.gui77 = New System.Windows.Forms.RichTextBox()
        Me.gui78 = New System.Windows.Forms.RichTextBox()
        Me.gui79 = New System.Windows.Forms.RichTextBox()
        Me.gui80 = New System.Windows.Forms.RichTextBox()
        Me.gui81 = New System.Windows.Forms.RichTextBox()
        Me.gui82 = New System.Windows.Forms.RichTextBox()
        Me.gui83 = New System.Windows.Forms.RichTextBox()
        Me.gui84 = New System.Windows.Forms.RichTextBox()
        Me.gui85 = New System.Windows.Forms.RichTextBox()
        Me.gui86 = New System.Windows.Forms.RichTextBox()
        Me.gui87 = New System.Windows.Forms.RichTextBox()
        Me.gui88 = New System.Windows.Forms.RichTextBox()
        Me.gui89 = New System.Windows.Forms.RichTextBox()
        Me.gui90 = New System.Windows.Forms.RichTextBox()
        Me.gui91 = New System.Windows.Forms.RichTextBox()
        Me.gui92 = New System.Windows.Forms.RichTextBox()
        Me.gui93 = New System.Windows.Forms.RichTextBox()
        Me.gui94 = New System.Windows.Forms.RichTextBox()
        Me.gui95 = New System.Windows.Forms.RichTextBox()
        Me.gui96 = New System.Windows.Forms.RichTextBox()
        Me.gui97 = New System.Windows.Forms.RichTextBox()
        Me.gui98 = New System.Windows.Forms.RichTextBox()
        Me.gui99 = New System.Windows.Forms.RichTextBox()
        Me.gui100 = New System.Windows.Forms.RichTextBox()
        Me.gui101 = New System.Windows.Forms.RichTextBox()
        Me.gui102 = New System.Windows.Forms.RichTextBox()
        Me.gui103 = New System.Windows.Forms.RichTextBox()
        Me.gui104 = New System.Windows.Forms.RichTextBox()
        Me.gui105 = New System.Windows.Forms.RichTextBox()
        Me.gui106 = New System.Windows.Forms.RichTextBox()
        Me.gui107 = New System.Windows.Forms.RichTextBox()
        Me.gui108 = New System.Windows.Forms.RichTextBox()
        Me.gui109 = New System.Windows.Forms.RichTextBox()
        Me.gui110 = New System.Windows.Forms.RichTextBox()
        Me.gui111 = New System.Windows.Forms.RichTextBox()
        Me.gui112 = New System.Windows.Forms.RichTextBox()
        Me.gui113 = New System.Windows.Forms.RichTextBox()
        Me.gui114 = New System.Windows.Forms.RichTextBox()
        Me.gui115 = New System.Windows.Forms.RichTextBox()
        Me.gui116 = New System.Windows.Forms.RichTextBox()
        Me.gui117 = New System.Windows.Forms.RichTextBox()
        Me.gui118 = New System.Windows.Forms.RichTextBox()
        Me.gui119 = New System.Windows.Forms.RichTextBox()
        Me.gui120 = New System.Windows.Forms.RichTextBox()
        Me.gui121 = New System.Windows.Forms.RichTextBox()
        Me.gui122 = New System.Windows.Forms.RichTextBox()
        Me.gui123 = New System.Windows.Forms.RichTextBox()
        Me.gui124 = New System.Windows.Forms.RichTextBox()
        Me.gui125 = New System.Windows.Forms.RichTextBox()
        Me.gui126 = New System.Windows.Forms.RichTextBox()
        Me.gui127 = New System.Windows.Forms.RichTextBox()
        Me.gui128 = New System.Windows.Forms.RichTextBox()
        Me.gui129 = New System.Windows.Forms.RichTextBox()
        Me.gui130 = New System.Windows.Forms.RichTextBox()
        Me.gui131 = New System.Windows.Forms.RichTextBox()
        Me.gui151 = New System.Windows.Forms.PictureBox()
        Me.gui152 = New System.Windows.Forms.PictureBox()
        Me.gui153 = New System.Windows.Forms.PictureBox()
        Me.gui154 = New System.Windows.Forms.PictureBox()
        Me.gui155 = New System.Windows.Forms.PictureBox()
        Me.gui156 = New System.Windows.Forms.PictureBox()
        Me.gui157 = New System.Windows.Forms.PictureBox()
        Me.gui158 = New System.Windows.Forms.PictureBox()
        Me.gui159 = New System.Windows.Forms.PictureBox()
        Me.gui160 = New System.Windows.Forms.PictureBox()
        Me.gui161 = New System.Windows.Forms.PictureBox()
        Me.gui162 = New System.Windows.Forms.PictureBox()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.gui132 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.gui133 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.gui134 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.gui135 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.gui136 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.gui137 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.gui138 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.gui139 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.gui140 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.gui141 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.gui142 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.gui143 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.gui144 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.gui145 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.gui146 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.gui147 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.gui148 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.gui149 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.gui150 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape4 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape5 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape6 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape7 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape8 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape9 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape10 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape11 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape12 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape13 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape14 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape15 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape16 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape17 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape18 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape19 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape20 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape21 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape22 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape23 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape24 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape25 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape26 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape27 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape28 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape29 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape30 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.gui132, Me.gui133, Me.gui134, Me.gui135, Me.gui136, Me.gui137, Me.gui138, Me.gui139, _
            Me.gui140, Me.gui141, Me.gui142, Me.gui143, Me.gui144, Me.gui145, Me.gui146, Me.gui147, _
            Me.gui148, Me.gui149, Me.gui150, Me.LineShape1, Me.LineShape2, Me.LineShape3, Me.LineShape4, Me.LineShape5, _
            Me.LineShape6, Me.LineShape7, Me.LineShape8, Me.LineShape9, Me.LineShape10, Me.LineShape11, Me.LineShape12, Me.LineShape13, _
            Me.LineShape14, Me.LineShape15, Me.LineShape16, Me.LineShape17, Me.LineShape18, Me.LineShape19, Me.LineShape20, Me.LineShape21, _
            Me.LineShape22, Me.LineShape23, Me.LineShape24, Me.LineShape25, Me.LineShape26, Me.LineShape27, Me.LineShape28, Me.LineShape29, _
            Me.LineShape30})
        '
        'gui132
        '
        Me.gui132.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        '
        'gui133
        '
        Me.gui133.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        '
        'gui134
        '
        Me.gui134.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        '
        'gui135
        '
        Me.gui135.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        '
        'gui136
        '
        Me.gui136.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        '
        'gui137
        '
        Me.gui137.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        '
        'gui138
        '
        Me.gui138.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        '
        'gui139
        '
        Me.gui139.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        '
        'gui140
        '
        Me.gui140.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        '
        'gui141
        '
        Me.gui141.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 250
        '
        'Form1
        '
        Me.Controls.Add(Me.gui1)
        Me.Controls.Add(Me.gui2)
        Me.Controls.Add(Me.gui3)
        Me.Controls.Add(Me.gui4)
        Me.Controls.Add(Me.gui5)
        Me.Controls.Add(Me.gui6)
        Me.Controls.Add(Me.gui7)
        Me.Controls.Add(Me.gui8)
        Me.Controls.Add(Me.gui9)
        Me.Controls.Add(Me.gui10)
        Me.Controls.Add(Me.gui11)
        Me.Controls.Add(Me.gui12)
        Me.Controls.Add(Me.gui13)
        Me.Controls.Add(Me.gui14)
        Me.Controls.Add(Me.gui15)
        Me.Controls.Add(Me.gui16)
        Me.Controls.Add(Me.gui17)
        Me.Controls.Add(Me.gui18)
        Me.Controls.Add(Me.gui19)
        Me.Controls.Add(Me.gui20)
        Me.Controls.Add(Me.gui21)
        Me.Controls.Add(Me.gui22)
        Me.Controls.Add(Me.gui23)
        Me.Controls.Add(Me.gui24)
        Me.Controls.Add(Me.gui25)
        Me.Controls.Add(Me.gui26)
        Me.Controls.Add(Me.gui27)
        Me.Controls.Add(Me.gui28)
        Me.Controls.Add(Me.gui29)
        Me.Controls.Add(Me.gui30)
        Me.Controls.Add(Me.gui31)
        Me.Controls.Add(Me.gui32)
        Me.Controls.Add(Me.gui33)
        Me.Controls.Add(Me.gui34)
        Me.Controls.Add(Me.gui35)
        Me.Controls.Add(Me.gui36)
        Me.Controls.Add(Me.gui37)
        Me.Controls.Add(Me.gui38)
        Me.Controls.Add(Me.gui39)
        Me.Controls.Add(Me.gui40)
        Me.Controls.Add(Me.gui41)
        Me.Controls.Add(Me.gui42)
        Me.Controls.Add(Me.gui43)
        Me.Controls.Add(Me.gui44)
        Me.Controls.Add(Me.gui45)
        Me.Controls.Add(Me.gui46)
        Me.Controls.Add(Me.gui47)
        Me.Controls.Add(Me.gui48)
        Me.Controls.Add(Me.gui49)
        Me.Controls.Add(Me.gui50)
        Me.Controls.Add(Me.gui51)
        Me.Controls.Add(Me.gui52)
        Me.Controls.Add(Me.gui53)
        Me.Controls.Add(Me.gui54)
        Me.Controls.Add(Me.gui55)
        Me.Controls.Add(Me.gui56)
        Me.Controls.Add(Me.gui57)
        Me.Controls.Add(Me.gui58)
        Me.Controls.Add(Me.gui59)
        Me.Controls.Add(Me.gui60)
        Me.Controls.Add(Me.gui61)
        Me.Controls.Add(Me.gui62)
        Me.Controls.Add(Me.gui63)
        Me.Controls.Add(Me.gui64)
        Me.Controls.Add(Me.gui65)
        Me.Controls.Add(Me.gui66)
        Me.Controls.Add(Me.gui67)
        Me.Controls.Add(Me.gui68)
        Me.Controls.Add(Me.gui69)
        Me.Controls.Add(Me.gui70)
        Me.Controls.Add(Me.gui71)
        Me.Controls.Add(Me.gui72)
        Me.Controls.Add(Me.gui73)
        Me.Controls.Add(Me.gui74)
        Me.Controls.Add(Me.gui75)
        Me.Controls.Add(Me.gui76)
        Me.Controls.Add(Me.gui77)
        Me.Controls.Add(Me.gui78)
        Me.Controls.Add(Me.gui79)
        Me.Controls.Add(Me.gui80)
        Me.Controls.Add(Me.gui81)
        Me.Controls.Add(Me.gui82)
        Me.Controls.Add(Me.gui83)
        Me.Controls.Add(Me.gui84)
        Me.Controls.Add(Me.gui85)
        Me.Controls.Add(Me.gui86)
        Me.Controls.Add(Me.gui87)
        Me.Controls.Add(Me.gui88)
        Me.Controls.Add(Me.gui89)
        Me.Controls.Add(Me.gui90)
        Me.Controls.Add(Me.gui91)
        Me.Controls.Add(Me.gui92)
        Me.Controls.Add(Me.gui93)
        Me.Controls.Add(Me.gui94)
        Me.Controls.Add(Me.gui95)
        Me.Controls.Add(Me.gui96)
        Me.Controls.Add(Me.gui97)
        Me.Controls.Add(Me.gui98)
        Me.Controls.Add(Me.gui99)
        Me.Controls.Add(Me.gui100)
        Me.Controls.Add(Me.gui101)
        Me.Controls.Add(Me.gui102)
        Me.Controls.Add(Me.gui103)
        Me.Controls.Add(Me.gui104)
        Me.Controls.Add(Me.gui105)
        Me.Controls.Add(Me.gui106)
        Me.Controls.Add(Me.gui107)
        Me.Controls.Add(Me.gui108)
        Me.Controls.Add(Me.gui109)
        Me.Controls.Add(Me.gui110)
        Me.Controls.Add(Me.gui111)
        Me.Controls.Add(Me.gui112)
        Me.Controls.Add(Me.gui113)
        Me.Controls.Add(Me.gui114)
        Me.Controls.Add(Me.gui115)
        Me.Controls.Add(Me.gui116)
        Me.Controls.Add(Me.gui117)
        Me.Controls.Add(Me.gui118)
        Me.Controls.Add(Me.gui119)
        Me.Controls.Add(Me.gui120)
        Me.Controls.Add(Me.gui121)
        Me.Controls.Add(Me.gui122)
        Me.Controls.Add(Me.gui123)
        Me.Controls.Add(Me.gui124)
        Me.Controls.Add(Me.gui125)
        Me.Controls.Add(Me.gui126)
        Me.Controls.Add(Me.gui127)
        Me.Controls.Add(Me.gui128)
        Me.Controls.Add(Me.gui129)
        Me.Controls.Add(Me.gui130)
        Me.Controls.Add(Me.gui131)
        Me.Controls.Add(Me.gui151)
        Me.Controls.Add(Me.gui152)
        Me.Controls.Add(Me.gui153)
        Me.Controls.Add(Me.gui154)
        Me.Controls.Add(Me.gui155)
        Me.Controls.Add(Me.gui156)
        Me.Controls.Add(Me.gui157)
        Me.Controls.Add(Me.gui158)
        Me.Controls.Add(Me.gui159)
        Me.Controls.Add(Me.gui160)
        Me.Controls.Add(Me.gui161)
        Me.Controls.Add(Me.gui162)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Name = "Form1"
        Me.Text = "TALNETEC"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents gui31 As Windows.Forms.RichTextBox
    Friend WithEvents gui30 As Windows.Forms.RichTextBox
    Friend WithEvents gui29 As Windows.Forms.RichTextBox
    Friend WithEvents gui28 As Windows.Forms.RichTextBox
    Friend WithEvents gui27 As Windows.Forms.RichTextBox
    Friend WithEvents gui26 As Windows.Forms.RichTextBox
    Friend WithEvents gui25 As Windows.Forms.RichTextBox
    Friend WithEvents gui24 As Windows.Forms.RichTextBox
    Friend WithEvents gui23 As Windows.Forms.RichTextBox
    Friend WithEvents gui154 As Windows.Forms.PictureBox
    Friend WithEvents gui109 As Windows.Forms.RichTextBox
    Friend WithEvents gui112 As Windows.Forms.RichTextBox
    Friend WithEvents gui114 As Windows.Forms.RichTextBox
    Friend WithEvents gui115 As Windows.Forms.RichTextBox
    Friend WithEvents gui107 As Windows.Forms.RichTextBox
    Friend WithEvents gui108 As Windows.Forms.RichTextBox
    Friend WithEvents gui119 As Windows.Forms.RichTextBox
    Friend WithEvents gui153 As Windows.Forms.PictureBox
    Friend WithEvents Timer1 As Windows.Forms.Timer
    Friend WithEvents gui120 As Windows.Forms.RichTextBox
    Friend WithEvents gui121 As Windows.Forms.RichTextBox
    Friend WithEvents gui110 As Windows.Forms.RichTextBox
    Friend WithEvents gui111 As Windows.Forms.RichTextBox
    Friend WithEvents gui113 As Windows.Forms.RichTextBox
    Friend WithEvents gui12 As Windows.Forms.RichTextBox
    Friend WithEvents ShapeContainer1 As PowerPacks.ShapeContainer
    Friend WithEvents LineShape30 As PowerPacks.LineShape
    Friend WithEvents LineShape29 As PowerPacks.LineShape
    Friend WithEvents LineShape28 As PowerPacks.LineShape
    Friend WithEvents LineShape27 As PowerPacks.LineShape
    Friend WithEvents LineShape26 As PowerPacks.LineShape
    Friend WithEvents LineShape25 As PowerPacks.LineShape
    Friend WithEvents LineShape24 As PowerPacks.LineShape
    Friend WithEvents LineShape23 As PowerPacks.LineShape
    Friend WithEvents LineShape22 As PowerPacks.LineShape
    Friend WithEvents LineShape21 As PowerPacks.LineShape
    Friend WithEvents LineShape20 As PowerPacks.LineShape
    Friend WithEvents LineShape19 As PowerPacks.LineShape
    Friend WithEvents LineShape18 As PowerPacks.LineShape
    Friend WithEvents LineShape17 As PowerPacks.LineShape
    Friend WithEvents LineShape16 As PowerPacks.LineShape
    Friend WithEvents LineShape15 As PowerPacks.LineShape
    Friend WithEvents LineShape14 As PowerPacks.LineShape
    Friend WithEvents LineShape13 As PowerPacks.LineShape
    Friend WithEvents LineShape12 As PowerPacks.LineShape
    Friend WithEvents LineShape11 As PowerPacks.LineShape
    Friend WithEvents LineShape10 As PowerPacks.LineShape
    Friend WithEvents LineShape9 As PowerPacks.LineShape
    Friend WithEvents LineShape8 As PowerPacks.LineShape
    Friend WithEvents LineShape7 As PowerPacks.LineShape
    Friend WithEvents LineShape6 As PowerPacks.LineShape
    Friend WithEvents LineShape5 As PowerPacks.LineShape
    Friend WithEvents LineShape4 As PowerPacks.LineShape
    Friend WithEvents LineShape3 As PowerPacks.LineShape
    Friend WithEvents LineShape2 As PowerPacks.LineShape
    Friend WithEvents LineShape1 As PowerPacks.LineShape
    Friend WithEvents gui133 As PowerPacks.OvalShape
    Friend WithEvents gui134 As PowerPacks.OvalShape
    Friend WithEvents gui135 As PowerPacks.OvalShape
    Friend WithEvents gui136 As PowerPacks.OvalShape
    Friend WithEvents gui137 As PowerPacks.OvalShape
    Friend WithEvents gui132 As PowerPacks.OvalShape
    Friend WithEvents gui144 As PowerPacks.RectangleShape
    Friend WithEvents gui143 As PowerPacks.RectangleShape
    Friend WithEvents gui142 As PowerPacks.RectangleShape
    Friend WithEvents gui146 As PowerPacks.RectangleShape
    Friend WithEvents gui145 As PowerPacks.RectangleShape
    Friend WithEvents gui117 As Windows.Forms.RichTextBox
    Friend WithEvents gui118 As Windows.Forms.RichTextBox
    Friend WithEvents gui116 As Windows.Forms.RichTextBox
    Friend WithEvents gui122 As Windows.Forms.RichTextBox
    Friend WithEvents gui123 As Windows.Forms.RichTextBox
    Friend WithEvents gui157 As Windows.Forms.PictureBox
    Friend WithEvents gui158 As Windows.Forms.PictureBox
    Friend WithEvents gui141 As PowerPacks.OvalShape
    Friend WithEvents gui140 As PowerPacks.OvalShape
    Friend WithEvents gui139 As PowerPacks.OvalShape
    Friend WithEvents gui138 As PowerPacks.OvalShape
End Class
