' Shows an about dialog whose labels are filled at load time from the assembly attributes of the
' form passed in, the application version plus a caller-given suffix, and runtime details. The
' constructor stores that form and suffix, and the Load handler reads them.
Imports System.Reflection

Public Class About

    Dim _Hauptformular As Form
    Dim _Versionszusatz As String

    Public Sub New(ByVal Hauptformular As Form, ByVal Versionszusatz As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        _Hauptformular = Hauptformular
        _Versionszusatz = Versionszusatz
    End Sub

    Public Function GetFrameworkVersion() As String
        ' Reads the product version of the file holding the core library that defines Object, so
        ' it reports the runtime's build, not this program's.
        Return FileVersionInfo.GetVersionInfo(GetType(Object).Assembly.Location).ProductVersion
    End Function

    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objAttr As Object()
        Dim objType As System.Type
        Dim objVersion As System.Version

        Me.Icon = _Hauptformular.Icon
        pabIcon.Image = _Hauptformular.Icon.ToBitmap
        objType = _Hauptformular.GetType()

        objAttr = objType.Assembly.GetCustomAttributes(GetType(System.Reflection.AssemblyTitleAttribute), False)
        labTitle.Text = CType(objAttr(0), AssemblyTitleAttribute).Title
        Me.Text = "About " & labTitle.Text

        objAttr = objType.Assembly.GetCustomAttributes(GetType(System.Reflection.AssemblyDescriptionAttribute), False)
        labDescription.Text = CType(objAttr(0), AssemblyDescriptionAttribute).Description

        objVersion = My.Application.Info.Version
        ' The suffix is appended with no separator, so 2.5.17 with " beta" gives "Version 2.5.17
        ' beta".
        labVersion.Text = String.Format("Version {0}.{1}.{2}{3}", objVersion.Major, objVersion.Minor, objVersion.Build, _Versionszusatz)
        objVersion = Nothing

        objAttr = objType.Assembly.GetCustomAttributes(GetType(System.Reflection.AssemblyCopyrightAttribute), False)
        labCopyright.Text = Chr(169) & " " & CType(objAttr(0), AssemblyCopyrightAttribute).Copyright

        LabelCLRVersion.Text = "CLR Version:  " + System.Environment.Version.ToString()
        LabelFramework.Text = "Framework Version:  " + GetFrameworkVersion()

        ' IntPtr.Size is 8 bytes in a 64-bit process and 4 in a 32-bit one.
        LabelProcessArchitecture.Text = "Process Architecture:  " + _
            If(IntPtr.Size = 8, "64-bit", "32-bit")
    End Sub

    Private Sub butOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOk.Click
        Close()
    End Sub

    Private Sub panTop_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panTop.Paint
        ' Draws the separator on the panel's bottom pixel row, from the description's left edge to
        ' 20 pixels short of the form width.
        e.Graphics.DrawLine(Pens.Black, labDescription.Location.X, panTop.Height - 1, Me.Width - 20, panTop.Height - 1)
    End Sub

    Private Sub labWebsite_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles labWebsite.LinkClicked
        System.Diagnostics.Process.Start(labWebsite.Text)
    End Sub
End Class
