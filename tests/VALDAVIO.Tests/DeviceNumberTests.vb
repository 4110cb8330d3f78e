Imports Xunit.Abstractions

' Mono's Windows Forms does not stand windows made on several threads at once.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' 003's DeviceNumber control on the devices of the sample system file (stubs/ADwinSystem.txt:
''' 1 USB, 2 TcpIp, 3 Link, 4 USB), listed by the adwin32 stand-in.
''' </summary>
Public Class DeviceNumberTests
    Private ReadOnly Ausgabe As ITestOutputHelper

    Public Sub New(ByVal Ausgabe As ITestOutputHelper)
        Me.Ausgabe = Ausgabe
    End Sub

    ''' <summary>
    ''' The README's example: the control on a form; the user picks the third entry.
    ''' </summary>
    <Fact>
    Public Sub AufEinemFormular()
        Using f As New Form, d As New DeviceNumber
            f.Controls.Add(d)
            f.Show()
            AddHandler d.DeviceNoChanged, Sub(s, e) Ausgabe.WriteLine("Gerät {0} (vorher {1}): {2}, MAC {3}",
                d.DeviceNo, e.OldDeviceNo, CType(d.Connectiontype, AdwinDll.ConnectionType), d.MAC)
            CType(d.Controls(0), ComboBox).SelectedIndex = 2
            Assert.Equal(2, d.DeviceNo)
            Assert.Equal(AdwinDll.ConnectionType.TcpIp, CType(d.Connectiontype, AdwinDll.ConnectionType))
            Assert.Equal("02-00-00-00-00-02", d.MAC)
        End Using
    End Sub

    <Fact>
    Public Sub ListetNullUndDieGeraeteAufsteigend()
        Using d As New DeviceNumber
            Dim Liste = CType(d.Controls(0), ComboBox).Items.Cast(Of DeviceNumberClass).Select(Function(n) n.DeviceNo)
            Assert.Equal({0, 1, 2, 3, 4}, Liste)
        End Using
    End Sub

    <Fact>
    Public Sub WeistUnbekannteUndUngueltigeNummernAb()
        Using d As New DeviceNumber
            d.DeviceNo = 1
            Assert.Throws(Of DeviceNumberUnknownException)(Sub() d.DeviceNo = 5)
            Assert.Throws(Of DeviceNumberOutOfRangeException)(Sub() d.DeviceNo = 4096)
            d.ThrowException = False
            d.DeviceNo = 5
            Assert.Equal(1, d.DeviceNo)
        End Using
    End Sub

    <Fact>
    Public Sub FaelltAufNullZurueckWennDasGeraetVerschwindet()
        Dim Datei = IO.Path.GetTempFileName()
        Try
            Using d As New DeviceNumber
                Dim Abgelaufen As Integer = -1
                AddHandler d.DeviceNoExpired, Sub(s, e) Abgelaufen = e.ExpiredDeviceNo
                d.DeviceNo = 4
                IO.File.WriteAllText(Datei, "device 1 USB 4711")
                Environment.SetEnvironmentVariable("ADWIN_SYSTEM_FILE", Datei)
                d.UpdateDevices()
                Assert.Equal(4, Abgelaufen)
                Assert.Equal(0, d.DeviceNo)
            End Using
        Finally
            Environment.SetEnvironmentVariable("ADWIN_SYSTEM_FILE", Nothing)
            IO.File.Delete(Datei)
        End Try
    End Sub
End Class
