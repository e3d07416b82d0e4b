Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Windows.Forms
Imports Xunit

Public Class ProgramTests

    <Fact>
    Public Sub StartOpensForm1AndShutsDownWhenItCloses()
        ' Run with no arguments starts the message loop, and Idle fires once it has nothing to do,
        ' so closeFirst sees the startup form, closes it and lets Run return after raising
        ' Shutdown.
        Dim app As New Global.WindowsApplication1.My.MyApplication()
        Dim shown As Form = Nothing
        Dim shutDown As Boolean = False
        AddHandler app.Shutdown, Sub(sender, e) shutDown = True
        Dim closeFirst As EventHandler =
            Sub(sender, e)
                ' Idle fires repeatedly, so the Nothing check makes the handler close only one
                ' form, and the count check skips idle passes before any form is open.
                If shown Is Nothing AndAlso Application.OpenForms.Count > 0 Then
                    shown = Application.OpenForms(0)
                    shown.Close()
                End If
            End Sub
        AddHandler Application.Idle, closeFirst
        Try
            app.Run(New String() {})
        Finally
            ' Application.Idle is shared, so removing the handler in Finally stops it from acting
            ' in later tests even if Run throws.
            RemoveHandler Application.Idle, closeFirst
        End Try
        Assert.IsType(Of Form1)(shown)
        Assert.True(shutDown)
    End Sub

    <Fact>
    Public Sub RecordsKeepTheirNativeLayouts()
        ' The block is sized to the expected marshalled size, and the next assertion requires the
        ' record's size to equal it exactly.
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

    <Fact>
    Public Sub DeclarationsHandBuffersAndOutputsToTheDllByAddress()
        Dim param = Function(name As String, i As Integer) GetType(E5KDAQ).GetMethod(name).GetParameters()(i).ParameterType
        ' Parameter 3 of each must be ByRef so the DLL receives the buffer's address rather than a
        ' copy.
        For Each buffer In {"E5K_ReadModBusRegister", "E5K_ReadModBusDiscrete", "E5K_WriteModBusRegister", "E5K_WriteModBusDiscrete"}
            Assert.True(param(buffer, 3).IsByRef, buffer)
        Next
        Assert.True(param("E5K_CalculateCRC16", 0).IsByRef)
        Assert.True(param("E5K_ReadDOPulseCount", 2).IsByRef)
        Assert.Equal(GetType(StringBuilder), param("E5K_SendASCRequestAndWaitResponse", 2))
        Assert.Equal(GetType(E5KDAQ.E5K_DEVICE_INFO), param("E5K_SearchModules", 0))
        Assert.Equal(GetType(Integer), param("CloseHandle", 0))
        Assert.Equal(GetType(Integer), param("E5K_OpenModuleCOM", 4))
        Assert.Equal(GetType(Integer), param("COMM_Open", 1))
    End Sub

    <Fact>
    Public Sub GetVarPtrKeepsThePinUntilTheCallerFreesIt()
        Dim pin As GCHandle
        ' The pin comes back through a ByRef argument and must still be allocated, so the caller
        ' owns it and must free it.
        GetVarPtr(New Byte() {1, 2, 3}, pin)
        Assert.True(pin.IsAllocated)
        pin.Free()
    End Sub
End Class
