Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports Xunit

Public Class ProgramTests

    <Fact>
    Public Sub StartOpensForm1AndShutsDownWhenItCloses()
        Dim app As New Global.WindowsApplication1.My.MyApplication()
        Dim shown As Form = Nothing
        Dim shutDown As Boolean = False
        AddHandler app.Shutdown, Sub(sender, e) shutDown = True
        Dim closeFirst As EventHandler =
            Sub(sender, e)
                If shown Is Nothing AndAlso Application.OpenForms.Count > 0 Then
                    shown = Application.OpenForms(0)
                    shown.Close()
                End If
            End Sub
        AddHandler Application.Idle, closeFirst
        Try
            app.Run(New String() {})
        Finally
            RemoveHandler Application.Idle, closeFirst
        End Try
        Assert.IsType(Of Form1)(shown)
        Assert.True(shutDown)
    End Sub

    <Fact>
    Public Sub RecordsKeepTheirNativeLayouts()
        Dim buffer As IntPtr = Marshal.AllocHGlobal(148)
        Try
            Marshal.StructureToPtr(mModuleConf, buffer, False)
            Assert.Equal(148, Marshal.SizeOf(mModuleConf))
        Finally
            Marshal.FreeHGlobal(buffer)
        End Try
        Assert.Equal(48, Marshal.SizeOf(New E5KDAQ.AI_CHANNEL_CONFIG()))
        Assert.Equal(24, Marshal.SizeOf(New E5KDAQ.ALARM_EVENT_INFO()))
    End Sub
End Class
