' Declares the managed side of a native data-acquisition interface. It has sequential-layout
' classes that mirror native structures, constants for ports, interface types, status codes,
' filters and input types, and Declare bindings into E5KDAQ.dll and Kernel32. The structure types
' are classes, not Structures, so passing one ByVal with [In, Out] gives the native function a
' pointer to a marshaled copy of its fields and copies what it writes back into the same object
' after the call. Most device calls take a Short module id first and return a Short. GetVarPtr
' pins a managed object so its address can go to calls whose pointer parameters are typed Integer.
Imports System.Runtime.InteropServices
Imports System.Text

''' <summary>
''' As a Module, every constant, class and Declare here is shared and can be used by unqualified
''' name from anywhere in the project.
''' </summary>
Module E5KDAQ
    'E5K_ALARM_EVENT_INFO
    <StructLayoutAttribute(LayoutKind.Sequential)> _
    Public Class ALARM_EVENT_INFO
        ''' <summary>
        ''' Fields are laid out in declaration order with default packing. szIP fills offsets 2 to
        ''' 5, the three Shorts sit at 6, 8 and 10, and fAddata is padded up to offset 16, for 24
        ''' bytes in all.
        ''' </summary>
        Public szID As Short
        ''' <summary>
        ''' Four bytes stored inline in the structure rather than a pointer, so the managed array
        ''' must exist before the object is marshaled.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> Public szIP() As Byte
        Public wIntType As Short
        Public wChno As Short
        Public wStatus As Short
        Public fAddata As Double
        Sub New()
            ' ReDim takes an upper bound, so ReDim szIP(3) gives four elements to match
            ' SizeConst:=4. A freshly constructed object is then ready to pass to
            ' E5K_ReadAlarmEventData.
            ReDim szIP(3)
        End Sub
    End Class
    'E5K_STREAM_EVENT_INFO
    <StructLayoutAttribute(LayoutKind.Sequential)> _
    Public Class STREAM_EVENT_INFO
        ''' <summary>
        ''' With default packing, dwDi is padded from offset 6 to 8. The 32 counters then take 128
        ''' bytes from offset 16, and the Double arrays start on 8-byte boundaries.
        ''' </summary>
        Public wszID As Short
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> Public szIP() As Byte
        Public dwDi As Integer
        Public dwDiLatch As Integer
        ''' <summary>
        ''' Thirty-two Integers inline, matched by ReDim dwDiCount(31) in the constructor.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=32)> Public dwDiCount() As Integer
        Public dwDo As Integer
        ''' <summary>
        ''' Holds 17 values, one more than the maximum, minimum and output arrays that follow.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=17)> Public fAiNorValue() As Double
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=16)> Public fAiMaxValue() As Double
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=16)> Public fAiMinValue() As Double
        Public wAiHighAlarmstatus As Short
        Public wAiLowAlarmstatus As Short
        ''' <summary>
        ''' The three alarm and burn-out Shorts end on a 2-byte boundary, so fCJCTemperature after
        ''' them is padded up to the next multiple of 8.
        ''' </summary>
        Public wAiBurnOut As Short
        Public fCJCTemperature As Double
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=16)> Public fAoValue() As Double
        ''' <summary>
        ''' Each ReDim bound is SizeConst minus one, giving arrays of 4, 32, 17, 16, 16 and 16
        ''' elements, so the managed storage matches every fixed-length field before
        ''' E5K_ReadStreamEventData fills it.
        ''' </summary>
        Sub New()
            ReDim szIP(3)
            ReDim dwDiCount(31)
            ' ReDim fAiNorValue(16) yields 17 elements, the only array here with an odd size,
            ' matching its SizeConst:=17.
            ReDim fAiNorValue(16)
            ReDim fAiMaxValue(15)
            ReDim fAiMinValue(15)
            ReDim fAoValue(15)
        End Sub
    End Class
    'E5KITEMDEVCFG
    <StructLayoutAttribute(LayoutKind.Sequential)> Public Class E5K_DEVICE_INFO
        ''' <summary>
        ''' Passed In/Out to E5K_SearchModules. No constructor is needed because the class holds no
        ''' arrays.
        ''' </summary>
        Public dev_id As Short
        ''' <summary>
        ''' Both dev_id and dev_name are Shorts, so only the two string fields carry text.
        ''' </summary>
        Public dev_name As Short
        ''' <summary>
        ''' ByValTStr reserves SizeConst characters inline and includes the terminating null. Under
        ''' the class's default Ansi character set, that is 20 bytes holding at most 19 characters,
        ''' and longer strings are cut off.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=20)> Public dev_ip As String
        ''' <summary>
        ''' Same fixed 20-byte inline buffer as dev_ip, so at most 19 characters survive marshaling.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=20)> Public open_name As String
    End Class

    

    'E5K_MODULE_CONFIG
    <StructLayoutAttribute(LayoutKind.Sequential)> Public Class MODULE_CONFIG
        ''' <summary>
        ''' Six bytes inline, sized by ReDim bmac(5) in the constructor. The four-byte arrays after
        ''' it take bytes 6 to 17.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=6)> Public bmac() As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> Public bmask() As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> Public bIP() As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> Public bgate() As Byte
        ''' <summary>
        ''' A single Byte at offset 18. Byte arrays and Ansi strings align on 1, so no padding
        ''' appears until the Integer further down.
        ''' </summary>
        Public bmodule_id As Byte
        ''' <summary>
        ''' Eight inline Ansi bytes, leaving room for seven characters plus the terminator. The
        ''' 32-byte description after it holds at most 31.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=8)> Public bmodule_name As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> Public bmodule_desc As String
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> Public balarm_ip0() As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> Public balarm_ip1() As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> Public balarm_ip2() As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> Public balarm_ip3() As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> Public bevent_trigger() As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> Public bstream_ip0() As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> Public bstream_ip1() As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> Public bstream_ip2() As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> Public bstream_ip3() As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> Public bstream_active() As Byte
        ''' <summary>
        ''' This is the first field that needs 4-byte alignment. The bytes before it end at offset
        ''' 98, so one pad byte puts it at 100.
        ''' </summary>
        Public dwstream_time_interval As Integer
        Public bbaudrate As Byte
        ''' <summary>
        ''' After bbaudrate at offset 104, this Short is padded to 106 and wOption follows at 108.
        ''' The 38-byte sversion then runs to 147, and the whole structure rounds up to 148 bytes.
        ''' </summary>
        Public wMiscOption As Short
        Public wOption As Short
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=38)> Public sversion As String

        ''' <summary>
        ''' Sizes all fourteen byte arrays to their SizeConst. The three strings stay Nothing until
        ''' a read fills them or the caller assigns them.
        ''' </summary>
        Sub New()
            ReDim bmac(5)
            ReDim bmask(3)
            ReDim bIP(3)
            ReDim bgate(3)
            ReDim balarm_ip0(3)
            ReDim balarm_ip1(3)
            ReDim balarm_ip2(3)
            ReDim balarm_ip3(3)
            ReDim bevent_trigger(3)
            ReDim bstream_ip0(3)
            ReDim bstream_ip1(3)
            ReDim bstream_ip2(3)
            ReDim bstream_ip3(3)
            ReDim bstream_active(3)
        End Sub
    End Class
    'E5K_MODULE IO_CHANNELS
    <StructLayoutAttribute(LayoutKind.Sequential)> Public Class MODULE_IOCHANNELS
        ''' <summary>
        ''' Ten inline bytes, so a device name longer than nine characters is truncated.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=10)> Public cdevname As String
        ''' <summary>
        ''' Sixteen bytes leave room for 15 characters, exactly the length of a dotted address such
        ''' as 255.255.255.255.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> Public cIPaddress As String
        ''' <summary>
        ''' Four channel counts as 2-byte Shorts, starting at offset 26 right after the two strings.
        ''' </summary>
        Public wAIChns As Short
        Public wAOChns As Short
        Public wDIChns As Short
        Public wDOChns As Short
    End Class
    'E5K_AI_CHANNEL_CONFIG
    <StructLayoutAttribute(LayoutKind.Sequential)> Public Class AI_CHANNEL_CONFIG
        Public wType As Short
        ''' <summary>
        ''' A Boolean field marshals by default as a 4-byte Win32 BOOL. So wType takes offset 0, two
        ''' bytes of padding follow, and bActive takes offsets 4 to 7.
        ''' </summary>
        Public bActive As Boolean
        Public wInaverage As Short
        Public wHiAlarmMode As Short
        Public wLoAlarmMode As Short
        Public wHiAlarmDo As Short
        Public wLoAlarmDo As Short
        ''' <summary>
        ''' The four alarm Shorts after wInaverage end at offset 18, so fHighLimit is padded to 24
        ''' and fLowLimit follows at 32.
        ''' </summary>
        Public fHighLimit As Double
        Public fLowLimit As Double
        ''' <summary>
        ''' Four inline bytes hold at most three characters. The structure totals 48 bytes after
        ''' rounding up to its 8-byte alignment.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=4)> Public wUnit As String
    End Class
    'E5K_DI_CHANNEL_CONFIG
    <StructLayoutAttribute(LayoutKind.Sequential)> Public Class DI_CHANNEL_CONFIG
        ''' <summary>
        ''' Two Shorts followed by an Integer at offset 4, with no padding, for 8 bytes in all.
        ''' </summary>
        Public wType As Short
        Public wIntstatus As Short
        Public wDi_debounce_timeinterval As Integer
    End Class
    'E5K_DO_CHANNEL_CONFIG
    <StructLayoutAttribute(LayoutKind.Sequential)> Public Class DO_CHANNEL_CONFIG
        ''' <summary>
        ''' Two 4-byte Integers, 8 bytes in total; there is no array, so no constructor is needed.
        ''' </summary>
        Public wDo_low_wd As Integer
        Public wDo_high_wd As Integer
    End Class

    
    ''' <summary>
    ''' 502 is the registered Modbus TCP port. Being Private, it is the only constant in this group
    ''' that code outside the module cannot see.
    ''' </summary>
    Private Const TCP_MODBUS_PORT = 502
    ''' <summary>
    ''' UDP port numbers for ASCII commands, alarm events and stream events. They are plain
    ''' Integers, not enumerations.
    ''' </summary>
    Public Const UDP_ASC_PORT = 1025
    Public Const UDP_ALARM_PORT = 5168
    Public Const UDP_STREAM_PORT = 5148
    ''' <summary>
    ''' The limited-broadcast address, which reaches every host on the local link but is not
    ''' forwarded by routers.
    ''' </summary>
    Public Const BROADCAST_IP = "255.255.255.255"

    ''' <summary>
    ''' Two distinct tags for the alarm and stream event paths, which have separate Start, Stop and
    ''' Read functions below.
    ''' </summary>
    Public Const ALARM_EVENT_TYPE = 0
    Public Const STREAM_EVENT_TYPE = 1
    'SMART COM port parameter
    Public Const NO_TYPE = 0
    ''' <summary>
    ''' The value of each COMn_TYPE equals its port number n, for n from 1 to 24. NO_TYPE is 0, and
    ''' the non-serial interfaces continue at 25.
    ''' </summary>
    Public Const COM1_TYPE = 1
    Public Const COM2_TYPE = 2
    Public Const COM3_TYPE = 3
    Public Const COM4_TYPE = 4
    Public Const COM5_TYPE = 5
    Public Const COM6_TYPE = 6
    Public Const COM7_TYPE = 7
    Public Const COM8_TYPE = 8
    Public Const COM9_TYPE = 9
    Public Const COM10_TYPE = 10
    Public Const COM11_TYPE = 11
    Public Const COM12_TYPE = 12
    Public Const COM13_TYPE = 13
    Public Const COM14_TYPE = 14
    Public Const COM15_TYPE = 15
    Public Const COM16_TYPE = 16
    Public Const COM17_TYPE = 17
    Public Const COM18_TYPE = 18
    Public Const COM19_TYPE = 19
    Public Const COM20_TYPE = 20
    Public Const COM21_TYPE = 21
    Public Const COM22_TYPE = 22
    Public Const COM23_TYPE = 23
    Public Const COM24_TYPE = 24
    ''' <summary>
    ''' USB, Ethernet and CAN take 25 to 27, right after the last serial port number.
    ''' </summary>
    Public Const USB_TYPE = 25
    Public Const ETHERNET_TYPE = 26
    Public Const CAN_TYPE = 27

    'LED format
    Public Const LED_HOST = 1
    Public Const LED_MODULE = 0
    '-----------------------------
    Public Const USE_DEFAULT_CHARELAPSETIME = 0
    '-----------------------------
    Public Const STATUS_NO_ERROR = 0
    ''' <summary>
    ''' Status codes run without gaps from STATUS_NO_ERROR at 0 up to 59. A Short such as the one
    ''' from E5K_GetLastErrorCode can be checked against them by value.
    ''' </summary>
    Public Const STATUS_NOT_SUPPORT_MODULE = 1
    Public Const STATUS_DEVICE_NOT_FOUND = 2
    Public Const STATUS_DRIVER_NOT_OPEN = 3
    Public Const STATUS_DRIVER_OPEN_FAIL = 4
    Public Const STATUS_DEVICE_NO_REPSONSE = 5
    Public Const STATUS_DEVICE_REPSONSE_ERROR = 6
    Public Const STATUS_INVALID_DRIVER_VERSION = 7
    Public Const STATUS_INVALID_DEVICE_ID = 8
    Public Const STATUS_DEVICE_ID_OVERLAP = 9
    Public Const STATUS_INVALID_INTERFACE_TYPE = 10
    Public Const STATUS_INVALID_PASSWORD = 11
    Public Const STATUS_INVALID_ASCII_COMMAND = 12
    Public Const STATUS_EVENT_ALREADY_ENABLED = 13
    Public Const STATUS_NO_EVENT_DATA = 14
    Public Const STATUS_OPTION_OUT_OF_RANGE = 15
    Public Const STATUS_INVALID_PORT_NUMBER = 16
    Public Const STATUS_INVALID_DO_DATA = 17
    Public Const STATUS_INVALID_DIO_CHANNEL = 18
    Public Const STATUS_INVALID_TIMER_VALUE = 19
    Public Const STATUS_INVALID_TIMER_MODE = 20
    Public Const STATUS_INVALID_COUNTER_NO = 21
    Public Const STATUS_INVALID_COUNTER_VALUE = 22
    Public Const STATUS_INVALID_COUNTER_MODE = 23
    Public Const STATUS_INVALID_AD_FILTER = 24
    Public Const STATUS_INVALID_AD_MODE = 25
    Public Const STATUS_INVALID_AD_CHANNEL = 26
    Public Const STATUS_INVALID_AD_GAIN = 27
    Public Const STATUS_INVALID_AD_RANGE = 28
    Public Const STATUS_INVALID_AD_COUNT = 29
    Public Const STATUS_INVALID_AD_SCAN_RATE = 30
    Public Const STATUS_FIFO_HALF_NOTREADY = 31
    Public Const STATUS_INVALID_DA_CHANNEL = 32
    Public Const STATUS_INVALID_DA_VALUE = 33
    Public Const STATUS_INVALID_DEBOUNCE_MODE = 34
    Public Const STATUS_INVALID_DEBOUNCE_TIME = 35
    Public Const STATUS_INVALID_MODBUS_FUNCTION = 36
    Public Const STATUS_INVALID_MODBUS_START_ADDRESS = 37
    Public Const STATUS_MODBUS_OUT_OF_RANGE = 38
    Public Const STATUS_MODBUS_DISCRETE_QTY_OVER32 = 39
    Public Const STATUS_WINSCK_NOT_OPEN = 40
    Public Const STATUS_WINSCK_STARTUP_FAILURE = 41
    Public Const STATUS_INVALID_IP = 42
    Public Const STATUS_TCP_SOCKET_FAILURE = 43
    Public Const STATUS_UDP_SOCKET_FAILURE = 44
    Public Const STATUS_SET_IP_TIMEOUT_FAILURE = 45
    Public Const STATUS_SEND_TO_IP_FAILURE = 46
    Public Const STATUS_RECEIVE_FROM_IP_FAILURE = 47
    Public Const STATUS_READ_STREAM_DATA_FAILURE = 48
    Public Const STATUS_IP_NOT_CONNECTED = 49
    Public Const STATUS_ALARMI_NFO_EMPTY = 50
    Public Const STATUS_STREAM_INFO_EMPTY = 51
    Public Const STATUS_MEMALLOC_ERROR = 52
    Public Const STATUS_PING_TIMEOUT = 53
    Public Const STATUS_ASCII_CHECKSUM_ERROR = 54
    Public Const STATUS_MODBUS_CRC_ERROR = 55
    Public Const STATUS_NOT_INSUBNET = 56
    Public Const STATUS_COMM_ALREADY_OPEN = 57
    Public Const STATUS_NO_ENOUGH_BUFFERSIZE = 58

    Public Const STATUS_INVALID_PARAMETERS = 59
    ''' <summary>
    ''' STATUS_END is one past the last code, so a value c is a listed status exactly when 0 &lt;= c
    ''' &lt; STATUS_END.
    ''' </summary>
    Public Const STATUS_END = 60

    Public Const MAXMODULES = 64

    ''' <summary>
    ''' These are the Win32 wait results. WaitForMultipleObjects returns WAIT_OBJECT_0 plus the
    ''' index of the signaled handle, so with three handles a result of 2 means the third one. They
    ''' are declared Long, and the Integer results of the wait calls widen when compared with them.
    ''' </summary>
    Public Const WAIT_OBJECT_0 = &H0L
    Public Const WAIT_TIMEOUT = 258L
    ''' <summary>
    ''' Four consecutive filter selectors, 0 to 3.
    ''' </summary>
    Public Const FILTER_50HZ = 0
    Public Const FILTER_60HZ = 1
    Public Const FILTER_100HZ = 2
    Public Const FILTER_120HZ = 3
    ''' <summary>
    ''' The input-type values are not contiguous: they run from 7 to 21, then jump to 32. Code that
    ''' walks a range of them must skip the gap.
    ''' </summary>
    Public Const AI_TYPE_BI_10V = 7
    Public Const AI_TYPE_BI_5V = 8
    Public Const AI_TYPE_BI_2500MV = 9
    Public Const AI_TYPE_BI_1V = 10
    Public Const AI_TYPE_BI_500MV = 11
    Public Const AI_TYPE_BI_150MV = 12
    Public Const AI_TYPE_UN_0TO20MA = 13
    Public Const AI_TYPE_UN_4TO20MA = 14
    Public Const AI_TYPE_TC_J = 15
    Public Const AI_TYPE_TC_K = 16
    Public Const AI_TYPE_TC_T = 17
    Public Const AI_TYPE_TC_E = 18
    Public Const AI_TYPE_TC_R = 19
    Public Const AI_TYPE_TC_S = 20
    Public Const AI_TYPE_TC_B = 21
    Public Const AI_TYPE_PT100_50TO150A = 32
    Public Const AI_TYPE_PT100_0TO100A = 33
    Public Const AI_TYPE_PT100_0TO200A = 34
    Public Const AI_TYPE_PT100_0TO400A = 35
    Public Const AI_TYPE_PT100_200TO200A = 36
    Public Const AI_TYPE_PT100_50TO150B = 37
    Public Const AI_TYPE_PT100_0TO100B = 38
    Public Const AI_TYPE_PT100_0TO200B = 39
    Public Const AI_TYPE_PT100_0TO400B = 40
    Public Const AI_TYPE_PT100_200TO200B = 41
    Public Const AI_TYPE_PT1000_40TO160 = 42
    Public Const AI_TYPE_NI604_80TO100 = 43
    Public Const AI_TYPE_NI604_0TO100 = 44
    ''' <summary>
    ''' Continues the same numbering at 45, though its name lacks the AI_TYPE_ prefix.
    ''' </summary>
    Public Const BALCO_30TO120 = 45
    ''' <summary>
    ''' The pointer parameters are typed Integer, so callers pass 0 for no security attributes and 0
    ''' for an unnamed event. Nonzero bManualReset and bInitialState mean TRUE. Win32 returns 0 when
    ''' creation fails.
    ''' </summary>
    Public Declare Function CreateEvent Lib "Kernel32.Dll" Alias "CreateEventA" (ByVal lpEventAttributes As Integer, ByVal bManualReset As Integer, ByVal bInitialState As Integer, ByVal lpName As Integer) As Integer
    ''' <summary>
    ''' PulseEvent sets the event and resets it again at once, releasing only the threads already
    ''' waiting at that moment.
    ''' </summary>
    Public Declare Function PulseEvent Lib "Kernel32.Dll" Alias "PulseEvent" (ByVal hevent As Integer) As Boolean
    Public Declare Function SetEvent Lib "Kernel32.Dll" Alias "SetEvent" (ByVal hevent As Integer) As Boolean
    ''' <summary>
    ''' An Integer() passed ByVal marshals as a pointer to its first element, so nCount must not
    ''' exceed the array's length. Passing -1 as dwMilliseconds is the Win32 INFINITE wait.
    ''' </summary>
    Public Declare Function WaitForMultipleObjects Lib "Kernel32.DLL" (ByVal nCount As Integer, ByVal lpHandles As Integer(), ByVal bWaitAll As Integer, ByVal dwMilliseconds As Integer) As Integer
    Public Declare Function WaitForSingleObject Lib "Kernel32.DLL" (ByVal hHandle As Integer, ByVal dwMilliseconds As Integer) As Integer
    ''' <summary>
    ''' Each handle from CreateEvent or CreateMutex should be passed here once when no longer
    ''' needed.
    ''' </summary>
    Public Declare Function CloseHandle Lib "Kernel32.Dll" Alias "CloseHandle" (ByVal hObject As Integer) As Boolean
    ''' <summary>
    ''' A nonzero bInitial makes the calling thread the owner. Only the owning thread can release
    ''' the mutex through ReleaseMutex.
    ''' </summary>
    Public Declare Function CreateMutex Lib "Kernel32.Dll" (ByVal Attr As Integer, ByVal bInitial As Integer, ByVal lpName As Integer) As Integer
    Public Declare Function ReleaseMutex Lib "Kernel32.Dll" (ByVal hdnl As Integer) As Boolean

    ''' <summary>
    ''' The object must be pinnable. GCHandle.Alloc with Pinned throws ArgumentException for objects
    ''' holding non-blittable data. The address stays valid until the caller frees hnd, once the
    ''' native code is done with it.
    ''' </summary>
    Function GetVarPtr(ByVal e As Object, ByRef hnd As GCHandle) As Integer
        ' A pinned handle stops the garbage collector from moving e, so an address taken from it
        ' stays fixed while the handle lives.
        hnd = GCHandle.Alloc(e, GCHandleType.Pinned)
        ' For an array, the pinned address is that of its first element. ToInt32 turns it into the
        ' Integer type these declarations use for pointers and handles.
        Return hnd.AddrOfPinnedObject().ToInt32()
    End Function
    
    '' E5KDAQ.DLL functions 
    Public Declare Function E5K_OpenModuleUSB Lib "E5KDAQ.dll" (ByVal devid As Integer) As Integer
    ''' <summary>
    ''' The IP string is marshaled as an Ansi, null-terminated string, since a Declare without a
    ''' character-set modifier defaults to Ansi. Like the other open calls, this returns an Integer
    ''' rather than the Short most functions here return.
    ''' </summary>
    Public Declare Function E5K_OpenModuleIP Lib "E5KDAQ.dll" (ByVal IP As String, ByVal ConnectTimeout As Integer, ByVal TxTimeout As Integer, ByVal rxTimeout As Integer) As Integer
    ''' <summary>
    ''' Unlike the USB and IP variants, this serial open takes both a device id and a COM port
    ''' number, plus the timeouts, baud rate and a checksum flag.
    ''' </summary>
    Public Declare Function E5K_OpenModuleCOM Lib "E5KDAQ.dll" (ByVal devid As Integer, ByVal comport As Integer, ByVal RxTotalTimeOut As Integer, ByVal RxTimeoutInterval As Integer, ByVal BaudRate As Integer, ByVal ChksumCRC As Byte) As Integer


    ''' <summary>
    ''' Takes no module id and applies to the library as a whole, not to one module.
    ''' </summary>
    Public Declare Function E5K_CloseModules Lib "E5KDAQ.dll" () As Short
    Public Declare Function E5K_IsIPInLocalSubnet Lib "E5KDAQ.dll" (ByVal RIP As String) As Short
    ''' <summary>
    ''' Pass a newly constructed MODULE_IOCHANNELS. Its fixed strings and counts are filled in place
    ''' and copied back by the [In, Out] marshaling.
    ''' </summary>
    Public Declare Function E5K_GetModuleIOChannels Lib "E5KDAQ.dll" (ByVal id As Short, <[In](), Out()> ByVal mio As MODULE_IOCHANNELS) As Short

    'Configuration Settings
    Public Declare Function E5K_ReadModuleConfig Lib "E5KDAQ.dll" (ByVal id As Short, <[In](), Out()> ByVal mp As MODULE_CONFIG) As Short
    ''' <summary>
    ''' [In, Out] on the set call means an object filled by E5K_ReadModuleConfig can be edited and
    ''' passed straight back. Its byte arrays must keep their constructor sizes, or marshaling
    ''' fails.
    ''' </summary>
    Public Declare Function E5K_SetModuleConfig Lib "E5KDAQ.dll" (ByVal id As Short, <[In](), Out()> ByVal MC As MODULE_CONFIG) As Short
    ''' <summary>
    ''' The length travels as a separate Short next to the Ansi string in both password functions.
    ''' </summary>
    Public Declare Function E5K_VerifyPassWord Lib "E5KDAQ.dll" (ByVal id As Short, ByVal PassWord As String, ByVal length As Short) As Short
    Public Declare Function E5K_ChangePassWord Lib "E5KDAQ.dll" (ByVal id As Short, ByVal OldPassword As String, ByVal Oldlength As Short, ByVal NewPassword As String, ByVal Newlength As Short) As Short
    ''' <summary>
    ''' The argument is a single E5K_DEVICE_INFO instance rather than an array, together with a
    ''' Short interface selector.
    ''' </summary>
    Public Declare Function E5K_SearchModules Lib "E5KDAQ.dll" (<[In](), Out()> ByVal pd As E5K_DEVICE_INFO, ByVal interface_type As Short) As Short
    Public Declare Function E5K_GetLastErrorCode Lib "E5KDAQ.dll" () As Short
    ''' <summary>
    ''' A StringBuilder is marshaled as a writable buffer whose size is its Capacity, so the caller
    ''' must set a large enough Capacity before the call.
    ''' </summary>
    Public Declare Function E5K_GetErrorDescription Lib "E5KDAQ.dll" (ByVal Errocde As Short, <[In](), Out()> ByVal Errstr As StringBuilder) As Short
    ''' <summary>
    ''' This sets library-wide receive timeouts with no module id. USE_DEFAULT_CHARELAPSETIME above
    ''' is 0.
    ''' </summary>
    Public Declare Function E5K_SetRXTimeOutOption Lib "E5KDAQ.dll" (ByVal Timeout As Integer, ByVal chrtimeout As Integer) As Short
    'Alarm and Event Functions
    Public Declare Function E5K_StartAlarmEventIP Lib "E5KDAQ.dll" (ByVal RIP As String) As Integer
    ''' <summary>
    ''' The IP Start calls return an Integer, while their Stop counterparts return a Short.
    ''' </summary>
    Public Declare Function E5K_StopAlarmEventIP Lib "E5KDAQ.dll" (ByVal RIP As String) As Short
    Public Declare Function E5K_StartAlarmEventUSB Lib "E5KDAQ.dll" (ByVal id As Short) As Integer
    Public Declare Function E5K_StopAlarmEventUSB Lib "E5KDAQ.dll" (ByVal id As Short) As Short

    ''' <summary>
    ''' Pass a constructed ALARM_EVENT_INFO so szIP already has four elements when the data is
    ''' copied back.
    ''' </summary>
    Public Declare Function E5K_ReadAlarmEventData Lib "E5KDAQ.dll" (<[In](), Out()> ByVal mio As ALARM_EVENT_INFO) As Short
    'STREAM EVENT FUNCTIONS
    Public Declare Function E5K_StartStreamEvent Lib "E5KDAQ.dll" (ByVal RIP As String) As Integer
    ''' <summary>
    ''' Stops the stream path for one remote IP string, matching E5K_StartStreamEvent.
    ''' </summary>
    Public Declare Function E5K_StopStreamEvent Lib "E5KDAQ.dll" (ByVal RIP As String) As Short
    ''' <summary>
    ''' The STREAM_EVENT_INFO constructor must have run, because all six embedded arrays need
    ''' storage of the declared sizes.
    ''' </summary>
    Public Declare Function E5K_ReadStreamEventData Lib "E5KDAQ.dll" (<[In](), Out()> ByVal mio As STREAM_EVENT_INFO) As Short
    'Send Request and Wait for Response
    Public Declare Function E5K_SendASCRequestAndWaitResponse Lib "E5KDAQ.dll" (ByVal id As Short, ByVal asccmd As String, <[In](), Out()> ByVal response As StringBuilder, ByVal rxbuffersize As Short) As Short

    'Cyclic Redundancy Check
    Public Declare Function E5K_GetCRC Lib "E5KDAQ.dll" (ByRef xData As Byte, ByVal xLen As Short, ByRef crc As Short) As Short
    'Modbus communication
    Public Declare Function E5K_WriteModBusDiscrete Lib "E5KDAQ.dll" (ByVal id As Short, ByVal startaddr As Short, ByVal counts As Short, ByRef Discrete As Byte) As Short
    ''' <summary>
    ''' The register buffer is a ByRef Short, so a caller passes the first element of a Short array
    ''' and the native side receives the array's address. The read variant below works the same way.
    ''' </summary>
    Public Declare Function E5K_WriteModBusRegister Lib "E5KDAQ.dll" (ByVal id As Short, ByVal startaddr As Short, ByVal counts As Short, ByRef regs As Short) As Short
    Public Declare Function E5K_ReadModBusRegister Lib "E5KDAQ.dll" (ByVal id As Short, ByVal startaddr As Short, ByVal counts As Short, ByRef regs As Short) As Short
    ''' <summary>
    ''' Discrete values travel through the same first-element idiom, using a Byte array.
    ''' </summary>
    Public Declare Function E5K_ReadModBusDiscrete Lib "E5KDAQ.dll" (ByVal id As Short, ByVal startaddr As Short, ByVal counts As Short, ByRef Discrete As Byte) As Short
    ''' <summary>
    ''' Txdata and Rxdata are both first elements of Byte arrays. Rxlen is ByRef, so its updated
    ''' value is copied back to the caller, and RxBufsize is passed alongside it.
    ''' </summary>
    Public Declare Function E5K_SendHEXRequestAndWaitResponse Lib "E5KDAQ.dll" (ByVal id As Short, ByRef Txdata As Byte, ByVal Txlen As Short, ByRef Rxdata As Byte, ByRef Rxlen As Short, ByVal RxBufsize As Short) As Short
    ''' <summary>
    ''' Another library-wide setting with no module id, taking a millisecond count as a Short.
    ''' </summary>
    Public Declare Function E5K_SetModBusResponseDelay Lib "E5KDAQ.dll" (ByVal delaymsec As Short) As Short
    ''' <summary>
    ''' Takes the data and its length, and writes the result into wCRC through the ByRef Short.
    ''' </summary>
    Public Declare Function E5K_CalculateCRC16 Lib "E5KDAQ.dll" (ByRef bData As Byte, ByVal wLen As Short, ByRef wCRC As Short) As Short

    'Digital Input / Output Functions
    Public Declare Function E5K_ReadDIOActiveLevel Lib "E5KDAQ.dll" (ByVal id As Short, ByRef DIActiveval As Byte, ByRef DOActiveval As Byte) As Short
    ''' <summary>
    ''' The set call passes both levels by value, while the read call above returns them through two
    ''' ByRef Bytes.
    ''' </summary>
    Public Declare Function E5K_SetDIOActiveLevel Lib "E5KDAQ.dll" (ByVal id As Short, ByVal DIActiveval As Byte, ByVal DOActiveval As Byte) As Short
    'Digital Input Channels
    Public Declare Function E5K_SetDIChannelConfig Lib "E5KDAQ.dll" (ByVal id As Short, ByVal chn As Short, <[In](), Out()> ByVal Config As DI_CHANNEL_CONFIG) As Short
    ''' <summary>
    ''' The DI configuration object is marshaled [In, Out] on both the read and the set call.
    ''' </summary>
    Public Declare Function E5K_ReadDIChannelConfig Lib "E5KDAQ.dll" (ByVal id As Short, ByVal chn As Short, <[In](), Out()> ByVal Mode As DI_CHANNEL_CONFIG) As Short
    ''' <summary>
    ''' The DI state and latch come back as a single 32-bit Integer each, through a ByRef parameter.
    ''' </summary>
    Public Declare Function E5K_ReadDIStatus Lib "E5KDAQ.dll" (ByVal id As Short, ByRef chnval As Integer) As Short
    Public Declare Function E5K_ReadDILatch Lib "E5KDAQ.dll" (ByVal id As Short, ByRef latch As Integer) As Short
    Public Declare Function E5K_ClearAllDILatch Lib "E5KDAQ.dll" (ByVal id As Short) As Short
    Public Declare Function E5K_ClearSingleDICounter Lib "E5KDAQ.dll" (ByVal id As Short, ByVal ch As Short) As Short
    ''' <summary>
    ''' counterval is the first element of an Integer array, so the native side receives the array's
    ''' address.
    ''' </summary>
    Public Declare Function E5K_ReadMultiDICounter Lib "E5KDAQ.dll" (ByVal id As Short, ByVal startchn As Short, ByVal chans As Short, <[In](), Out()> ByRef counterval As Integer) As Short
    'Digital Output Channels
    Public Declare Function E5K_WriteDO Lib "E5KDAQ.dll" (ByVal id As Short, ByVal chnval As Integer) As Short
    ''' <summary>
    ''' The whole-port write above takes an Integer, while this single-channel write takes a Byte
    ''' value and a channel number.
    ''' </summary>
    Public Declare Function E5K_SetDOSingleChannel Lib "E5KDAQ.dll" (ByVal id As Short, ByVal chno As Short, ByVal chnval As Byte) As Short
    ''' <summary>
    ''' Reads back into a ByRef Integer of the same width as the value E5K_WriteDO sends.
    ''' </summary>
    Public Declare Function E5K_ReadDOStatus Lib "E5KDAQ.dll" (ByVal id As Short, ByRef doval As Integer) As Short
    'Digital Output Pulse Generator
    Public Declare Function E5K_SetDOPulseWidth Lib "E5KDAQ.dll" (ByVal id As Short, ByVal Dochn As Short, ByVal highInterval As Short, ByVal LowInterval As Short) As Short
    ''' <summary>
    ''' The pulse functions all address an output channel by a Short Dochn.
    ''' </summary>
    Public Declare Function E5K_StartDOPulse Lib "E5KDAQ.dll" (ByVal id As Short, ByVal Dochn As Short, ByVal Pulses As Short) As Short
    ''' <summary>
    ''' Both intervals come back through ByRef Shorts, matching the Short values that
    ''' E5K_SetDOPulseWidth sends.
    ''' </summary>
    Public Declare Function E5K_ReadDOPulseWidth Lib "E5KDAQ.dll" (ByVal id As Short, ByVal Dochn As Short, ByRef highInterval As Short, ByRef LowInterval As Short) As Short
    Public Declare Function E5K_StopDOPulse Lib "E5KDAQ.dll" (ByVal id As Short, ByVal Dochn As Short) As Short
    ''' <summary>
    ''' The count is returned through a ByRef Short.
    ''' </summary>
    Public Declare Function E5K_ReadDOPulseCount Lib "E5KDAQ.dll" (ByVal id As Short, ByVal Dochn As Short, ByRef counts As Short) As Short
    'Digital Output PowerOn Value
    Public Declare Function E5K_ReadDOPowerOnValue Lib "E5KDAQ.dll" (ByVal id As Short, ByRef Dopoweron As Integer) As Short
    ''' <summary>
    ''' The power-on value is an Integer both ways: ByRef when read, ByVal when set.
    ''' </summary>
    Public Declare Function E5K_SetDOPowerOnValue Lib "E5KDAQ.dll" (ByVal id As Short, ByVal Dopoweron As Integer) As Short
    ' AI Channels  COLD JUNCTION
    Public Declare Function E5K_ReadColdJunctionTemperature Lib "E5KDAQ.dll" (ByVal id As Short, ByRef CjTemp As Double) As Short
    ''' <summary>
    ''' Here the channel number is an Integer while the module id stays a Short, so callers must
    ''' match these widths exactly.
    ''' </summary>
    Public Declare Function E5K_ReadSingleChannelColdJunctionOffset Lib "E5KDAQ.dll" (ByVal id As Short, ByVal chno As Integer, ByRef CjOffset As Double) As Short
    Public Declare Function E5K_ReadColdJunctionStatus Lib "E5KDAQ.dll" (ByVal id As Short, ByRef Cjstatus As Byte) As Short
    Public Declare Function E5K_SetColdJunction Lib "E5KDAQ.dll" (ByVal id As Short, ByVal Cjstatus As Byte) As Short
    ''' <summary>
    ''' Sets one Double offset for every channel, while the next declaration takes a channel number
    ''' for a single one.
    ''' </summary>
    Public Declare Function E5K_SetAllChannelColdJunctionOffset Lib "E5KDAQ.dll" (ByVal id As Short, ByVal CjOffset As Double) As Short
    Public Declare Function E5K_SetSingleChannelColdJunctionOffset Lib "E5KDAQ.dll" (ByVal id As Short, ByVal chno As Integer, ByVal CjOffset As Double) As Short
    'Analog Input Channel
    Public Declare Function E5K_ReadAIChannelConfig Lib "E5KDAQ.dll" (ByVal id As Short, ByVal chno As Integer, <[In](), Out()> ByVal mConfig As AI_CHANNEL_CONFIG) As Short
    ''' <summary>
    ''' Uses the same In/Out AI_CHANNEL_CONFIG as the read call. bActive travels as a 4-byte BOOL.
    ''' </summary>
    Public Declare Function E5K_SetAIChannelConfig Lib "E5KDAQ.dll" (ByVal id As Short, ByVal chno As Integer, <[In](), Out()> ByVal mConfig As AI_CHANNEL_CONFIG) As Short
    'Analog Input Burn Out
    Public Declare Function E5K_ReadAIBurnOutStatus Lib "E5KDAQ.dll" (ByVal id As Short, ByRef burnst As Integer) As Short
    ''' <summary>
    ''' The burn-out status is read into an Integer, while the burn-out setting is read and written
    ''' as a Byte.
    ''' </summary>
    Public Declare Function E5K_ReadAIBurnOut Lib "E5KDAQ.dll" (ByVal id As Short, ByRef sets As Byte) As Short
    Public Declare Function E5K_SetAIBurnOut Lib "E5KDAQ.dll" (ByVal id As Short, ByVal sets As Byte) As Short
    'Analog Input Module
    Public Declare Function E5K_ReadAIModuleFilter Lib "E5KDAQ.dll" (ByVal id As Short, ByRef filter As Integer) As Short
    ''' <summary>
    ''' The filter is an Integer in both directions.
    ''' </summary>
    Public Declare Function E5K_SetAIModuleFilter Lib "E5KDAQ.dll" (ByVal id As Short, ByVal filter As Integer) As Short
    ''' <summary>
    ''' The enable setting is a single Integer for the whole module, read back by
    ''' E5K_ReadAIChannelEnable.
    ''' </summary>
    Public Declare Function E5K_SetAIChannelEnable Lib "E5KDAQ.dll" (ByVal id As Short, ByVal AIEnable As Integer) As Short
    'Analog Iinput Channels
    Public Declare Function E5K_ReadAIChannelType Lib "E5KDAQ.dll" (ByVal id As Short, ByVal AIChannel As Integer, ByRef AIType As Integer) As Short
    ''' <summary>
    ''' Channel and type are both Integers here, unlike the Short channel arguments of the
    ''' multi-channel reads below.
    ''' </summary>
    Public Declare Function E5K_SetAIChannelType Lib "E5KDAQ.dll" (ByVal id As Short, ByVal AIChannel As Integer, ByVal AIType As Integer) As Short
    Public Declare Function E5K_ReadAIChannelEnable Lib "E5KDAQ.dll" (ByVal id As Short, ByRef AIEnable As Integer) As Short
    ''' <summary>
    ''' AItemp is ByRef Double, so a caller passes the first element of a Double array and the
    ''' native code receives that array's address. The maximum and minimum reads take the same form.
    ''' </summary>
    Public Declare Function E5K_ReadAINormalMultiChannel Lib "E5KDAQ.dll" (ByVal id As Short, ByVal startch As Short, ByVal counts As Short, <[In](), Out()> ByRef AItemp As Double) As Short
    Public Declare Function E5K_ReadAIMaximunMultiChannel Lib "E5KDAQ.dll" (ByVal id As Short, ByVal startch As Short, ByVal counts As Short, <[In](), Out()> ByRef AItemp As Double) As Short
    Public Declare Function E5K_ReadAIMinimunMultiChannel Lib "E5KDAQ.dll" (ByVal id As Short, ByVal startch As Short, ByVal counts As Short, <[In](), Out()> ByRef AItemp As Double) As Short
    ''' <summary>
    ''' High and low alarm states come back through two separate ByRef Shorts.
    ''' </summary>
    Public Declare Function E5K_ReadAIAlarmStatus Lib "E5KDAQ.dll" (ByVal id As Short, ByRef hialarm As Short, ByRef loalarm As Short) As Short
    ''' <summary>
    ''' Each reset call takes a module id and one option value.
    ''' </summary>
    Public Declare Function E5K_ResetAIMaximun Lib "E5KDAQ.dll" (ByVal id As Short, ByVal restopt As Short) As Short
    Public Declare Function E5K_ResetAIMinimun Lib "E5KDAQ.dll" (ByVal id As Short, ByVal resetopts As Short) As Short
    Public Declare Function E5K_ResetAIHighAlarm Lib "E5KDAQ.dll" (ByVal id As Short, ByVal restopt As Short) As Short
    Public Declare Function E5K_ResetAILowAlarm Lib "E5KDAQ.dll" (ByVal id As Short, ByVal restopt As Integer) As Short
    ''' <summary>
    ''' The zero channel is an Integer and the type a Byte.
    ''' </summary>
    Public Declare Function E5K_CalibrateAIZeroSpan Lib "E5KDAQ.dll" (ByVal id As Short, ByVal zeroch As Integer, ByVal adtype As Byte) As Short
    Public Declare Function E5K_ReadAIChannelAverage Lib "E5KDAQ.dll" (ByVal id As Short, ByRef avgstate As Short) As Short
    ''' <summary>
    ''' The average setting is a Short in both directions; the read call returns it ByRef.
    ''' </summary>
    Public Declare Function E5K_SetAIChannelAverage Lib "E5KDAQ.dll" (ByVal id As Short, ByVal avgopt As Short) As Short

    'TCP/IP Communication

    Public Declare Function E5K_TCPSendData Lib "E5KDAQ.dll" (ByVal sock As Integer, <[In](), Out()> ByRef mdata As Byte, ByVal mlen As Short) As Short
    ''' <summary>
    ''' The buffer is the first element of a Byte array marshaled [In, Out], with its length as a
    ''' Short.
    ''' </summary>
    Public Declare Function E5K_TCPRecvData Lib "E5KDAQ.dll" (ByVal sock As Integer, <[In](), Out()> ByRef mdata As Byte, ByVal mlen As Short) As Short
    ''' <summary>
    ''' Takes an Ansi IP string and a Short timeout, without a module id.
    ''' </summary>
    Public Declare Function E5K_TCPPing Lib "E5KDAQ.dll" (ByVal zIP As String, ByVal Timeout As Short) As Short
    ''' <summary>
    ''' Takes no arguments and applies to all connections at once.
    ''' </summary>
    Public Declare Function E5K_TCPAllDisconnect Lib "E5KDAQ.dll" () As Short
    ''' <summary>
    ''' The socket is a Short here, while the send and receive calls take it as an Integer.
    ''' </summary>
    Public Declare Function E5K_TCPDisconnect Lib "E5KDAQ.dll" (ByVal sock As Short) As Short
    ''' <summary>
    ''' Takes the IP string, a Short port, three Short timeouts, and returns a Short.
    ''' </summary>
    Public Declare Function E5K_TCPConnect Lib "E5KDAQ.dll" (ByVal zIP As String, ByVal port As Short, ByVal ctimeout As Short, ByVal ttimeout As Short, ByVal rtimeout As Short) As Short

    'COMM

    Public Declare Function COMM_ReadASCII Lib "E5KDAQ.dll" (ByVal ComPortNumber As Short, ByRef pBuf As Byte, ByVal buflen As Short) As Short
    ''' <summary>
    ''' The COMM functions address a port by number, a Short, instead of a module id. Read,
    ''' ReadASCII and Write each take the first element of a Byte array and a length.
    ''' </summary>
    Public Declare Function COMM_Read Lib "E5KDAQ.dll" (ByVal ComPortNumber As Short, ByRef pBuf As Byte, ByVal buflen As Short) As Short
    ''' <summary>
    ''' Opens by port number, with a baud rate and two Short timeouts.
    ''' </summary>
    Public Declare Function COMM_Open Lib "E5KDAQ.dll" (ByVal ComPortNumber As Short, ByVal BaudRate As Integer, ByVal Timeout As Short, ByVal rxTimeout As Short) As Short
    ''' <summary>
    ''' Takes only the port number.
    ''' </summary>
    Public Declare Function COMM_ClearRX Lib "E5KDAQ.dll" (ByVal ComPortNumber As Short) As Short
    ''' <summary>
    ''' The read timeout is a Short, like the port number.
    ''' </summary>
    Public Declare Function COMM_SetRxTimeOutInterval Lib "E5KDAQ.dll" (ByVal ComPortNumber As Short, ByVal ReadTimeout As Short) As Short
    ''' <summary>
    ''' The buffer is passed with the same ByRef first-element idiom as the reads.
    ''' </summary>
    Public Declare Function COMM_Write Lib "E5KDAQ.dll" (ByVal ComPortNumber As Short, ByRef pBuf As Byte, ByVal buflen As Short) As Short
    ''' <summary>
    ''' Takes only the port number.
    ''' </summary>
    Public Declare Function COMM_Close Lib "E5KDAQ.dll" (ByVal ComPortNumber As Short) As Short
    ''' <summary>
    ''' The elapse time is a Short; USE_DEFAULT_CHARELAPSETIME above is 0.
    ''' </summary>
    Public Declare Function COMM_SetRxCharElapseTime Lib "E5KDAQ.dll" (ByVal ComPortNumber As Short, ByVal RxCharElaspeTime As Short) As Short
    ''' <summary>
    ''' The file name is marshaled as an Ansi string.
    ''' </summary>
    Public Declare Function COMM_FileOpen Lib "E5KDAQ.dll" (ByVal Filename As String) As Short
    ''' <summary>
    ''' Takes no arguments, so it refers to no particular file name.
    ''' </summary>
    Public Declare Function COMM_FileClose Lib "E5KDAQ.dll" () As Short
    ''' <summary>
    ''' Reads into a Byte array through its first element, with an offset and a length given as
    ''' Shorts.
    ''' </summary>
    Public Declare Function COMM_FileRead Lib "E5KDAQ.dll" (ByRef BUF As Byte, ByVal offset As Short, ByVal ReadLen As Short) As Short

    'LED Display control
    Public Declare Function E5K_SetLEDControl Lib "E5KDAQ.dll" (ByVal id As Short, ByVal Led_Type As Byte) As Short
    ''' <summary>
    ''' The LED data is a single Integer value.
    ''' </summary>
    Public Declare Function E5K_WriteDataToLED Lib "E5KDAQ.dll" (ByVal id As Short, ByVal LedData As Integer) As Short
    ''' <summary>
    ''' The mask is an Integer and the count a Short.
    ''' </summary>
    Public Declare Function E5K_FlashLED Lib "E5KDAQ.dll" (ByVal id As Short, ByVal Led_Mask As Integer, ByVal Flash_Count As Short) As Short
    ''' <summary>
    ''' The major and minor numbers come back through two ByRef Shorts.
    ''' </summary>
    Public Declare Function E5K_GetDLLVersion Lib "E5KDAQ.dll" (ByRef MajorVer As Short, ByRef MinorVer As Short) As Short
    ''' <summary>
    ''' The four parts of the address come back through four separate ByRef Bytes rather than an
    ''' array.
    ''' </summary>
    Public Declare Function E5K_GetLocalIP Lib "E5KDAQ.dll" (ByRef ip0 As Byte, ByRef ip1 As Byte, ByRef ip2 As Byte, ByRef ip3 As Byte) As Short
End Module
