' Configures and runs a scan of an ADwin-Pro system through the Scan object given to the
' constructor. On load, the controls are filled from the scanner's processor list and from the
' saved user settings, and the user is warned if the saved device number is rejected. When the
' form becomes visible, it either waits for the user or starts the scan itself. A scan disables
' the form while the scanner runs and reports any failure. Settings are saved and the form closes
' with OK only when the scanner reports success.
Imports ADwin.Driver

Public Class ScanForm

    ''' <summary>
    ''' Supplies the processor list and FirstScan, and holds the outcome of the last scan in
    ''' ScanErgebnis.
    ''' </summary>
    Dim scanner As Scan
    ''' <summary>
    ''' Set by the ShowDialog overload before the form appears; when True, the confirmation prompt
    ''' is skipped and the scan starts on becoming visible.
    ''' </summary>
    Dim isRemote As Boolean
    ''' <summary>
    ''' False when DeviceNoBox1 rejects the saved device number; this blocks the automatic scan in
    ''' Scan_VisibleChanged.
    ''' </summary>
    Dim deviceNoOk As Boolean

    Sub New(ByVal scan As Scan)
        InitializeComponent()
        Me.scanner = scan
    End Sub

    Private Sub Scan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' SelectedValue maps through the Processor member, and saveSettings casts that value to
        ' ProcessorType.
        cbxProzessor.DataSource = scanner.Prozessoren
        cbxProzessor.ValueMember = "Processor"
        cbxProzessor.DisplayMember = "Processor"
        applySettings()
    End Sub

    Private Sub applySettings()
        ' Upgrade runs only while ShouldUpgrade is set; clearing the flag keeps it from running
        ' again on later loads.
        If My.Settings.ShouldUpgrade Then
            My.Settings.Upgrade()
            My.Settings.ShouldUpgrade = False
        End If
        cbxProzessor.SelectedValue = My.Settings.Prozessor
        ' If this changes Checked, CheckedChanged fills in the default directory, so the saved
        ' path must be assigned afterwards; with "Use default" the default directory is used.
        chbBtlFilePath.Checked = My.Settings.UseDefaultBtlFilePath
        tbxBtlFilePath.Text = If(chbBtlFilePath.Checked, ADwinSystem.GetBtlDirectory, My.Settings.BtlFilePath)
        tbxBtlFilePath.Enabled = Not chbBtlFilePath.Checked
        butOpen.Enabled = Not chbBtlFilePath.Checked
        chbAppStart.Checked = My.Settings.UseAsDefault
        Try
            ' The device list is refreshed first so the saved number can be matched; a
            ' DeviceNumberUnknownException leaves deviceNoOk False and leads to the warning below.
            DeviceNoBox1.UpdateDevices()
            DeviceNoBox1.DeviceNo = My.Settings.DeviceNumber
            deviceNoOk = True
        Catch ex As Valdavio.DeviceNumberUnknownException
            deviceNoOk = False
        End Try
        If Not deviceNoOk Then MessageBox.Show( _
            String.Format("The Device No. {0} no longer exists.", My.Settings.DeviceNumber) _
            & vbCr & vbCr & "Please selected a new one and " & vbCr & "set the processor type properly.", _
            "Scan", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub
    Private Sub saveSettings()
        My.Settings.Prozessor = CType(cbxProzessor.SelectedValue, ProcessorType)
        My.Settings.DeviceNumber = DeviceNoBox1.DeviceNo
        My.Settings.UseDefaultBtlFilePath = chbBtlFilePath.Checked
        My.Settings.BtlFilePath = tbxBtlFilePath.Text
        My.Settings.UseAsDefault = chbAppStart.Checked
        My.Settings.Save()
    End Sub

    Private Sub chbBtlFilePath_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbBtlFilePath.CheckedChanged
        ' Toggling either way resets the text to the default directory, so a custom path must be
        ' typed or browsed again.
        tbxBtlFilePath.Text = ADwinSystem.GetBtlDirectory
        'Disable path input if use default is checked
        tbxBtlFilePath.Enabled = Not chbBtlFilePath.Checked
        butOpen.Enabled = Not chbBtlFilePath.Checked
    End Sub

    Private Sub butOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOpen.Click
        If fbdBtlFilePath.ShowDialog = Windows.Forms.DialogResult.OK Then
            tbxBtlFilePath.Text = fbdBtlFilePath.SelectedPath
        End If
    End Sub

    Private Sub tbxBtlFilePath_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbxBtlFilePath.Validating
        Dim res As DialogResult
        ' On a missing directory, OK restores the last saved path; Cancel cancels validation,
        ' which keeps focus in the box.
        If Not IO.Directory.Exists(tbxBtlFilePath.Text) Then
            res = MessageBox.Show("Invalid path.", "Error - BTL file path", MessageBoxButtons.OKCancel, MessageBoxIcon.Error)
            If res = Windows.Forms.DialogResult.OK Then
                tbxBtlFilePath.Text = My.Settings.BtlFilePath
            Else
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub butScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butscan.Click
        Dim sb As New System.Text.StringBuilder(1000)
        sb.Append("You are going to scan the ADwin-Pro system with the")
        ' Hex prints the number in hexadecimal, e.g. 336 appears as "150".
        sb.AppendFormat(" Device No. {0}hex. ", Hex(DeviceNoBox1.DeviceNo))
        sb.Append("All running processes will be stopped and the modules")
        sb.Append(" will be set to initial status. Consider the consequences")
        sb.Append(" on the process connected to your ADwin-Pro system")
        sb.Append(" Like sensors, actuators, etc. ADpro.exe has to run")
        sb.Append(" exclusive, i.e. it is not allowed to run ADbasic")
        sb.Append(" processes in parallel. If you want to run ADbasic")
        sb.Append(" processes, then ADpro.exe has to be closed before.")
        sb.AppendLine(vbCr)
        sb.AppendLine("Do you want to continue?")
        ' Remote runs skip the prompt; otherwise answering No returns before the event is raised
        ' or the device is touched.
        If Not isRemote Then
            If MessageBox.Show(sb.ToString, "Scan - Warning!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) _
                = Windows.Forms.DialogResult.No Then Return
        End If
        RaiseEvent CloseAllFormsEvent(Me, New EventArgs)

        ' Disabled to block input during the scan call; Finally re-enables it even if the driver
        ' throws.
        Me.Enabled = False
        Try
            scanner.Scan(DeviceNoBox1.DeviceNo, _
                CType(cbxProzessor.SelectedItem, ProcessorFiles), tbxBtlFilePath.Text, Parameter.ScanTimeoutInMs)
            ' Success needs no message; results not listed here show nothing but still end with
            ' Abort below.
            Select Case scanner.ScanErgebnis
                Case Parameter.ScanErgebnis.Success
                Case Parameter.ScanErgebnis.Timeout
                    ShowErrorMessage("Scan - Error", _
                        "Scan timed out!")
                Case Parameter.ScanErgebnis.AdwinBackplaneError
                    ShowErrorMessage("Scan - ADwin Error", _
                        "Backplane EEPROM Data not plausible." & vbCr & _
                        "Please contact Support.")
            End Select
        Catch ex As ADwin.Driver.ADwinSystemException
            ShowErrorMessage("Scan - ADwin Error", ex.Message)
        Finally
            Me.Enabled = True
            ' Settings are saved only on success, so a failed scan leaves the stored settings
            ' unchanged.
            If scanner.ScanErgebnis = Parameter.ScanErgebnis.Success Then
                saveSettings()
                Close()
                DialogResult = Windows.Forms.DialogResult.OK
            Else
                DialogResult = Windows.Forms.DialogResult.Abort
            End If

        End Try
    End Sub
    Private Sub ShowErrorMessage(ByVal Headline As String, ByVal Message As String)
        MessageBox.Show(Me, "The following error occured:" & vbCr & vbCr & _
            Message, Headline, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Private Sub Scan_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            ' Scanning is possible only with at least one configured device; with none, no
            ' automatic scan happens.
            butscan.Enabled = (DeviceNoBox1.Items.Count > 0)
            If DeviceNoBox1.Items.Count <= 0 Then
                MessageBox.Show(Me, "Where are no ADwin-System configured." & vbCr & vbCr & _
                 "Close ADpro and use ADconfig to set up your ADwin-System.", "Scan", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            ' An automatic scan needs a valid device number and either remote mode or a first scan
            ' with the start option ticked; Nothing is passed because butScan_Click ignores its
            ' arguments.
            If (isRemote Or (scanner.FirstScan And chbAppStart.Checked)) And deviceNoOk Then
                butScan_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    Public Overloads Function ShowDialog(ByVal owner As System.Windows.Forms.IWin32Window, _
        ByVal Remote As Boolean) As System.Windows.Forms.DialogResult
        ' Stored before the base ShowDialog so Scan_VisibleChanged sees it when the form appears.
        isRemote = Remote
        Return MyBase.ShowDialog(owner)
    End Function

    ''' <summary>
    ''' Raised by butScan_Click after confirmation, just before the scanner is called.
    ''' </summary>
    Friend Event CloseAllFormsEvent(ByVal sender As Object, ByVal e As EventArgs)
End Class
