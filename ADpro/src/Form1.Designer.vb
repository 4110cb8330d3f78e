Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' INFO: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.CheckBox8 = New System.Windows.Forms.CheckBox
        Me.CheckBox9 = New System.Windows.Forms.CheckBox
        Me.CheckBox10 = New System.Windows.Forms.CheckBox
        Me.CheckBox11 = New System.Windows.Forms.CheckBox
        Me.CheckBox12 = New System.Windows.Forms.CheckBox
        Me.CheckBox13 = New System.Windows.Forms.CheckBox
        Me.CheckBox14 = New System.Windows.Forms.CheckBox
        Me.CheckBox15 = New System.Windows.Forms.CheckBox
        Me.CheckBox16 = New System.Windows.Forms.CheckBox
        Me.CheckBox17 = New System.Windows.Forms.CheckBox
        Me.CheckBox18 = New System.Windows.Forms.CheckBox
        Me.CheckBox19 = New System.Windows.Forms.CheckBox
        Me.CheckBox20 = New System.Windows.Forms.CheckBox
        Me.CheckBox21 = New System.Windows.Forms.CheckBox
        Me.CheckBox22 = New System.Windows.Forms.CheckBox
        Me.CheckBox23 = New System.Windows.Forms.CheckBox
        Me.CheckBox24 = New System.Windows.Forms.CheckBox
        Me.CheckBox25 = New System.Windows.Forms.CheckBox
        Me.CheckBox26 = New System.Windows.Forms.CheckBox
        Me.CheckBox27 = New System.Windows.Forms.CheckBox
        Me.CheckBox28 = New System.Windows.Forms.CheckBox
        Me.CheckBox29 = New System.Windows.Forms.CheckBox
        Me.CheckBox30 = New System.Windows.Forms.CheckBox
        Me.CheckBox31 = New System.Windows.Forms.CheckBox
        Me.CheckBox32 = New System.Windows.Forms.CheckBox
        Me.CheckBox33 = New System.Windows.Forms.CheckBox
        Me.CheckBox34 = New System.Windows.Forms.CheckBox
        Me.CheckBox35 = New System.Windows.Forms.CheckBox
        Me.CheckBox36 = New System.Windows.Forms.CheckBox
        Me.CheckBox37 = New System.Windows.Forms.CheckBox
        Me.CheckBox38 = New System.Windows.Forms.CheckBox
        Me.CheckBox39 = New System.Windows.Forms.CheckBox
        Me.CheckBox40 = New System.Windows.Forms.CheckBox
        Me.CheckBox41 = New System.Windows.Forms.CheckBox
        Me.CheckBox42 = New System.Windows.Forms.CheckBox
        Me.CheckBox43 = New System.Windows.Forms.CheckBox
        Me.CheckBox44 = New System.Windows.Forms.CheckBox
        Me.CheckBox45 = New System.Windows.Forms.CheckBox
        Me.CheckBox46 = New System.Windows.Forms.CheckBox
        Me.CheckBox47 = New System.Windows.Forms.CheckBox
        Me.CheckBox48 = New System.Windows.Forms.CheckBox
        Me.CheckBox49 = New System.Windows.Forms.CheckBox
        Me.CheckBox50 = New System.Windows.Forms.CheckBox
        Me.CheckBox51 = New System.Windows.Forms.CheckBox
        Me.CheckBox52 = New System.Windows.Forms.CheckBox
        Me.CheckBox53 = New System.Windows.Forms.CheckBox
        Me.CheckBox54 = New System.Windows.Forms.CheckBox
        Me.CheckBox55 = New System.Windows.Forms.CheckBox
        Me.CheckBox56 = New System.Windows.Forms.CheckBox
        Me.CheckBox57 = New System.Windows.Forms.CheckBox
        Me.CheckBox58 = New System.Windows.Forms.CheckBox
        Me.CheckBox59 = New System.Windows.Forms.CheckBox
        Me.CheckBox60 = New System.Windows.Forms.CheckBox
        Me.CheckBox61 = New System.Windows.Forms.CheckBox
        Me.CheckBox62 = New System.Windows.Forms.CheckBox
        Me.CheckBox63 = New System.Windows.Forms.CheckBox
        Me.CheckBox64 = New System.Windows.Forms.CheckBox
        Me.CheckBox65 = New System.Windows.Forms.CheckBox
        Me.CheckBox66 = New System.Windows.Forms.CheckBox
        Me.CheckBox67 = New System.Windows.Forms.CheckBox
        Me.CheckBox68 = New System.Windows.Forms.CheckBox
        Me.CheckBox69 = New System.Windows.Forms.CheckBox
        Me.CheckBox70 = New System.Windows.Forms.CheckBox
        Me.CheckBox71 = New System.Windows.Forms.CheckBox
        Me.CheckBox72 = New System.Windows.Forms.CheckBox
        Me.CheckBox73 = New System.Windows.Forms.CheckBox
        Me.CheckBox74 = New System.Windows.Forms.CheckBox
        Me.CheckBox75 = New System.Windows.Forms.CheckBox
        Me.CheckBox76 = New System.Windows.Forms.CheckBox
        Me.CheckBox77 = New System.Windows.Forms.CheckBox
        Me.CheckBox78 = New System.Windows.Forms.CheckBox
        Me.CheckBox79 = New System.Windows.Forms.CheckBox
        Me.CheckBox80 = New System.Windows.Forms.CheckBox
        Me.CheckBox81 = New System.Windows.Forms.CheckBox
        Me.CheckBox82 = New System.Windows.Forms.CheckBox
        Me.CheckBox83 = New System.Windows.Forms.CheckBox
        Me.CheckBox84 = New System.Windows.Forms.CheckBox
        Me.CheckBox85 = New System.Windows.Forms.CheckBox
        Me.CheckBox86 = New System.Windows.Forms.CheckBox
        Me.CheckBox87 = New System.Windows.Forms.CheckBox
        Me.CheckBox88 = New System.Windows.Forms.CheckBox
        Me.CheckBox89 = New System.Windows.Forms.CheckBox
        Me.CheckBox90 = New System.Windows.Forms.CheckBox
        Me.CheckBox91 = New System.Windows.Forms.CheckBox
        Me.CheckBox92 = New System.Windows.Forms.CheckBox
        Me.CheckBox93 = New System.Windows.Forms.CheckBox
        Me.CheckBox94 = New System.Windows.Forms.CheckBox
        Me.CheckBox95 = New System.Windows.Forms.CheckBox
        Me.CheckBox96 = New System.Windows.Forms.CheckBox
        Me.CheckBox97 = New System.Windows.Forms.CheckBox
        Me.CheckBox98 = New System.Windows.Forms.CheckBox
        Me.CheckBox99 = New System.Windows.Forms.CheckBox
        Me.CheckBox100 = New System.Windows.Forms.CheckBox
        Me.CheckBox101 = New System.Windows.Forms.CheckBox
        Me.CheckBox102 = New System.Windows.Forms.CheckBox
        Me.CheckBox103 = New System.Windows.Forms.CheckBox
        Me.CheckBox104 = New System.Windows.Forms.CheckBox
        Me.CheckBox105 = New System.Windows.Forms.CheckBox
        Me.CheckBox106 = New System.Windows.Forms.CheckBox
        Me.CheckBox107 = New System.Windows.Forms.CheckBox
        Me.CheckBox108 = New System.Windows.Forms.CheckBox
        Me.CheckBox109 = New System.Windows.Forms.CheckBox
        Me.CheckBox110 = New System.Windows.Forms.CheckBox
        Me.CheckBox111 = New System.Windows.Forms.CheckBox
        Me.CheckBox112 = New System.Windows.Forms.CheckBox
        Me.CheckBox113 = New System.Windows.Forms.CheckBox
        Me.CheckBox114 = New System.Windows.Forms.CheckBox
        Me.CheckBox115 = New System.Windows.Forms.CheckBox
        Me.CheckBox116 = New System.Windows.Forms.CheckBox
        Me.CheckBox117 = New System.Windows.Forms.CheckBox
        Me.CheckBox118 = New System.Windows.Forms.CheckBox
        Me.CheckBox119 = New System.Windows.Forms.CheckBox
        Me.CheckBox120 = New System.Windows.Forms.CheckBox
        Me.CheckBox121 = New System.Windows.Forms.CheckBox
        Me.CheckBox122 = New System.Windows.Forms.CheckBox
        Me.CheckBox123 = New System.Windows.Forms.CheckBox
        Me.CheckBox124 = New System.Windows.Forms.CheckBox
        Me.CheckBox125 = New System.Windows.Forms.CheckBox
        Me.CheckBox126 = New System.Windows.Forms.CheckBox
        Me.CheckBox127 = New System.Windows.Forms.CheckBox
        Me.CheckBox128 = New System.Windows.Forms.CheckBox
        Me.CheckBox129 = New System.Windows.Forms.CheckBox
        Me.CheckBox130 = New System.Windows.Forms.CheckBox
        Me.CheckBox131 = New System.Windows.Forms.CheckBox
        Me.CheckBox132 = New System.Windows.Forms.CheckBox
        Me.CheckBox133 = New System.Windows.Forms.CheckBox
        Me.CheckBox134 = New System.Windows.Forms.CheckBox
        Me.CheckBox135 = New System.Windows.Forms.CheckBox
        Me.CheckBox136 = New System.Windows.Forms.CheckBox
        Me.CheckBox137 = New System.Windows.Forms.CheckBox
        Me.CheckBox138 = New System.Windows.Forms.CheckBox
        Me.CheckBox139 = New System.Windows.Forms.CheckBox
        Me.CheckBox140 = New System.Windows.Forms.CheckBox
        Me.CheckBox141 = New System.Windows.Forms.CheckBox
        Me.CheckBox142 = New System.Windows.Forms.CheckBox
        Me.CheckBox143 = New System.Windows.Forms.CheckBox
        Me.CheckBox144 = New System.Windows.Forms.CheckBox
        Me.CheckBox145 = New System.Windows.Forms.CheckBox
        Me.CheckBox146 = New System.Windows.Forms.CheckBox
        Me.CheckBox147 = New System.Windows.Forms.CheckBox
        Me.CheckBox148 = New System.Windows.Forms.CheckBox
        Me.CheckBox149 = New System.Windows.Forms.CheckBox
        Me.CheckBox150 = New System.Windows.Forms.CheckBox
        Me.CheckBox151 = New System.Windows.Forms.CheckBox
        Me.CheckBox152 = New System.Windows.Forms.CheckBox
        Me.CheckBox153 = New System.Windows.Forms.CheckBox
        Me.CheckBox154 = New System.Windows.Forms.CheckBox
        Me.CheckBox155 = New System.Windows.Forms.CheckBox
        Me.CheckBox156 = New System.Windows.Forms.CheckBox
        Me.CheckBox157 = New System.Windows.Forms.CheckBox
        Me.CheckBox158 = New System.Windows.Forms.CheckBox
        Me.CheckBox159 = New System.Windows.Forms.CheckBox
        Me.CheckBox160 = New System.Windows.Forms.CheckBox
        Me.CheckBox161 = New System.Windows.Forms.CheckBox
        Me.CheckBox162 = New System.Windows.Forms.CheckBox
        Me.CheckBox163 = New System.Windows.Forms.CheckBox
        Me.CheckBox164 = New System.Windows.Forms.CheckBox
        Me.CheckBox165 = New System.Windows.Forms.CheckBox
        Me.CheckBox166 = New System.Windows.Forms.CheckBox
        Me.CheckBox167 = New System.Windows.Forms.CheckBox
        Me.CheckBox168 = New System.Windows.Forms.CheckBox
        Me.CheckBox169 = New System.Windows.Forms.CheckBox
        Me.CheckBox170 = New System.Windows.Forms.CheckBox
        Me.CheckBox171 = New System.Windows.Forms.CheckBox
        Me.CheckBox172 = New System.Windows.Forms.CheckBox
        Me.CheckBox173 = New System.Windows.Forms.CheckBox
        Me.CheckBox174 = New System.Windows.Forms.CheckBox
        Me.CheckBox175 = New System.Windows.Forms.CheckBox
        Me.CheckBox176 = New System.Windows.Forms.CheckBox
        Me.CheckBox177 = New System.Windows.Forms.CheckBox
        Me.CheckBox178 = New System.Windows.Forms.CheckBox
        Me.CheckBox179 = New System.Windows.Forms.CheckBox
        Me.CheckBox180 = New System.Windows.Forms.CheckBox
        Me.CheckBox181 = New System.Windows.Forms.CheckBox
        Me.CheckBox182 = New System.Windows.Forms.CheckBox
        Me.CheckBox183 = New System.Windows.Forms.CheckBox
        Me.CheckBox184 = New System.Windows.Forms.CheckBox
        Me.CheckBox185 = New System.Windows.Forms.CheckBox
        Me.CheckBox186 = New System.Windows.Forms.CheckBox
        Me.CheckBox187 = New System.Windows.Forms.CheckBox
        Me.CheckBox188 = New System.Windows.Forms.CheckBox
        Me.CheckBox189 = New System.Windows.Forms.CheckBox
        Me.CheckBox190 = New System.Windows.Forms.CheckBox
        Me.CheckBox191 = New System.Windows.Forms.CheckBox
        Me.CheckBox192 = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'CheckBox1
        '
        Me.CheckBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox1.Location = New System.Drawing.Point(100, 140)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox1.TabIndex = 1
        '
        'CheckBox2
        '
        Me.CheckBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox2.Location = New System.Drawing.Point(100, 124)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox2.TabIndex = 2
        '
        'CheckBox3
        '
        Me.CheckBox3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox3.Location = New System.Drawing.Point(100, 156)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox3.TabIndex = 3
        '
        'CheckBox4
        '
        Me.CheckBox4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox4.Location = New System.Drawing.Point(100, 172)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox4.TabIndex = 4
        '
        'CheckBox5
        '
        Me.CheckBox5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox5.Location = New System.Drawing.Point(116, 172)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox5.TabIndex = 8
        '
        'CheckBox6
        '
        Me.CheckBox6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox6.Location = New System.Drawing.Point(116, 156)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox6.TabIndex = 7
        '
        'CheckBox7
        '
        Me.CheckBox7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox7.Location = New System.Drawing.Point(116, 124)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox7.TabIndex = 6
        '
        'CheckBox8
        '
        Me.CheckBox8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox8.Location = New System.Drawing.Point(116, 140)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox8.TabIndex = 5
        '
        'CheckBox9
        '
        Me.CheckBox9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox9.Location = New System.Drawing.Point(132, 172)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox9.TabIndex = 12
        '
        'CheckBox10
        '
        Me.CheckBox10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox10.Location = New System.Drawing.Point(132, 156)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox10.TabIndex = 11
        '
        'CheckBox11
        '
        Me.CheckBox11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox11.Location = New System.Drawing.Point(132, 124)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox11.TabIndex = 10
        '
        'CheckBox12
        '
        Me.CheckBox12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox12.Location = New System.Drawing.Point(132, 140)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox12.TabIndex = 9
        '
        'CheckBox13
        '
        Me.CheckBox13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox13.Location = New System.Drawing.Point(148, 172)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox13.TabIndex = 16
        '
        'CheckBox14
        '
        Me.CheckBox14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox14.Location = New System.Drawing.Point(148, 156)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox14.TabIndex = 15
        '
        'CheckBox15
        '
        Me.CheckBox15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox15.Location = New System.Drawing.Point(148, 124)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox15.TabIndex = 14
        '
        'CheckBox16
        '
        Me.CheckBox16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox16.Location = New System.Drawing.Point(148, 140)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox16.TabIndex = 13
        '
        'CheckBox17
        '
        Me.CheckBox17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox17.Location = New System.Drawing.Point(212, 172)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox17.TabIndex = 32
        '
        'CheckBox18
        '
        Me.CheckBox18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox18.Location = New System.Drawing.Point(212, 156)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox18.TabIndex = 31
        '
        'CheckBox19
        '
        Me.CheckBox19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox19.Location = New System.Drawing.Point(212, 124)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox19.TabIndex = 30
        '
        'CheckBox20
        '
        Me.CheckBox20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox20.Location = New System.Drawing.Point(212, 140)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox20.TabIndex = 29
        '
        'CheckBox21
        '
        Me.CheckBox21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox21.Location = New System.Drawing.Point(196, 172)
        Me.CheckBox21.Name = "CheckBox21"
        Me.CheckBox21.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox21.TabIndex = 28
        '
        'CheckBox22
        '
        Me.CheckBox22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox22.Location = New System.Drawing.Point(196, 156)
        Me.CheckBox22.Name = "CheckBox22"
        Me.CheckBox22.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox22.TabIndex = 27
        '
        'CheckBox23
        '
        Me.CheckBox23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox23.Location = New System.Drawing.Point(196, 124)
        Me.CheckBox23.Name = "CheckBox23"
        Me.CheckBox23.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox23.TabIndex = 26
        '
        'CheckBox24
        '
        Me.CheckBox24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox24.Location = New System.Drawing.Point(196, 140)
        Me.CheckBox24.Name = "CheckBox24"
        Me.CheckBox24.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox24.TabIndex = 25
        '
        'CheckBox25
        '
        Me.CheckBox25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox25.Location = New System.Drawing.Point(180, 172)
        Me.CheckBox25.Name = "CheckBox25"
        Me.CheckBox25.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox25.TabIndex = 24
        '
        'CheckBox26
        '
        Me.CheckBox26.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox26.Location = New System.Drawing.Point(180, 156)
        Me.CheckBox26.Name = "CheckBox26"
        Me.CheckBox26.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox26.TabIndex = 23
        '
        'CheckBox27
        '
        Me.CheckBox27.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox27.Location = New System.Drawing.Point(180, 124)
        Me.CheckBox27.Name = "CheckBox27"
        Me.CheckBox27.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox27.TabIndex = 22
        '
        'CheckBox28
        '
        Me.CheckBox28.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox28.Location = New System.Drawing.Point(180, 140)
        Me.CheckBox28.Name = "CheckBox28"
        Me.CheckBox28.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox28.TabIndex = 21
        '
        'CheckBox29
        '
        Me.CheckBox29.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox29.Location = New System.Drawing.Point(164, 172)
        Me.CheckBox29.Name = "CheckBox29"
        Me.CheckBox29.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox29.TabIndex = 20
        '
        'CheckBox30
        '
        Me.CheckBox30.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox30.Location = New System.Drawing.Point(164, 156)
        Me.CheckBox30.Name = "CheckBox30"
        Me.CheckBox30.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox30.TabIndex = 19
        '
        'CheckBox31
        '
        Me.CheckBox31.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox31.Location = New System.Drawing.Point(164, 124)
        Me.CheckBox31.Name = "CheckBox31"
        Me.CheckBox31.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox31.TabIndex = 18
        '
        'CheckBox32
        '
        Me.CheckBox32.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox32.Location = New System.Drawing.Point(164, 140)
        Me.CheckBox32.Name = "CheckBox32"
        Me.CheckBox32.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox32.TabIndex = 17
        '
        'CheckBox33
        '
        Me.CheckBox33.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox33.Location = New System.Drawing.Point(340, 172)
        Me.CheckBox33.Name = "CheckBox33"
        Me.CheckBox33.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox33.TabIndex = 64
        '
        'CheckBox34
        '
        Me.CheckBox34.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox34.Location = New System.Drawing.Point(340, 156)
        Me.CheckBox34.Name = "CheckBox34"
        Me.CheckBox34.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox34.TabIndex = 63
        '
        'CheckBox35
        '
        Me.CheckBox35.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox35.Location = New System.Drawing.Point(340, 124)
        Me.CheckBox35.Name = "CheckBox35"
        Me.CheckBox35.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox35.TabIndex = 62
        '
        'CheckBox36
        '
        Me.CheckBox36.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox36.Location = New System.Drawing.Point(340, 140)
        Me.CheckBox36.Name = "CheckBox36"
        Me.CheckBox36.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox36.TabIndex = 61
        '
        'CheckBox37
        '
        Me.CheckBox37.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox37.Location = New System.Drawing.Point(324, 172)
        Me.CheckBox37.Name = "CheckBox37"
        Me.CheckBox37.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox37.TabIndex = 60
        '
        'CheckBox38
        '
        Me.CheckBox38.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox38.Location = New System.Drawing.Point(324, 156)
        Me.CheckBox38.Name = "CheckBox38"
        Me.CheckBox38.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox38.TabIndex = 59
        '
        'CheckBox39
        '
        Me.CheckBox39.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox39.Location = New System.Drawing.Point(324, 124)
        Me.CheckBox39.Name = "CheckBox39"
        Me.CheckBox39.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox39.TabIndex = 58
        '
        'CheckBox40
        '
        Me.CheckBox40.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox40.Location = New System.Drawing.Point(324, 140)
        Me.CheckBox40.Name = "CheckBox40"
        Me.CheckBox40.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox40.TabIndex = 57
        '
        'CheckBox41
        '
        Me.CheckBox41.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox41.Location = New System.Drawing.Point(308, 172)
        Me.CheckBox41.Name = "CheckBox41"
        Me.CheckBox41.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox41.TabIndex = 56
        '
        'CheckBox42
        '
        Me.CheckBox42.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox42.Location = New System.Drawing.Point(308, 156)
        Me.CheckBox42.Name = "CheckBox42"
        Me.CheckBox42.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox42.TabIndex = 55
        '
        'CheckBox43
        '
        Me.CheckBox43.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox43.Location = New System.Drawing.Point(308, 124)
        Me.CheckBox43.Name = "CheckBox43"
        Me.CheckBox43.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox43.TabIndex = 54
        '
        'CheckBox44
        '
        Me.CheckBox44.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox44.Location = New System.Drawing.Point(308, 140)
        Me.CheckBox44.Name = "CheckBox44"
        Me.CheckBox44.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox44.TabIndex = 53
        '
        'CheckBox45
        '
        Me.CheckBox45.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox45.Location = New System.Drawing.Point(292, 172)
        Me.CheckBox45.Name = "CheckBox45"
        Me.CheckBox45.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox45.TabIndex = 52
        '
        'CheckBox46
        '
        Me.CheckBox46.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox46.Location = New System.Drawing.Point(292, 156)
        Me.CheckBox46.Name = "CheckBox46"
        Me.CheckBox46.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox46.TabIndex = 51
        '
        'CheckBox47
        '
        Me.CheckBox47.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox47.Location = New System.Drawing.Point(292, 124)
        Me.CheckBox47.Name = "CheckBox47"
        Me.CheckBox47.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox47.TabIndex = 50
        '
        'CheckBox48
        '
        Me.CheckBox48.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox48.Location = New System.Drawing.Point(292, 140)
        Me.CheckBox48.Name = "CheckBox48"
        Me.CheckBox48.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox48.TabIndex = 49
        '
        'CheckBox49
        '
        Me.CheckBox49.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox49.Location = New System.Drawing.Point(276, 172)
        Me.CheckBox49.Name = "CheckBox49"
        Me.CheckBox49.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox49.TabIndex = 48
        '
        'CheckBox50
        '
        Me.CheckBox50.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox50.Location = New System.Drawing.Point(276, 156)
        Me.CheckBox50.Name = "CheckBox50"
        Me.CheckBox50.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox50.TabIndex = 47
        '
        'CheckBox51
        '
        Me.CheckBox51.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox51.Location = New System.Drawing.Point(276, 124)
        Me.CheckBox51.Name = "CheckBox51"
        Me.CheckBox51.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox51.TabIndex = 46
        '
        'CheckBox52
        '
        Me.CheckBox52.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox52.Location = New System.Drawing.Point(276, 140)
        Me.CheckBox52.Name = "CheckBox52"
        Me.CheckBox52.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox52.TabIndex = 45
        '
        'CheckBox53
        '
        Me.CheckBox53.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox53.Location = New System.Drawing.Point(260, 172)
        Me.CheckBox53.Name = "CheckBox53"
        Me.CheckBox53.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox53.TabIndex = 44
        '
        'CheckBox54
        '
        Me.CheckBox54.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox54.Location = New System.Drawing.Point(260, 156)
        Me.CheckBox54.Name = "CheckBox54"
        Me.CheckBox54.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox54.TabIndex = 43
        '
        'CheckBox55
        '
        Me.CheckBox55.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox55.Location = New System.Drawing.Point(260, 124)
        Me.CheckBox55.Name = "CheckBox55"
        Me.CheckBox55.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox55.TabIndex = 42
        '
        'CheckBox56
        '
        Me.CheckBox56.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox56.Location = New System.Drawing.Point(260, 140)
        Me.CheckBox56.Name = "CheckBox56"
        Me.CheckBox56.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox56.TabIndex = 41
        '
        'CheckBox57
        '
        Me.CheckBox57.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox57.Location = New System.Drawing.Point(244, 172)
        Me.CheckBox57.Name = "CheckBox57"
        Me.CheckBox57.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox57.TabIndex = 40
        '
        'CheckBox58
        '
        Me.CheckBox58.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox58.Location = New System.Drawing.Point(244, 156)
        Me.CheckBox58.Name = "CheckBox58"
        Me.CheckBox58.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox58.TabIndex = 39
        '
        'CheckBox59
        '
        Me.CheckBox59.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox59.Location = New System.Drawing.Point(244, 124)
        Me.CheckBox59.Name = "CheckBox59"
        Me.CheckBox59.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox59.TabIndex = 38
        '
        'CheckBox60
        '
        Me.CheckBox60.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox60.Location = New System.Drawing.Point(244, 140)
        Me.CheckBox60.Name = "CheckBox60"
        Me.CheckBox60.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox60.TabIndex = 37
        '
        'CheckBox61
        '
        Me.CheckBox61.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox61.Location = New System.Drawing.Point(228, 172)
        Me.CheckBox61.Name = "CheckBox61"
        Me.CheckBox61.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox61.TabIndex = 36
        '
        'CheckBox62
        '
        Me.CheckBox62.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox62.Location = New System.Drawing.Point(228, 156)
        Me.CheckBox62.Name = "CheckBox62"
        Me.CheckBox62.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox62.TabIndex = 35
        '
        'CheckBox63
        '
        Me.CheckBox63.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox63.Location = New System.Drawing.Point(228, 124)
        Me.CheckBox63.Name = "CheckBox63"
        Me.CheckBox63.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox63.TabIndex = 34
        '
        'CheckBox64
        '
        Me.CheckBox64.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox64.Location = New System.Drawing.Point(228, 140)
        Me.CheckBox64.Name = "CheckBox64"
        Me.CheckBox64.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox64.TabIndex = 33
        '
        'CheckBox65
        '
        Me.CheckBox65.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox65.Location = New System.Drawing.Point(340, 244)
        Me.CheckBox65.Name = "CheckBox65"
        Me.CheckBox65.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox65.TabIndex = 128
        '
        'CheckBox66
        '
        Me.CheckBox66.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox66.Location = New System.Drawing.Point(340, 228)
        Me.CheckBox66.Name = "CheckBox66"
        Me.CheckBox66.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox66.TabIndex = 127
        '
        'CheckBox67
        '
        Me.CheckBox67.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox67.Location = New System.Drawing.Point(340, 196)
        Me.CheckBox67.Name = "CheckBox67"
        Me.CheckBox67.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox67.TabIndex = 126
        '
        'CheckBox68
        '
        Me.CheckBox68.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox68.Location = New System.Drawing.Point(340, 212)
        Me.CheckBox68.Name = "CheckBox68"
        Me.CheckBox68.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox68.TabIndex = 125
        '
        'CheckBox69
        '
        Me.CheckBox69.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox69.Location = New System.Drawing.Point(324, 244)
        Me.CheckBox69.Name = "CheckBox69"
        Me.CheckBox69.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox69.TabIndex = 124
        '
        'CheckBox70
        '
        Me.CheckBox70.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox70.Location = New System.Drawing.Point(324, 228)
        Me.CheckBox70.Name = "CheckBox70"
        Me.CheckBox70.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox70.TabIndex = 123
        '
        'CheckBox71
        '
        Me.CheckBox71.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox71.Location = New System.Drawing.Point(324, 196)
        Me.CheckBox71.Name = "CheckBox71"
        Me.CheckBox71.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox71.TabIndex = 122
        '
        'CheckBox72
        '
        Me.CheckBox72.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox72.Location = New System.Drawing.Point(324, 212)
        Me.CheckBox72.Name = "CheckBox72"
        Me.CheckBox72.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox72.TabIndex = 121
        '
        'CheckBox73
        '
        Me.CheckBox73.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox73.Location = New System.Drawing.Point(308, 244)
        Me.CheckBox73.Name = "CheckBox73"
        Me.CheckBox73.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox73.TabIndex = 120
        '
        'CheckBox74
        '
        Me.CheckBox74.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox74.Location = New System.Drawing.Point(308, 228)
        Me.CheckBox74.Name = "CheckBox74"
        Me.CheckBox74.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox74.TabIndex = 119
        '
        'CheckBox75
        '
        Me.CheckBox75.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox75.Location = New System.Drawing.Point(308, 196)
        Me.CheckBox75.Name = "CheckBox75"
        Me.CheckBox75.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox75.TabIndex = 118
        '
        'CheckBox76
        '
        Me.CheckBox76.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox76.Location = New System.Drawing.Point(308, 212)
        Me.CheckBox76.Name = "CheckBox76"
        Me.CheckBox76.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox76.TabIndex = 117
        '
        'CheckBox77
        '
        Me.CheckBox77.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox77.Location = New System.Drawing.Point(292, 244)
        Me.CheckBox77.Name = "CheckBox77"
        Me.CheckBox77.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox77.TabIndex = 116
        '
        'CheckBox78
        '
        Me.CheckBox78.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox78.Location = New System.Drawing.Point(292, 228)
        Me.CheckBox78.Name = "CheckBox78"
        Me.CheckBox78.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox78.TabIndex = 115
        '
        'CheckBox79
        '
        Me.CheckBox79.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox79.Location = New System.Drawing.Point(292, 196)
        Me.CheckBox79.Name = "CheckBox79"
        Me.CheckBox79.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox79.TabIndex = 114
        '
        'CheckBox80
        '
        Me.CheckBox80.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox80.Location = New System.Drawing.Point(292, 212)
        Me.CheckBox80.Name = "CheckBox80"
        Me.CheckBox80.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox80.TabIndex = 113
        '
        'CheckBox81
        '
        Me.CheckBox81.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox81.Location = New System.Drawing.Point(276, 244)
        Me.CheckBox81.Name = "CheckBox81"
        Me.CheckBox81.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox81.TabIndex = 112
        '
        'CheckBox82
        '
        Me.CheckBox82.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox82.Location = New System.Drawing.Point(276, 228)
        Me.CheckBox82.Name = "CheckBox82"
        Me.CheckBox82.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox82.TabIndex = 111
        '
        'CheckBox83
        '
        Me.CheckBox83.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox83.Location = New System.Drawing.Point(276, 196)
        Me.CheckBox83.Name = "CheckBox83"
        Me.CheckBox83.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox83.TabIndex = 110
        '
        'CheckBox84
        '
        Me.CheckBox84.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox84.Location = New System.Drawing.Point(276, 212)
        Me.CheckBox84.Name = "CheckBox84"
        Me.CheckBox84.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox84.TabIndex = 109
        '
        'CheckBox85
        '
        Me.CheckBox85.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox85.Location = New System.Drawing.Point(260, 244)
        Me.CheckBox85.Name = "CheckBox85"
        Me.CheckBox85.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox85.TabIndex = 108
        '
        'CheckBox86
        '
        Me.CheckBox86.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox86.Location = New System.Drawing.Point(260, 228)
        Me.CheckBox86.Name = "CheckBox86"
        Me.CheckBox86.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox86.TabIndex = 107
        '
        'CheckBox87
        '
        Me.CheckBox87.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox87.Location = New System.Drawing.Point(260, 196)
        Me.CheckBox87.Name = "CheckBox87"
        Me.CheckBox87.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox87.TabIndex = 106
        '
        'CheckBox88
        '
        Me.CheckBox88.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox88.Location = New System.Drawing.Point(260, 212)
        Me.CheckBox88.Name = "CheckBox88"
        Me.CheckBox88.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox88.TabIndex = 105
        '
        'CheckBox89
        '
        Me.CheckBox89.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox89.Location = New System.Drawing.Point(244, 244)
        Me.CheckBox89.Name = "CheckBox89"
        Me.CheckBox89.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox89.TabIndex = 104
        '
        'CheckBox90
        '
        Me.CheckBox90.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox90.Location = New System.Drawing.Point(244, 228)
        Me.CheckBox90.Name = "CheckBox90"
        Me.CheckBox90.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox90.TabIndex = 103
        '
        'CheckBox91
        '
        Me.CheckBox91.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox91.Location = New System.Drawing.Point(244, 196)
        Me.CheckBox91.Name = "CheckBox91"
        Me.CheckBox91.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox91.TabIndex = 102
        '
        'CheckBox92
        '
        Me.CheckBox92.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox92.Location = New System.Drawing.Point(244, 212)
        Me.CheckBox92.Name = "CheckBox92"
        Me.CheckBox92.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox92.TabIndex = 101
        '
        'CheckBox93
        '
        Me.CheckBox93.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox93.Location = New System.Drawing.Point(228, 244)
        Me.CheckBox93.Name = "CheckBox93"
        Me.CheckBox93.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox93.TabIndex = 100
        '
        'CheckBox94
        '
        Me.CheckBox94.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox94.Location = New System.Drawing.Point(228, 228)
        Me.CheckBox94.Name = "CheckBox94"
        Me.CheckBox94.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox94.TabIndex = 99
        '
        'CheckBox95
        '
        Me.CheckBox95.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox95.Location = New System.Drawing.Point(228, 196)
        Me.CheckBox95.Name = "CheckBox95"
        Me.CheckBox95.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox95.TabIndex = 98
        '
        'CheckBox96
        '
        Me.CheckBox96.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox96.Location = New System.Drawing.Point(228, 212)
        Me.CheckBox96.Name = "CheckBox96"
        Me.CheckBox96.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox96.TabIndex = 97
        '
        'CheckBox97
        '
        Me.CheckBox97.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox97.Location = New System.Drawing.Point(212, 244)
        Me.CheckBox97.Name = "CheckBox97"
        Me.CheckBox97.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox97.TabIndex = 96
        '
        'CheckBox98
        '
        Me.CheckBox98.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox98.Location = New System.Drawing.Point(212, 228)
        Me.CheckBox98.Name = "CheckBox98"
        Me.CheckBox98.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox98.TabIndex = 95
        '
        'CheckBox99
        '
        Me.CheckBox99.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox99.Location = New System.Drawing.Point(212, 196)
        Me.CheckBox99.Name = "CheckBox99"
        Me.CheckBox99.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox99.TabIndex = 94
        '
        'CheckBox100
        '
        Me.CheckBox100.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox100.Location = New System.Drawing.Point(212, 212)
        Me.CheckBox100.Name = "CheckBox100"
        Me.CheckBox100.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox100.TabIndex = 93
        '
        'CheckBox101
        '
        Me.CheckBox101.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox101.Location = New System.Drawing.Point(196, 244)
        Me.CheckBox101.Name = "CheckBox101"
        Me.CheckBox101.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox101.TabIndex = 92
        '
        'CheckBox102
        '
        Me.CheckBox102.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox102.Location = New System.Drawing.Point(196, 228)
        Me.CheckBox102.Name = "CheckBox102"
        Me.CheckBox102.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox102.TabIndex = 91
        '
        'CheckBox103
        '
        Me.CheckBox103.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox103.Location = New System.Drawing.Point(196, 196)
        Me.CheckBox103.Name = "CheckBox103"
        Me.CheckBox103.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox103.TabIndex = 90
        '
        'CheckBox104
        '
        Me.CheckBox104.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox104.Location = New System.Drawing.Point(196, 212)
        Me.CheckBox104.Name = "CheckBox104"
        Me.CheckBox104.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox104.TabIndex = 89
        '
        'CheckBox105
        '
        Me.CheckBox105.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox105.Location = New System.Drawing.Point(180, 244)
        Me.CheckBox105.Name = "CheckBox105"
        Me.CheckBox105.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox105.TabIndex = 88
        '
        'CheckBox106
        '
        Me.CheckBox106.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox106.Location = New System.Drawing.Point(180, 228)
        Me.CheckBox106.Name = "CheckBox106"
        Me.CheckBox106.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox106.TabIndex = 87
        '
        'CheckBox107
        '
        Me.CheckBox107.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox107.Location = New System.Drawing.Point(180, 196)
        Me.CheckBox107.Name = "CheckBox107"
        Me.CheckBox107.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox107.TabIndex = 86
        '
        'CheckBox108
        '
        Me.CheckBox108.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox108.Location = New System.Drawing.Point(180, 212)
        Me.CheckBox108.Name = "CheckBox108"
        Me.CheckBox108.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox108.TabIndex = 85
        '
        'CheckBox109
        '
        Me.CheckBox109.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox109.Location = New System.Drawing.Point(164, 244)
        Me.CheckBox109.Name = "CheckBox109"
        Me.CheckBox109.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox109.TabIndex = 84
        '
        'CheckBox110
        '
        Me.CheckBox110.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox110.Location = New System.Drawing.Point(164, 228)
        Me.CheckBox110.Name = "CheckBox110"
        Me.CheckBox110.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox110.TabIndex = 83
        '
        'CheckBox111
        '
        Me.CheckBox111.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox111.Location = New System.Drawing.Point(164, 196)
        Me.CheckBox111.Name = "CheckBox111"
        Me.CheckBox111.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox111.TabIndex = 82
        '
        'CheckBox112
        '
        Me.CheckBox112.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox112.Location = New System.Drawing.Point(164, 212)
        Me.CheckBox112.Name = "CheckBox112"
        Me.CheckBox112.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox112.TabIndex = 81
        '
        'CheckBox113
        '
        Me.CheckBox113.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox113.Location = New System.Drawing.Point(148, 244)
        Me.CheckBox113.Name = "CheckBox113"
        Me.CheckBox113.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox113.TabIndex = 80
        '
        'CheckBox114
        '
        Me.CheckBox114.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox114.Location = New System.Drawing.Point(148, 228)
        Me.CheckBox114.Name = "CheckBox114"
        Me.CheckBox114.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox114.TabIndex = 79
        '
        'CheckBox115
        '
        Me.CheckBox115.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox115.Location = New System.Drawing.Point(148, 196)
        Me.CheckBox115.Name = "CheckBox115"
        Me.CheckBox115.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox115.TabIndex = 78
        '
        'CheckBox116
        '
        Me.CheckBox116.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox116.Location = New System.Drawing.Point(148, 212)
        Me.CheckBox116.Name = "CheckBox116"
        Me.CheckBox116.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox116.TabIndex = 77
        '
        'CheckBox117
        '
        Me.CheckBox117.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox117.Location = New System.Drawing.Point(132, 244)
        Me.CheckBox117.Name = "CheckBox117"
        Me.CheckBox117.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox117.TabIndex = 76
        '
        'CheckBox118
        '
        Me.CheckBox118.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox118.Location = New System.Drawing.Point(132, 228)
        Me.CheckBox118.Name = "CheckBox118"
        Me.CheckBox118.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox118.TabIndex = 75
        '
        'CheckBox119
        '
        Me.CheckBox119.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox119.Location = New System.Drawing.Point(132, 196)
        Me.CheckBox119.Name = "CheckBox119"
        Me.CheckBox119.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox119.TabIndex = 74
        '
        'CheckBox120
        '
        Me.CheckBox120.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox120.Location = New System.Drawing.Point(132, 212)
        Me.CheckBox120.Name = "CheckBox120"
        Me.CheckBox120.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox120.TabIndex = 73
        '
        'CheckBox121
        '
        Me.CheckBox121.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox121.Location = New System.Drawing.Point(116, 244)
        Me.CheckBox121.Name = "CheckBox121"
        Me.CheckBox121.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox121.TabIndex = 72
        '
        'CheckBox122
        '
        Me.CheckBox122.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox122.Location = New System.Drawing.Point(116, 228)
        Me.CheckBox122.Name = "CheckBox122"
        Me.CheckBox122.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox122.TabIndex = 71
        '
        'CheckBox123
        '
        Me.CheckBox123.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox123.Location = New System.Drawing.Point(116, 196)
        Me.CheckBox123.Name = "CheckBox123"
        Me.CheckBox123.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox123.TabIndex = 70
        '
        'CheckBox124
        '
        Me.CheckBox124.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox124.Location = New System.Drawing.Point(116, 212)
        Me.CheckBox124.Name = "CheckBox124"
        Me.CheckBox124.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox124.TabIndex = 69
        '
        'CheckBox125
        '
        Me.CheckBox125.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox125.Location = New System.Drawing.Point(100, 244)
        Me.CheckBox125.Name = "CheckBox125"
        Me.CheckBox125.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox125.TabIndex = 68
        '
        'CheckBox126
        '
        Me.CheckBox126.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox126.Location = New System.Drawing.Point(100, 228)
        Me.CheckBox126.Name = "CheckBox126"
        Me.CheckBox126.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox126.TabIndex = 67
        '
        'CheckBox127
        '
        Me.CheckBox127.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox127.Location = New System.Drawing.Point(100, 196)
        Me.CheckBox127.Name = "CheckBox127"
        Me.CheckBox127.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox127.TabIndex = 66
        '
        'CheckBox128
        '
        Me.CheckBox128.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox128.Location = New System.Drawing.Point(100, 212)
        Me.CheckBox128.Name = "CheckBox128"
        Me.CheckBox128.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox128.TabIndex = 65
        '
        'CheckBox129
        '
        Me.CheckBox129.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox129.Location = New System.Drawing.Point(340, 316)
        Me.CheckBox129.Name = "CheckBox129"
        Me.CheckBox129.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox129.TabIndex = 192
        '
        'CheckBox130
        '
        Me.CheckBox130.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox130.Location = New System.Drawing.Point(340, 300)
        Me.CheckBox130.Name = "CheckBox130"
        Me.CheckBox130.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox130.TabIndex = 191
        '
        'CheckBox131
        '
        Me.CheckBox131.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox131.Location = New System.Drawing.Point(340, 268)
        Me.CheckBox131.Name = "CheckBox131"
        Me.CheckBox131.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox131.TabIndex = 190
        '
        'CheckBox132
        '
        Me.CheckBox132.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox132.Location = New System.Drawing.Point(340, 284)
        Me.CheckBox132.Name = "CheckBox132"
        Me.CheckBox132.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox132.TabIndex = 189
        '
        'CheckBox133
        '
        Me.CheckBox133.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox133.Location = New System.Drawing.Point(324, 316)
        Me.CheckBox133.Name = "CheckBox133"
        Me.CheckBox133.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox133.TabIndex = 188
        '
        'CheckBox134
        '
        Me.CheckBox134.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox134.Location = New System.Drawing.Point(324, 300)
        Me.CheckBox134.Name = "CheckBox134"
        Me.CheckBox134.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox134.TabIndex = 187
        '
        'CheckBox135
        '
        Me.CheckBox135.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox135.Location = New System.Drawing.Point(324, 268)
        Me.CheckBox135.Name = "CheckBox135"
        Me.CheckBox135.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox135.TabIndex = 186
        '
        'CheckBox136
        '
        Me.CheckBox136.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox136.Location = New System.Drawing.Point(324, 284)
        Me.CheckBox136.Name = "CheckBox136"
        Me.CheckBox136.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox136.TabIndex = 185
        '
        'CheckBox137
        '
        Me.CheckBox137.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox137.Location = New System.Drawing.Point(308, 316)
        Me.CheckBox137.Name = "CheckBox137"
        Me.CheckBox137.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox137.TabIndex = 184
        '
        'CheckBox138
        '
        Me.CheckBox138.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox138.Location = New System.Drawing.Point(308, 300)
        Me.CheckBox138.Name = "CheckBox138"
        Me.CheckBox138.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox138.TabIndex = 183
        '
        'CheckBox139
        '
        Me.CheckBox139.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox139.Location = New System.Drawing.Point(308, 268)
        Me.CheckBox139.Name = "CheckBox139"
        Me.CheckBox139.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox139.TabIndex = 182
        '
        'CheckBox140
        '
        Me.CheckBox140.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox140.Location = New System.Drawing.Point(308, 284)
        Me.CheckBox140.Name = "CheckBox140"
        Me.CheckBox140.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox140.TabIndex = 181
        '
        'CheckBox141
        '
        Me.CheckBox141.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox141.Location = New System.Drawing.Point(292, 316)
        Me.CheckBox141.Name = "CheckBox141"
        Me.CheckBox141.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox141.TabIndex = 180
        '
        'CheckBox142
        '
        Me.CheckBox142.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox142.Location = New System.Drawing.Point(292, 300)
        Me.CheckBox142.Name = "CheckBox142"
        Me.CheckBox142.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox142.TabIndex = 179
        '
        'CheckBox143
        '
        Me.CheckBox143.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox143.Location = New System.Drawing.Point(292, 268)
        Me.CheckBox143.Name = "CheckBox143"
        Me.CheckBox143.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox143.TabIndex = 178
        '
        'CheckBox144
        '
        Me.CheckBox144.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox144.Location = New System.Drawing.Point(292, 284)
        Me.CheckBox144.Name = "CheckBox144"
        Me.CheckBox144.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox144.TabIndex = 177
        '
        'CheckBox145
        '
        Me.CheckBox145.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox145.Location = New System.Drawing.Point(276, 316)
        Me.CheckBox145.Name = "CheckBox145"
        Me.CheckBox145.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox145.TabIndex = 176
        '
        'CheckBox146
        '
        Me.CheckBox146.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox146.Location = New System.Drawing.Point(276, 300)
        Me.CheckBox146.Name = "CheckBox146"
        Me.CheckBox146.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox146.TabIndex = 175
        '
        'CheckBox147
        '
        Me.CheckBox147.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox147.Location = New System.Drawing.Point(276, 268)
        Me.CheckBox147.Name = "CheckBox147"
        Me.CheckBox147.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox147.TabIndex = 174
        '
        'CheckBox148
        '
        Me.CheckBox148.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox148.Location = New System.Drawing.Point(276, 284)
        Me.CheckBox148.Name = "CheckBox148"
        Me.CheckBox148.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox148.TabIndex = 173
        '
        'CheckBox149
        '
        Me.CheckBox149.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox149.Location = New System.Drawing.Point(260, 316)
        Me.CheckBox149.Name = "CheckBox149"
        Me.CheckBox149.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox149.TabIndex = 172
        '
        'CheckBox150
        '
        Me.CheckBox150.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox150.Location = New System.Drawing.Point(260, 300)
        Me.CheckBox150.Name = "CheckBox150"
        Me.CheckBox150.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox150.TabIndex = 171
        '
        'CheckBox151
        '
        Me.CheckBox151.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox151.Location = New System.Drawing.Point(260, 268)
        Me.CheckBox151.Name = "CheckBox151"
        Me.CheckBox151.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox151.TabIndex = 170
        '
        'CheckBox152
        '
        Me.CheckBox152.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox152.Location = New System.Drawing.Point(260, 284)
        Me.CheckBox152.Name = "CheckBox152"
        Me.CheckBox152.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox152.TabIndex = 169
        '
        'CheckBox153
        '
        Me.CheckBox153.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox153.Location = New System.Drawing.Point(244, 316)
        Me.CheckBox153.Name = "CheckBox153"
        Me.CheckBox153.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox153.TabIndex = 168
        '
        'CheckBox154
        '
        Me.CheckBox154.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox154.Location = New System.Drawing.Point(244, 300)
        Me.CheckBox154.Name = "CheckBox154"
        Me.CheckBox154.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox154.TabIndex = 167
        '
        'CheckBox155
        '
        Me.CheckBox155.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox155.Location = New System.Drawing.Point(244, 268)
        Me.CheckBox155.Name = "CheckBox155"
        Me.CheckBox155.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox155.TabIndex = 166
        '
        'CheckBox156
        '
        Me.CheckBox156.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox156.Location = New System.Drawing.Point(244, 284)
        Me.CheckBox156.Name = "CheckBox156"
        Me.CheckBox156.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox156.TabIndex = 165
        '
        'CheckBox157
        '
        Me.CheckBox157.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox157.Location = New System.Drawing.Point(228, 316)
        Me.CheckBox157.Name = "CheckBox157"
        Me.CheckBox157.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox157.TabIndex = 164
        '
        'CheckBox158
        '
        Me.CheckBox158.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox158.Location = New System.Drawing.Point(228, 300)
        Me.CheckBox158.Name = "CheckBox158"
        Me.CheckBox158.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox158.TabIndex = 163
        '
        'CheckBox159
        '
        Me.CheckBox159.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox159.Location = New System.Drawing.Point(228, 268)
        Me.CheckBox159.Name = "CheckBox159"
        Me.CheckBox159.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox159.TabIndex = 162
        '
        'CheckBox160
        '
        Me.CheckBox160.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox160.Location = New System.Drawing.Point(228, 284)
        Me.CheckBox160.Name = "CheckBox160"
        Me.CheckBox160.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox160.TabIndex = 161
        '
        'CheckBox161
        '
        Me.CheckBox161.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox161.Location = New System.Drawing.Point(212, 316)
        Me.CheckBox161.Name = "CheckBox161"
        Me.CheckBox161.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox161.TabIndex = 160
        '
        'CheckBox162
        '
        Me.CheckBox162.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox162.Location = New System.Drawing.Point(212, 300)
        Me.CheckBox162.Name = "CheckBox162"
        Me.CheckBox162.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox162.TabIndex = 159
        '
        'CheckBox163
        '
        Me.CheckBox163.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox163.Location = New System.Drawing.Point(212, 268)
        Me.CheckBox163.Name = "CheckBox163"
        Me.CheckBox163.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox163.TabIndex = 158
        '
        'CheckBox164
        '
        Me.CheckBox164.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox164.Location = New System.Drawing.Point(212, 284)
        Me.CheckBox164.Name = "CheckBox164"
        Me.CheckBox164.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox164.TabIndex = 157
        '
        'CheckBox165
        '
        Me.CheckBox165.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox165.Location = New System.Drawing.Point(196, 316)
        Me.CheckBox165.Name = "CheckBox165"
        Me.CheckBox165.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox165.TabIndex = 156
        '
        'CheckBox166
        '
        Me.CheckBox166.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox166.Location = New System.Drawing.Point(196, 300)
        Me.CheckBox166.Name = "CheckBox166"
        Me.CheckBox166.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox166.TabIndex = 155
        '
        'CheckBox167
        '
        Me.CheckBox167.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox167.Location = New System.Drawing.Point(196, 268)
        Me.CheckBox167.Name = "CheckBox167"
        Me.CheckBox167.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox167.TabIndex = 154
        '
        'CheckBox168
        '
        Me.CheckBox168.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox168.Location = New System.Drawing.Point(196, 284)
        Me.CheckBox168.Name = "CheckBox168"
        Me.CheckBox168.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox168.TabIndex = 153
        '
        'CheckBox169
        '
        Me.CheckBox169.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox169.Location = New System.Drawing.Point(180, 316)
        Me.CheckBox169.Name = "CheckBox169"
        Me.CheckBox169.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox169.TabIndex = 152
        '
        'CheckBox170
        '
        Me.CheckBox170.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox170.Location = New System.Drawing.Point(180, 300)
        Me.CheckBox170.Name = "CheckBox170"
        Me.CheckBox170.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox170.TabIndex = 151
        '
        'CheckBox171
        '
        Me.CheckBox171.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox171.Location = New System.Drawing.Point(180, 268)
        Me.CheckBox171.Name = "CheckBox171"
        Me.CheckBox171.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox171.TabIndex = 150
        '
        'CheckBox172
        '
        Me.CheckBox172.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox172.Location = New System.Drawing.Point(180, 284)
        Me.CheckBox172.Name = "CheckBox172"
        Me.CheckBox172.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox172.TabIndex = 149
        '
        'CheckBox173
        '
        Me.CheckBox173.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox173.Location = New System.Drawing.Point(164, 316)
        Me.CheckBox173.Name = "CheckBox173"
        Me.CheckBox173.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox173.TabIndex = 148
        '
        'CheckBox174
        '
        Me.CheckBox174.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox174.Location = New System.Drawing.Point(164, 300)
        Me.CheckBox174.Name = "CheckBox174"
        Me.CheckBox174.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox174.TabIndex = 147
        '
        'CheckBox175
        '
        Me.CheckBox175.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox175.Location = New System.Drawing.Point(164, 268)
        Me.CheckBox175.Name = "CheckBox175"
        Me.CheckBox175.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox175.TabIndex = 146
        '
        'CheckBox176
        '
        Me.CheckBox176.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox176.Location = New System.Drawing.Point(164, 284)
        Me.CheckBox176.Name = "CheckBox176"
        Me.CheckBox176.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox176.TabIndex = 145
        '
        'CheckBox177
        '
        Me.CheckBox177.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox177.Location = New System.Drawing.Point(148, 316)
        Me.CheckBox177.Name = "CheckBox177"
        Me.CheckBox177.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox177.TabIndex = 144
        '
        'CheckBox178
        '
        Me.CheckBox178.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox178.Location = New System.Drawing.Point(148, 300)
        Me.CheckBox178.Name = "CheckBox178"
        Me.CheckBox178.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox178.TabIndex = 143
        '
        'CheckBox179
        '
        Me.CheckBox179.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox179.Location = New System.Drawing.Point(148, 268)
        Me.CheckBox179.Name = "CheckBox179"
        Me.CheckBox179.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox179.TabIndex = 142
        '
        'CheckBox180
        '
        Me.CheckBox180.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox180.Location = New System.Drawing.Point(148, 284)
        Me.CheckBox180.Name = "CheckBox180"
        Me.CheckBox180.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox180.TabIndex = 141
        '
        'CheckBox181
        '
        Me.CheckBox181.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox181.Location = New System.Drawing.Point(132, 316)
        Me.CheckBox181.Name = "CheckBox181"
        Me.CheckBox181.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox181.TabIndex = 140
        '
        'CheckBox182
        '
        Me.CheckBox182.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox182.Location = New System.Drawing.Point(132, 300)
        Me.CheckBox182.Name = "CheckBox182"
        Me.CheckBox182.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox182.TabIndex = 139
        '
        'CheckBox183
        '
        Me.CheckBox183.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox183.Location = New System.Drawing.Point(132, 268)
        Me.CheckBox183.Name = "CheckBox183"
        Me.CheckBox183.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox183.TabIndex = 138
        '
        'CheckBox184
        '
        Me.CheckBox184.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox184.Location = New System.Drawing.Point(132, 284)
        Me.CheckBox184.Name = "CheckBox184"
        Me.CheckBox184.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox184.TabIndex = 137
        '
        'CheckBox185
        '
        Me.CheckBox185.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox185.Location = New System.Drawing.Point(116, 316)
        Me.CheckBox185.Name = "CheckBox185"
        Me.CheckBox185.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox185.TabIndex = 136
        '
        'CheckBox186
        '
        Me.CheckBox186.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox186.Location = New System.Drawing.Point(116, 300)
        Me.CheckBox186.Name = "CheckBox186"
        Me.CheckBox186.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox186.TabIndex = 135
        '
        'CheckBox187
        '
        Me.CheckBox187.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox187.Location = New System.Drawing.Point(116, 268)
        Me.CheckBox187.Name = "CheckBox187"
        Me.CheckBox187.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox187.TabIndex = 134
        '
        'CheckBox188
        '
        Me.CheckBox188.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox188.Location = New System.Drawing.Point(116, 284)
        Me.CheckBox188.Name = "CheckBox188"
        Me.CheckBox188.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox188.TabIndex = 133
        '
        'CheckBox189
        '
        Me.CheckBox189.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox189.Location = New System.Drawing.Point(100, 316)
        Me.CheckBox189.Name = "CheckBox189"
        Me.CheckBox189.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox189.TabIndex = 132
        '
        'CheckBox190
        '
        Me.CheckBox190.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox190.Location = New System.Drawing.Point(100, 300)
        Me.CheckBox190.Name = "CheckBox190"
        Me.CheckBox190.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox190.TabIndex = 131
        '
        'CheckBox191
        '
        Me.CheckBox191.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox191.Location = New System.Drawing.Point(100, 268)
        Me.CheckBox191.Name = "CheckBox191"
        Me.CheckBox191.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox191.TabIndex = 130
        '
        'CheckBox192
        '
        Me.CheckBox192.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox192.Location = New System.Drawing.Point(100, 284)
        Me.CheckBox192.Name = "CheckBox192"
        Me.CheckBox192.Size = New System.Drawing.Size(12, 12)
        Me.CheckBox192.TabIndex = 129
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(676, 546)
        Me.Controls.Add(Me.CheckBox129)
        Me.Controls.Add(Me.CheckBox130)
        Me.Controls.Add(Me.CheckBox131)
        Me.Controls.Add(Me.CheckBox132)
        Me.Controls.Add(Me.CheckBox133)
        Me.Controls.Add(Me.CheckBox134)
        Me.Controls.Add(Me.CheckBox135)
        Me.Controls.Add(Me.CheckBox136)
        Me.Controls.Add(Me.CheckBox137)
        Me.Controls.Add(Me.CheckBox138)
        Me.Controls.Add(Me.CheckBox139)
        Me.Controls.Add(Me.CheckBox140)
        Me.Controls.Add(Me.CheckBox141)
        Me.Controls.Add(Me.CheckBox142)
        Me.Controls.Add(Me.CheckBox143)
        Me.Controls.Add(Me.CheckBox144)
        Me.Controls.Add(Me.CheckBox145)
        Me.Controls.Add(Me.CheckBox146)
        Me.Controls.Add(Me.CheckBox147)
        Me.Controls.Add(Me.CheckBox148)
        Me.Controls.Add(Me.CheckBox149)
        Me.Controls.Add(Me.CheckBox150)
        Me.Controls.Add(Me.CheckBox151)
        Me.Controls.Add(Me.CheckBox152)
        Me.Controls.Add(Me.CheckBox153)
        Me.Controls.Add(Me.CheckBox154)
        Me.Controls.Add(Me.CheckBox155)
        Me.Controls.Add(Me.CheckBox156)
        Me.Controls.Add(Me.CheckBox157)
        Me.Controls.Add(Me.CheckBox158)
        Me.Controls.Add(Me.CheckBox159)
        Me.Controls.Add(Me.CheckBox160)
        Me.Controls.Add(Me.CheckBox161)
        Me.Controls.Add(Me.CheckBox162)
        Me.Controls.Add(Me.CheckBox163)
        Me.Controls.Add(Me.CheckBox164)
        Me.Controls.Add(Me.CheckBox165)
        Me.Controls.Add(Me.CheckBox166)
        Me.Controls.Add(Me.CheckBox167)
        Me.Controls.Add(Me.CheckBox168)
        Me.Controls.Add(Me.CheckBox169)
        Me.Controls.Add(Me.CheckBox170)
        Me.Controls.Add(Me.CheckBox171)
        Me.Controls.Add(Me.CheckBox172)
        Me.Controls.Add(Me.CheckBox173)
        Me.Controls.Add(Me.CheckBox174)
        Me.Controls.Add(Me.CheckBox175)
        Me.Controls.Add(Me.CheckBox176)
        Me.Controls.Add(Me.CheckBox177)
        Me.Controls.Add(Me.CheckBox178)
        Me.Controls.Add(Me.CheckBox179)
        Me.Controls.Add(Me.CheckBox180)
        Me.Controls.Add(Me.CheckBox181)
        Me.Controls.Add(Me.CheckBox182)
        Me.Controls.Add(Me.CheckBox183)
        Me.Controls.Add(Me.CheckBox184)
        Me.Controls.Add(Me.CheckBox185)
        Me.Controls.Add(Me.CheckBox186)
        Me.Controls.Add(Me.CheckBox187)
        Me.Controls.Add(Me.CheckBox188)
        Me.Controls.Add(Me.CheckBox189)
        Me.Controls.Add(Me.CheckBox190)
        Me.Controls.Add(Me.CheckBox191)
        Me.Controls.Add(Me.CheckBox192)
        Me.Controls.Add(Me.CheckBox65)
        Me.Controls.Add(Me.CheckBox66)
        Me.Controls.Add(Me.CheckBox67)
        Me.Controls.Add(Me.CheckBox68)
        Me.Controls.Add(Me.CheckBox69)
        Me.Controls.Add(Me.CheckBox70)
        Me.Controls.Add(Me.CheckBox71)
        Me.Controls.Add(Me.CheckBox72)
        Me.Controls.Add(Me.CheckBox73)
        Me.Controls.Add(Me.CheckBox74)
        Me.Controls.Add(Me.CheckBox75)
        Me.Controls.Add(Me.CheckBox76)
        Me.Controls.Add(Me.CheckBox77)
        Me.Controls.Add(Me.CheckBox78)
        Me.Controls.Add(Me.CheckBox79)
        Me.Controls.Add(Me.CheckBox80)
        Me.Controls.Add(Me.CheckBox81)
        Me.Controls.Add(Me.CheckBox82)
        Me.Controls.Add(Me.CheckBox83)
        Me.Controls.Add(Me.CheckBox84)
        Me.Controls.Add(Me.CheckBox85)
        Me.Controls.Add(Me.CheckBox86)
        Me.Controls.Add(Me.CheckBox87)
        Me.Controls.Add(Me.CheckBox88)
        Me.Controls.Add(Me.CheckBox89)
        Me.Controls.Add(Me.CheckBox90)
        Me.Controls.Add(Me.CheckBox91)
        Me.Controls.Add(Me.CheckBox92)
        Me.Controls.Add(Me.CheckBox93)
        Me.Controls.Add(Me.CheckBox94)
        Me.Controls.Add(Me.CheckBox95)
        Me.Controls.Add(Me.CheckBox96)
        Me.Controls.Add(Me.CheckBox97)
        Me.Controls.Add(Me.CheckBox98)
        Me.Controls.Add(Me.CheckBox99)
        Me.Controls.Add(Me.CheckBox100)
        Me.Controls.Add(Me.CheckBox101)
        Me.Controls.Add(Me.CheckBox102)
        Me.Controls.Add(Me.CheckBox103)
        Me.Controls.Add(Me.CheckBox104)
        Me.Controls.Add(Me.CheckBox105)
        Me.Controls.Add(Me.CheckBox106)
        Me.Controls.Add(Me.CheckBox107)
        Me.Controls.Add(Me.CheckBox108)
        Me.Controls.Add(Me.CheckBox109)
        Me.Controls.Add(Me.CheckBox110)
        Me.Controls.Add(Me.CheckBox111)
        Me.Controls.Add(Me.CheckBox112)
        Me.Controls.Add(Me.CheckBox113)
        Me.Controls.Add(Me.CheckBox114)
        Me.Controls.Add(Me.CheckBox115)
        Me.Controls.Add(Me.CheckBox116)
        Me.Controls.Add(Me.CheckBox117)
        Me.Controls.Add(Me.CheckBox118)
        Me.Controls.Add(Me.CheckBox119)
        Me.Controls.Add(Me.CheckBox120)
        Me.Controls.Add(Me.CheckBox121)
        Me.Controls.Add(Me.CheckBox122)
        Me.Controls.Add(Me.CheckBox123)
        Me.Controls.Add(Me.CheckBox124)
        Me.Controls.Add(Me.CheckBox125)
        Me.Controls.Add(Me.CheckBox126)
        Me.Controls.Add(Me.CheckBox127)
        Me.Controls.Add(Me.CheckBox128)
        Me.Controls.Add(Me.CheckBox33)
        Me.Controls.Add(Me.CheckBox34)
        Me.Controls.Add(Me.CheckBox35)
        Me.Controls.Add(Me.CheckBox36)
        Me.Controls.Add(Me.CheckBox37)
        Me.Controls.Add(Me.CheckBox38)
        Me.Controls.Add(Me.CheckBox39)
        Me.Controls.Add(Me.CheckBox40)
        Me.Controls.Add(Me.CheckBox41)
        Me.Controls.Add(Me.CheckBox42)
        Me.Controls.Add(Me.CheckBox43)
        Me.Controls.Add(Me.CheckBox44)
        Me.Controls.Add(Me.CheckBox45)
        Me.Controls.Add(Me.CheckBox46)
        Me.Controls.Add(Me.CheckBox47)
        Me.Controls.Add(Me.CheckBox48)
        Me.Controls.Add(Me.CheckBox49)
        Me.Controls.Add(Me.CheckBox50)
        Me.Controls.Add(Me.CheckBox51)
        Me.Controls.Add(Me.CheckBox52)
        Me.Controls.Add(Me.CheckBox53)
        Me.Controls.Add(Me.CheckBox54)
        Me.Controls.Add(Me.CheckBox55)
        Me.Controls.Add(Me.CheckBox56)
        Me.Controls.Add(Me.CheckBox57)
        Me.Controls.Add(Me.CheckBox58)
        Me.Controls.Add(Me.CheckBox59)
        Me.Controls.Add(Me.CheckBox60)
        Me.Controls.Add(Me.CheckBox61)
        Me.Controls.Add(Me.CheckBox62)
        Me.Controls.Add(Me.CheckBox63)
        Me.Controls.Add(Me.CheckBox64)
        Me.Controls.Add(Me.CheckBox17)
        Me.Controls.Add(Me.CheckBox18)
        Me.Controls.Add(Me.CheckBox19)
        Me.Controls.Add(Me.CheckBox20)
        Me.Controls.Add(Me.CheckBox21)
        Me.Controls.Add(Me.CheckBox22)
        Me.Controls.Add(Me.CheckBox23)
        Me.Controls.Add(Me.CheckBox24)
        Me.Controls.Add(Me.CheckBox25)
        Me.Controls.Add(Me.CheckBox26)
        Me.Controls.Add(Me.CheckBox27)
        Me.Controls.Add(Me.CheckBox28)
        Me.Controls.Add(Me.CheckBox29)
        Me.Controls.Add(Me.CheckBox30)
        Me.Controls.Add(Me.CheckBox31)
        Me.Controls.Add(Me.CheckBox32)
        Me.Controls.Add(Me.CheckBox13)
        Me.Controls.Add(Me.CheckBox14)
        Me.Controls.Add(Me.CheckBox15)
        Me.Controls.Add(Me.CheckBox16)
        Me.Controls.Add(Me.CheckBox9)
        Me.Controls.Add(Me.CheckBox10)
        Me.Controls.Add(Me.CheckBox11)
        Me.Controls.Add(Me.CheckBox12)
        Me.Controls.Add(Me.CheckBox5)
        Me.Controls.Add(Me.CheckBox6)
        Me.Controls.Add(Me.CheckBox7)
        Me.Controls.Add(Me.CheckBox8)
        Me.Controls.Add(Me.CheckBox4)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.ResumeLayout(False)

    End Sub

End Class
