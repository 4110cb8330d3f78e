''' <summary>
''' The controls of the check box grid that Form1.Designer.vb lays out: 16 x 12 check boxes in
''' three bands of 4 x 16 bits. No menu opens this form.
''' </summary>
Partial Public Class Form1

    ''' <summary>
    ''' Until InitializeComponent has run, every check box field below is Nothing, so no code may
    ''' touch the boxes before this constructor returns.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Sixteen declarations of twelve boxes each give 192 boxes, the same as the 16 x 12 grid. The
    ''' numbers run on from one declaration to the next, so this one holds boxes 1 to 12. WithEvents
    ''' lets any Handles clause name these boxes. When a field is given another box, its handlers
    ''' move from the old box to the new one.
    ''' </summary>
    Friend WithEvents CheckBox1, CheckBox2, CheckBox3, CheckBox4, CheckBox5, CheckBox6, CheckBox7, CheckBox8, CheckBox9, CheckBox10, CheckBox11, CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox13, CheckBox14, CheckBox15, CheckBox16, CheckBox17, CheckBox18, CheckBox19, CheckBox20, CheckBox21, CheckBox22, CheckBox23, CheckBox24 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox25, CheckBox26, CheckBox27, CheckBox28, CheckBox29, CheckBox30, CheckBox31, CheckBox32, CheckBox33, CheckBox34, CheckBox35, CheckBox36 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Friend makes each box reachable from any code in the assembly, not only from this form.
    ''' </summary>
    Friend WithEvents CheckBox37, CheckBox38, CheckBox39, CheckBox40, CheckBox41, CheckBox42, CheckBox43, CheckBox44, CheckBox45, CheckBox46, CheckBox47, CheckBox48 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox49, CheckBox50, CheckBox51, CheckBox52, CheckBox53, CheckBox54, CheckBox55, CheckBox56, CheckBox57, CheckBox58, CheckBox59, CheckBox60 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox61, CheckBox62, CheckBox63, CheckBox64, CheckBox65, CheckBox66, CheckBox67, CheckBox68, CheckBox69, CheckBox70, CheckBox71, CheckBox72 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox73, CheckBox74, CheckBox75, CheckBox76, CheckBox77, CheckBox78, CheckBox79, CheckBox80, CheckBox81, CheckBox82, CheckBox83, CheckBox84 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox85, CheckBox86, CheckBox87, CheckBox88, CheckBox89, CheckBox90, CheckBox91, CheckBox92, CheckBox93, CheckBox94, CheckBox95, CheckBox96 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox97, CheckBox98, CheckBox99, CheckBox100, CheckBox101, CheckBox102, CheckBox103, CheckBox104, CheckBox105, CheckBox106, CheckBox107, CheckBox108 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Renaming or removing one of these fields breaks every Handles clause and every designer
    ''' statement that names it.
    ''' </summary>
    Friend WithEvents CheckBox109, CheckBox110, CheckBox111, CheckBox112, CheckBox113, CheckBox114, CheckBox115, CheckBox116, CheckBox117, CheckBox118, CheckBox119, CheckBox120 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox121, CheckBox122, CheckBox123, CheckBox124, CheckBox125, CheckBox126, CheckBox127, CheckBox128, CheckBox129, CheckBox130, CheckBox131, CheckBox132 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox133, CheckBox134, CheckBox135, CheckBox136, CheckBox137, CheckBox138, CheckBox139, CheckBox140, CheckBox141, CheckBox142, CheckBox143, CheckBox144 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox145, CheckBox146, CheckBox147, CheckBox148, CheckBox149, CheckBox150, CheckBox151, CheckBox152, CheckBox153, CheckBox154, CheckBox155, CheckBox156 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox157, CheckBox158, CheckBox159, CheckBox160, CheckBox161, CheckBox162, CheckBox163, CheckBox164, CheckBox165, CheckBox166, CheckBox167, CheckBox168 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox169, CheckBox170, CheckBox171, CheckBox172, CheckBox173, CheckBox174, CheckBox175, CheckBox176, CheckBox177, CheckBox178, CheckBox179, CheckBox180 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Three bands of 4 x 16 bits are 3 x 64 = 192 bits, one per box. This last declaration holds
    ''' boxes 181 to 192.
    ''' </summary>
    Friend WithEvents CheckBox181, CheckBox182, CheckBox183, CheckBox184, CheckBox185, CheckBox186, CheckBox187, CheckBox188, CheckBox189, CheckBox190, CheckBox191, CheckBox192 As System.Windows.Forms.CheckBox
End Class
