' Declares the managed side of a native data-acquisition library: shared constants for ports,
' interface codes, status codes, AI filters and AI input types, P/Invoke entry points into
' E5KDAQ.dll, and sequential-layout classes that the marshaller copies to and from native records.
' Calls pass straight from caller code through these declarations into the DLL; the only logic
' here is the constructors that size the fixed arrays. Module-id calls act on a module opened
' first with E5K_OpenModuleID or E5K_OpenModuleIP. Every function here returns a Short status that
' can be matched against the STATUS_ constants or turned into text with E5K_GetErrorDescription.
Imports System.Runtime.InteropServices
Imports System.Text

Module E5KDAQ

#Region "User Variables"

    ''' <summary>
    ''' Built when the module is first used, through the ALARM_INTERRUPT_INFO constructor, so its
    ''' szIP array already holds the four bytes the marshaller expects; as a module-level Public
    ''' field it is one instance shared by every caller.
    ''' </summary>
    Public w As New ALARM_INTERRUPT_INFO  ''該變數只是為了設定其他變數方便。該變數無用處
    '*************************************************************************************
    '        The user variables use in user program designing
    '*************************************************************************************
    Private Const TCP_MODBUS_PORT As Integer = 502   ''不可修改 TCP所使用的埠號
    ''' <summary>
    ''' The port numbers are declared as Integer, but E5K_TCPConnect takes its port as a signed
    ''' Short with a range of -32768 to 32767; 502, 1025, 5148 and 5168 all still fit there as
    ''' positive values.
    ''' </summary>
    Public Const UDP_ASC_PORT As Integer = 1025 ''不可修改 UDP所使用的埠號
    Public Const UDP_ALARM_PORT As Integer = 5168 ''不可修改
    Public Const UDP_STREAM_PORT As Integer = 5148 ''不可修改
    ''' <summary>
    ''' Kept as dotted-quad text because the IP parameters of E5K_OpenModuleIP,
    ''' E5K_IsIPInLocalSubnet, E5K_TCPPing and E5K_TCPConnect are all String, which DllImport
    ''' marshals by default as null-terminated ANSI text.
    ''' </summary>
    Public Const BROADCAST_IP As String = "255.255.255.255" ''不可修改
    ''' <summary>
    ''' The two values, 0 and 1, line up with the two interrupt record classes below:
    ''' ALARM_INTERRUPT_INFO for alarm data and STREAM_INTERRUPT_INFO for stream data.
    ''' </summary>
    Public Const ALARM_EVENT_TYPE As Integer = 0    ''不可修改 該變數用在DLL中，對於User端無須用到  UDP資料類型回傳警訊資料
    Public Const STREAM_EVENT_TYPE As Integer = 1   ''不可修改 該變數用在DLL中，對於User端無須用到  UDP資料類型回傳串流資料

    ''' <summary>
    ''' Interface codes share one numbering, passed as interface_type to E5K_OpenModuleID and
    ''' E5K_SearchModules: 0 disables the channel, and 1 to 24 equal the COM port number itself, so
    ''' COM7_TYPE is simply 7.
    ''' </summary>
    Public Const NO_TYPE As Integer = 0 ''表示不使能此通道
    Public Const COM1_TYPE As Integer = 1  ''選擇通訊埠1
    Public Const COM2_TYPE As Integer = 2  ''選擇通訊埠2
    Public Const COM3_TYPE As Integer = 3  ''選擇通訊埠3
    Public Const COM4_TYPE As Integer = 4  ''選擇通訊埠4
    Public Const COM5_TYPE As Integer = 5  ''選擇通訊埠5
    Public Const COM6_TYPE As Integer = 6  ''選擇通訊埠6
    Public Const COM7_TYPE As Integer = 7  ''選擇通訊埠7
    Public Const COM8_TYPE As Integer = 8  ''選擇通訊埠8
    Public Const COM9_TYPE As Integer = 9  ''選擇通訊埠9
    Public Const COM10_TYPE As Integer = 10  ''選擇通訊埠10
    Public Const COM11_TYPE As Integer = 11  ''選擇通訊埠11
    Public Const COM12_TYPE As Integer = 12  ''選擇通訊埠12
    Public Const COM13_TYPE As Integer = 13  ''選擇通訊埠13
    Public Const COM14_TYPE As Integer = 14  ''選擇通訊埠14
    Public Const COM15_TYPE As Integer = 15  ''選擇通訊埠15
    Public Const COM16_TYPE As Integer = 16  ''選擇通訊埠16
    Public Const COM17_TYPE As Integer = 17  ''選擇通訊埠17
    Public Const COM18_TYPE As Integer = 18  ''選擇通訊埠18
    Public Const COM19_TYPE As Integer = 19  ''選擇通訊埠19
    Public Const COM20_TYPE As Integer = 20  ''選擇通訊埠20
    Public Const COM21_TYPE As Integer = 21  ''選擇通訊埠21
    Public Const COM22_TYPE As Integer = 22  ''選擇通訊埠22
    Public Const COM23_TYPE As Integer = 23  ''選擇通訊埠23
    Public Const COM24_TYPE As Integer = 24  ''選擇通訊埠24
    ''' <summary>
    ''' Codes after the serial range continue at 25, 26 and 27 for USB, Ethernet and CAN, so these
    ''' values do not stand for COM25 to COM27; any value above 24 is a non-serial interface.
    ''' </summary>
    Public Const USB_TYPE As Integer = 25    ''選擇USB通訊埠
    Public Const ETHERNET_TYPE As Integer = 26    ''選擇乙太網路通訊埠
    Public Const CAN_TYPE As Integer = 27 ''選擇CAN通訊埠

    ''' <summary>
    ''' Both LED mode values, 1 and 0, fit the Byte Led_Type parameter of E5K_SetLEDControl.
    ''' </summary>
    Public Const LED_HOST As Integer = 1  ''該變數用在DLL中，對於User端無須用到
    Public Const LED_MODULE As Integer = 0 ''該變數用在DLL中，對於User端無須用到


    '*******************************************************************************************************

    Public Const USE_DEFAULT_CHARELAPSETIME As Integer = 0 ''表示使用DLL內定的設定時間，無須使用者設定
    ''' <summary>
    ''' Status codes run without gaps from 0 through 57, and the library functions below all return
    ''' a Short that these codes describe. 0 means success, so a result can be tested against
    ''' STATUS_NO_ERROR, and any other value can be passed to E5K_GetErrorDescription for its text.
    ''' </summary>
    Public Const STATUS_NO_ERROR As Integer = 0          ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表無錯誤
    Public Const STATUS_NOT_SUPPORT_MODULE As Integer = 1 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表模組不支援
    Public Const STATUS_DEVICE_NOT_FOUND As Integer = 2 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表設定的模組不存在
    Public Const STATUS_DRIVER_NOT_OPEN As Integer = 3     ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表驅動程式沒有開啟成功
    Public Const STATUS_DRIVER_OPEN_FAIL As Integer = 4  ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表驅動程式開啟失敗
    Public Const STATUS_DEVICE_NO_REPSONSE As Integer = 5   ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表模組無回應
    Public Const STATUS_DEVICE_REPSONSE_ERROR As Integer = 6 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表模組回應有誤
    Public Const STATUS_INVALID_DRIVER_VERSION As Integer = 7 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表驅動程式版本有誤
    Public Const STATUS_INVALID_DEVICE_ID As Integer = 8 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表模組ID有誤
    Public Const STATUS_DEVICE_ID_OVERLAP As Integer = 9 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表模組ID已經存在
    Public Const STATUS_INVALID_INTERFACE_TYPE As Integer = 10  ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表介面設定有誤
    Public Const STATUS_INVALID_PASSWORD As Integer = 11 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表密碼有誤
    Public Const STATUS_INVALID_ASCII_COMMAND As Integer = 12 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表ASCII 命令有誤
    Public Const STATUS_INTERRUPT_ALREADY_ENABLED As Integer = 13 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表中斷已經使能
    Public Const STATUS_NO_INTERRUPT_DATA As Integer = 14 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表中斷資料為空
    Public Const STATUS_OPTION_OUT_OF_RANGE As Integer = 15 ''該變數用在DLL中，USER函數回傳的錯誤狀態，USER設定的參數不正確
    Public Const STATUS_INVALID_PORT_NUMBER As Integer = 16 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表通訊埠設定錯誤
    Public Const STATUS_INVALID_DO_DATA As Integer = 17 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表DO資料不正確
    Public Const STATUS_INVALID_DIO_CHANNEL As Integer = 18 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表DIO通道設定不正確
    Public Const STATUS_INVALID_TIMER_VALUE As Integer = 19 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表timer數值不合法
    Public Const STATUS_INVALID_TIMER_MODE As Integer = 20 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表timer模式不合法
    Public Const STATUS_INVALID_COUNTER_NO As Integer = 21 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表counter編號不合法
    Public Const STATUS_INVALID_COUNTER_VALUE As Integer = 22 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表counter數值不合法
    Public Const STATUS_INVALID_COUNTER_MODE As Integer = 23 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表counter模式不合法
    Public Const STATUS_INVALID_AD_FILTER As Integer = 24 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表AI濾波頻率設定不合法
    Public Const STATUS_INVALID_AD_MODE As Integer = 25 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表AI模式設定不合法
    Public Const STATUS_INVALID_AD_CHANNEL As Integer = 26 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表AI通道設定不合法
    Public Const STATUS_INVALID_AD_GAIN As Integer = 27 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表AI 增益設定不合法
    Public Const STATUS_INVALID_AD_RANGE As Integer = 28 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表AI範圍設定不合法
    Public Const STATUS_INVALID_AD_COUNT As Integer = 29 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表AI取樣次數設定不合法
    Public Const STATUS_INVALID_AD_SCAN_RATE As Integer = 30 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表AI掃描頻率設定不合法
    Public Const STATUS_FIFO_HALF_NOTREADY As Integer = 31 ''該變數用在DLL中，USER函數回傳的錯誤狀態
    Public Const STATUS_INVALID_DA_CHANNEL As Integer = 32 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表AO通道設定不合法
    Public Const STATUS_INVALID_DA_VALUE As Integer = 33 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表AO數值設定不合法
    Public Const STATUS_INVALID_DEBOUNCE_MODE As Integer = 34 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表DI debounce模式設定不合法
    Public Const STATUS_INVALID_DEBOUNCE_TIME As Integer = 35 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表DI debounce時間設定不合法
    Public Const STATUS_INVALID_MODBUS_FUNCTION As Integer = 36 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表MODBUS功能設定不合法
    Public Const STATUS_INVALID_MODBUS_START_ADDRESS As Integer = 37 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表MODBUS起始位址設定不合法
    Public Const STATUS_MODBUS_OUT_OF_RANGE As Integer = 38 ''該變數用在DLL中，USER函數回傳的錯誤狀態，設定了讀取MODBUS暫存器或線圈超出範圍
    Public Const STATUS_MODBUS_DISCRETE_QTY_OVER32 As Integer = 39 ''該變數用在DLL中，USER函數回傳的錯誤狀態，設定了讀取MODBUS Discrete個數超過32
    Public Const STATUS_WINSCK_NOT_OPEN As Integer = 40 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表初始化WINSCK失敗
    Public Const STATUS_WINSCK_STARTUP_FAILURE As Integer = 41 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表初始化WINSCK失敗，與STATUS_WINSCK_NOT_OPEN是一樣的意思。用在DLL內部，提供兩種訊息
    Public Const STATUS_INVALID_IP As Integer = 42 ''該變數用在DLL中，USER函數回傳的錯誤狀態，所填入的IP位址有誤
    Public Const STATUS_TCP_SOCKET_FAILURE As Integer = 43 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表建立SOCKET失敗
    Public Const STATUS_UDP_SOCKET_FAILURE As Integer = 44 ''該變數用在DLL中，USER函數回傳的錯誤狀態，代表建立SOCKET失敗
    Public Const STATUS_SET_IP_TIMEOUT_FAILURE As Integer = 45 ''該變數用在DLL中，USER函數回傳的錯誤狀態，設定逾時失敗
    Public Const STATUS_SEND_TO_IP_FAILURE As Integer = 46 ''該變數用在DLL中，USER函數回傳的錯誤狀態，傳送封包到指定的網路位置失敗
    Public Const STATUS_RECEIVE_FROM_IP_FAILURE As Integer = 47 ''該變數用在DLL中，USER函數回傳的錯誤狀態
    Public Const STATUS_READ_STREAM_DATA_FAILURE As Integer = 48 ''該變數用在DLL中，USER函數回傳的錯誤狀態，讀取串流資料失敗
    Public Const STATUS_IP_NOT_CONNECTED As Integer = 49 ''該變數用在DLL中，USER函數回傳的錯誤狀態，連接失敗
    Public Const STATUS_ALARMI_NFO_EMPTY As Integer = 50 ''該變數用在DLL中，USER函數回傳的錯誤狀態，警報資料空白
    Public Const STATUS_STREAM_INFO_EMPTY As Integer = 51 ''該變數用在DLL中，USER函數回傳的錯誤狀態，串流資料空白
    Public Const STATUS_MEMALLOC_ERROR As Integer = 52 ''該變數用在DLL中，USER函數回傳的錯誤狀態，分配資料與記錄體存失敗
    Public Const STATUS_PING_TIMEOUT As Integer = 53 ''該變數用在DLL中，USER函數回傳的錯誤狀態，PING逾時
    Public Const STATUS_CRC_ERROR As Integer = 54 ''該變數用在DLL中，USER函數回傳的錯誤狀態，CRC錯誤
    Public Const STATUS_NOT_INSUBNET As Integer = 55 ''該變數用在DLL中，USER函數回傳的錯誤狀態，不再子網路中
    Public Const STATUS_COMM_ALREADY_OPEN As Integer = 56 ''該變數用在DLL中，USER函數回傳的錯誤狀態，通訊埠已經開啟
    Public Const STATUS_NO_ENOUGH_BUFFERSIZE As Integer = 57 ''該變數用在DLL中，USER函數回傳的錯誤狀態，緩衝不夠大
    ''' <summary>
    ''' Sits one past the last real code, 57, so 0 &lt;= code &lt; STATUS_END covers every defined
    ''' status, and the count of defined codes is 58.
    ''' </summary>
    Public Const STATUS_END As Integer = 58 ''該變數用在DLL中，USER函數回傳的最大錯誤狀態數
    Public Const MAXMODULES As Integer = 64  ''該變數用在DLL中，定義了一組DLL中可開啟的最大模組數
    ''' <summary>
    ''' &amp;H102 is 258 in decimal. Together with &amp;H0, these match the Win32
    ''' WaitForSingleObject result values of the same names, held here as 64-bit Long.
    ''' </summary>
    Public Const WAIT_OBJECT_0 As Long = &H0  ''該變數用在DLL中，當使用WaitForSingleObject()函數時的傳入參數
    Public Const WAIT_TIMEOUT As Long = &H102 ''該變數用在DLL中，當使用WaitForSingleObject()函數時的傳入參數

    ''' <summary>
    ''' Filter codes run from 0 to 3 and are exchanged as an Integer by E5K_SetAIModuleFilter and
    ''' E5K_ReadAIModuleFilter.
    ''' </summary>
    Public Const FILTER_50HZ As Integer = 0 ''該變數用在設定AI濾波頻率時，設定為濾波頻率為50HZ
    Public Const FILTER_60HZ As Integer = 1 ''該變數用在設定AI濾波頻率時，設定為濾波頻率為60HZ
    Public Const FILTER_100HZ As Integer = 2 ''該變數用在設定AI濾波頻率時，設定為濾波頻率為100HZ
    Public Const FILTER_120HZ As Integer = 3 ''該變數用在設定AI濾波頻率時，設定為濾波頻率為120HZ

    '' AI通道所使用的變數，定義了AI通道輸入型別
    Public Const AI_TYPE_BI_10V As Integer = 7
    ''' <summary>
    ''' The type codes are not contiguous. Bipolar voltage ranges use 7 to 12, current loops 13 and
    ''' 14, thermocouples 15 to 21, and resistance sensor types resume at 32 and run to 45, so 0 to
    ''' 6 and 22 to 31 have no constant here. E5K_SetAIChannelType takes these codes as Integer and
    ''' AI_CHANNEL_CONFIG.wType as Short; the largest, 45, fits both.
    ''' </summary>
    Public Const AI_TYPE_BI_5V As Integer = 8
    Public Const AI_TYPE_BI_2500MV As Integer = 9
    Public Const AI_TYPE_BI_1V As Integer = 10
    Public Const AI_TYPE_BI_500MV As Integer = 11
    Public Const AI_TYPE_BI_150MV As Integer = 12
    Public Const AI_TYPE_UN_0TO20MA As Integer = 13
    Public Const AI_TYPE_UN_4TO20MA As Integer = 14
    Public Const AI_TYPE_TC_J As Integer = 15
    Public Const AI_TYPE_TC_K As Integer = 16
    Public Const AI_TYPE_TC_T As Integer = 17
    Public Const AI_TYPE_TC_E As Integer = 18
    Public Const AI_TYPE_TC_R As Integer = 19
    Public Const AI_TYPE_TC_S As Integer = 20
    Public Const AI_TYPE_TC_B As Integer = 21
    ''' <summary>
    ''' Each PT100 span appears twice, as an A set from 32 to 36 and a B set from 37 to 41 with the
    ''' same five ranges, so the range alone does not pick one code.
    ''' </summary>
    Public Const AI_TYPE_PT100_50TO150A As Integer = 32
    Public Const AI_TYPE_PT100_0TO100A As Integer = 33
    Public Const AI_TYPE_PT100_0TO200A As Integer = 34
    Public Const AI_TYPE_PT100_0TO400A As Integer = 35
    Public Const AI_TYPE_PT100_200TO200A As Integer = 36
    Public Const AI_TYPE_PT100_50TO150B As Integer = 37
    Public Const AI_TYPE_PT100_0TO100B As Integer = 38
    Public Const AI_TYPE_PT100_0TO200B As Integer = 39
    Public Const AI_TYPE_PT100_0TO400B As Integer = 40
    Public Const AI_TYPE_PT100_200TO200B As Integer = 41
    Public Const AI_TYPE_PT1000_40TO160 As Integer = 42
    Public Const AI_TYPE_NI604_80TO100 As Integer = 43
    Public Const AI_TYPE_NI604_0TO100 As Integer = 44
    ''' <summary>
    ''' Unlike its neighbours, this constant lacks the AI_TYPE_ prefix, so searching for that prefix
    ''' will not find code 45.
    ''' </summary>
    Public Const BALCO_30TO120 As Integer = 45


#End Region

#Region "E5K DAQ Library functions"
    '*************************************************************************************
    '        The declare of system functions in E5K DAQ Library
    '
    '*************************************************************************************
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_SetLEDControl")> _
    Public Function E5K_SetLEDControl(ByVal id As Short, ByVal Led_Type As Byte) As Short
    End Function
    ''id:設定模組ID 請務必對該變數傳入值（傳入值為已經開啟通道模組的ID）  
    ''Led_Type:設定LED工作模式。  
    ''若不設定該變數，則系統預設使用者控制LED顯示，若該變數設定為host，使用者需傳入所需探用的type  

    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_WriteDataToLED")> _
    Public Function E5K_WriteDataToLED(ByVal id As Short, ByVal LedData As Integer) As Short
    End Function
    ''id:設定模組ID 請務必對該變數傳入值（傳入值為已經開啟通道模組的ID）  
    ''LedData:LED值（0~255）若Led_Type設定為host，此變數才有效，

    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_FlashLED")> _
    Public Function E5K_FlashLED(ByVal id As Short, ByVal Led_Mask As Integer, ByVal Flash_Count As Short) As Short
    End Function
    ''id:設定模組ID 請務必對該變數傳入值（傳入值為已經開啟通道模組的ID）  
    ''Led_Type:設定LED工作模式。  
    ''若不設定該變數，則系統預設使用者控制LED顯示，若該變數設定為host，使用者需傳入所需探用的type  

    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_GetDLLVersion")> _
    Public Function E5K_GetDLLVersion(ByRef MajorVer As Short, ByRef MinorVer As Short) As Short
    End Function
    ''MajorVer:主要版本 代表DLL版本號  
    ''MinorVer:次要版本 代表DLL版本號  

    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_GetLocalIP")> _
    Public Function E5K_GetLocalIP(ByRef ip0 As Byte, ByRef ip1 As Byte, ByRef ip2 As Byte, ByRef ip3 As Byte) As Short
    End Function
    ''for Read local ip
    ''ip0:IP位址最小的數 代表IP最後一個數值
    ''ip1:代表IP的次小數值
    ''ip2:代表IP的次大數值
    ''ip3:代表IP的最大數值

    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_OpenModuleID")> _
    Public Function E5K_OpenModuleID(ByVal id As Short, ByVal interface_type As Short, ByVal RxTotalTimeOut As Integer, ByVal RxTimeOutInterval As Integer, ByVal BaudRate As Integer, ByVal crc As Byte) As Short
    End Function
    ''for open module by ID
    ''id:設定模組ID 請務必對該變數傳入值（傳入值為已經開啟通道模組的ID）  
    ''interface_type:表示使用的介面 可以選擇Ethernet、COM3、USB。。。。等
    ''RxTotalTimeOut:設定總的逾時時間
    ''RxTimeOutInterval :設定每一個資料間隔的逾時時間
    ''BaudRate:設定通訊波寬
    ''crc:設定傳輸資料時是否使用CRC檢查 0表示不使用CRC檢查 其他值表示使用CRC檢查
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_OpenModuleIP")> _
    Public Function E5K_OpenModuleIP(ByVal IP As String) As Short
    End Function
    ''for open module by IP
    ''IP:設定模組的IP位址
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_CloseModules")> _
    Public Function E5K_CloseModules() As Short
    End Function
    ''for close all modules

    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_IsIPInLocalSubnet")> _
    Public Function E5K_IsIPInLocalSubnet(ByVal RIP As String) As Short
    End Function

    ''' <summary>
    ''' MODULE_IOCHANNELS is a class, so it crosses as a pointer to its sequential layout. The In
    ''' and Out attributes make the marshaller copy the fields to native memory before the call and
    ''' back afterwards, which is how the caller's own instance ends up filled. Every structure
    ''' class passed below uses the same pattern.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_GetModuleIOChannels")> _
    Public Function E5K_GetModuleIOChannels(ByVal id As Short, <[In](), Out()> ByVal mio As MODULE_IOCHANNELS) As Short
    End Function
    ''id:設定模組ID 請務必對該變數傳入值（傳入值為已經開啟通道模組的ID）  
    ''mio:表示該模組所有IO通道的資訊
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ReadModuleConfig")> _
    Public Function E5K_ReadModuleConfig(ByVal id As Short, <[In](), Out()> ByVal mp As MODULE_CONFIG) As Short
    End Function
    ''id:設定模組ID 請務必對該變數傳入值（傳入值為已經開啟通道模組的ID）  
    ''mp:表示所要讀取的模組設定資訊
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_SetModuleConfig")> _
    Public Function E5K_SetModuleConfig(ByVal id As Short, <[In](), Out()> ByVal MC As MODULE_CONFIG) As Short
    End Function
    ''id:設定模組ID 請務必對該變數傳入值（傳入值為已經開啟通道模組的ID）  
    ''MC:表示所要設定的模組設定資訊
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_VerifyPassWord")> _
    Public Function E5K_VerifyPassWord(ByVal id As Short, ByVal PassWord As String, ByVal length As Short) As Short
    End Function
    ''id:設定模組ID 請務必對該變數傳入值（傳入值為已經開啟通道模組的ID）  
    ''PassWord:設定寫密碼
    ''length:表示所設定的密碼長度 本模組固定設定為5（此變數用在DLL內部，USER不須設定）
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ChangePassWord")> _
    Public Function E5K_ChangePassWord(ByVal id As Short, ByVal OldPassword As String, ByVal Oldlength As Short, ByVal NewPassword As String, ByVal Newlength As Short) As Short
    End Function
    ''此函數用來設定密碼 
    ''id
    ''該通道所使用的ID   Oldpassword
    ''原先的密碼值   Oldlength
    ''原始密碼值大小，模組密碼值恆定為5   Newpassword
    ''新的密碼值  Newlength
    ''新密碼值大小，模組密碼值恆定為5


    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_SearchModules")> _
    Public Function E5K_SearchModules(<[In](), Out()> ByVal pd As E5K_DEVICE_INFO, ByVal interface_type As Short) As Short
    End Function
    ''pd:用來搜尋模組
    ''interface_type:搜尋時所使用的通道類型
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_GetLastErrorCode")> _
    Public Function E5K_GetLastErrorCode() As Short
    End Function
    ''獲取系統錯誤碼
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_GetErrorDescription")> _
    Public Function E5K_GetErrorDescription(ByVal Errocde As Short, <[In](), Out()> ByVal Errstr As StringBuilder) As Short
    End Function
    ''Errocode該變數表示錯誤碼，
    ''Errstr表示該錯誤碼所代表的錯誤字串，其最大資料長度不超過64
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_SetRXTimeOutOption")> _
    Public Function E5K_SetRXTimeOutOption(ByVal Timeout As Integer, ByVal chrtimeout As Integer) As Short
    End Function
    ''設定接收逾時時間
    ''TimeOut:整體逾時時間
    ''chrtimeout:字元逾時時間

    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_StartAlarmInterrupt")> _
    Public Function E5K_StartAlarmInterrupt(ByVal id As Short, ByVal userIntServiceRoutine As Integer, <[In](), Out()> ByVal a As ALARM_INTERRUPT_INFO) As Short
    End Function
    ''userIntServiceRoutine:使用者自定義的函數，該函數作為中斷服務常式（ISR）負責對從DLL中斷服務程式（ISR）所傳入的警訊資料進行處理
    ''該函數位址的傳入採用C函數指標的方式，詳情參見USER範例程式
    ''該函數的傳入參數為一個結構體，該結構體的定義為ALARM_INTERRUPT_INFO（參見User變數）
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_StopAlarmInterrupt")> _
    Public Function E5K_StopAlarmInterrupt(ByVal id As Short) As Short
    End Function
    ''' <summary>
    ''' Intinfo is filled in place the same way. The instance should come from New, because that
    ''' constructor sizes szIP to the four bytes that its SizeConst declares.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ReadAlarmInterruptData")> _
    Public Function E5K_ReadAlarmInterruptData(ByVal id As Short, <[In](), Out()> ByVal Intinfo As ALARM_INTERRUPT_INFO) As Short
    End Function

    ''' <summary>
    ''' The routine's address is passed as a plain Integer, and the STREAM_INTERRUPT_INFO instance s
    ''' is marshalled In/Out like the alarm record. E5K_StopStreamInterrupt needs only the module
    ''' id.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_StartStreamInterrupt")> _
    Public Function E5K_StartStreamInterrupt(ByVal id As Short, ByVal userIntServiceRoutine As Integer, <[In](), Out()> ByVal s As STREAM_INTERRUPT_INFO) As Short
    End Function
    ''userIntServiceRoutine:使用者自定義的函數，該函數作為中斷服務常式（ISR）負責對從DLL中斷服務程式（ISR）所傳入的串流資料進行處理
    ''該函數位址的傳入採用C函數指標的方式，詳情參見USER範例程式
    ''該函數的傳入參數為一個結構體，該結構體的定義為STREAM_INTERRUPT_INFO（參見User變數）
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_StopStreamInterrupt")> _
    Public Function E5K_StopStreamInterrupt(ByVal id As Short) As Short
    End Function
    ''' <summary>
    ''' asccmd goes out as null-terminated ANSI text, and the reply comes back in the StringBuilder.
    ''' The StringBuilder's capacity sets the size of the buffer the marshaller hands over, so
    ''' rxbuffersize should not exceed it; for example, New StringBuilder(128) pairs with an
    ''' rxbuffersize of 128.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_SendASCRequestAndWaitResponse")> _
    Public Function E5K_SendASCRequestAndWaitResponse(ByVal id As Short, ByVal asccmd As String, <[In](), Out()> ByVal response As StringBuilder, ByVal rxbuffersize As Short) As Short
    End Function

    ''' <summary>
    ''' xData is ByRef Byte, so only an address crosses. Passing the first element of a byte array
    ''' gives the native side the start of that array, and xLen gives the count. The checksum comes
    ''' back through crc, a ByRef Short.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_GetCRC")> _
    Public Function E5K_GetCRC(ByRef xData As Byte, ByVal xLen As Short, ByRef crc As Short) As Short
    End Function
    ''通用函數，為自主開發的寫入寫出模式
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_WriteModBusDiscrete")> _
    Public Function E5K_WriteModBusDiscrete(ByVal id As Short, ByVal startaddr As Short, ByVal counts As Short, ByRef Discrete As Byte) As Short
    End Function
    ''為通用函數，寫入到 DC 或線圈。
    ''id:設定模組ID 請務必對該變數傳入值（傳入值為已經開啟通道模組的ID）  
    ''startaddr:起始的rigster的addr
    ''counts:需要寫入的數值
    ''Discrete:需寫入緩衝區的地址
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_WriteModBusRegister")> _
    Public Function E5K_WriteModBusRegister(ByVal id As Short, ByVal startaddr As Short, ByVal counts As Short, ByRef regs As Short) As Short
    End Function
    ''為通用函數，寫入到 IR 或 HR
    ''id:設定模組ID 請務必對該變數傳入值（傳入值為已經開啟通道模組的ID）  
    ''startaddr:起始的rigster的addr
    ''counts:需要寫入的數值
    ''regs:需寫入緩衝區的地址
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ReadModBusRegister")> _
    Public Function E5K_ReadModBusRegister(ByVal id As Short, ByVal startaddr As Short, ByVal counts As Short, ByRef regs As Short) As Short
    End Function
    ''為通用函數，可以讀取 IR 或 HR 的資料。
    ''id:設定模組ID 請務必對該變數傳入值（傳入值為已經開啟通道模組的ID）  
    ''startaddr:起始的rigster的addr
    ''counts:需要讀出的數值
    ''regs:需讀出存放的緩衝區的地址
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ReadModBusDiscrete")> _
    Public Function E5K_ReadModBusDiscrete(ByVal id As Short, ByVal startaddr As Short, ByVal counts As Short, ByRef Discrete As Byte) As Short
    End Function
    ''為通用函數，可以讀取 DC 或線圈。
    ''id:設定模組ID 請務必對該變數傳入值（傳入值為已經開啟通道模組的ID）  
    ''startaddr:起始的rigster的addr
    ''counts:需要讀出的數值
    ''discrete:用來存放讀取出來的數值

    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_SendHEXRequestAndWaitResponse")> _
    Public Function E5K_SendHEXRequestAndWaitResponse(ByVal id As Short, ByRef Txdata As Byte, ByVal Txlen As Short, ByRef Rxdata As Byte, ByRef Rxlen As Short, ByVal RxBufsize As Short) As Short
    End Function
    ''' <summary>
    ''' Unlike most calls here, it takes no module id. delaymsec is a Short, so the largest delay it
    ''' can express is 32767 ms.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_SetModBusResponseDelay")> _
    Public Function E5K_SetModBusResponseDelay(ByVal delaymsec As Short) As Short
    End Function
    ''' <summary>
    ''' Uses the same first-element buffer pattern as E5K_GetCRC: bData marks the start of the data,
    ''' wLen is its length as a Short (at most 32767), and the result is written to wCRC.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_CalculateCRC16")> _
    Public Function E5K_CalculateCRC16(ByRef bData As Byte, ByVal wLen As Short, ByRef wCRC As Short) As Short
    End Function

    ''' <summary>
    ''' Reads both active levels in one call through two ByRef Bytes. E5K_SetDIOActiveLevel below
    ''' takes the same pair by value, in the same DI-then-DO order.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ReadDIOActiveLevel")> _
    Public Function E5K_ReadDIOActiveLevel(ByVal id As Short, ByRef DIActiveval As Byte, ByRef DOActiveval As Byte) As Short
    End Function
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_SetDIOActiveLevel")> _
    Public Function E5K_SetDIOActiveLevel(ByVal id As Short, ByVal DIActiveval As Byte, ByVal DOActiveval As Byte) As Short
    End Function
    ''' <summary>
    ''' Config travels In/Out, so the instance passed here is also updated with whatever the native
    ''' side writes back.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_SetDIChannelConfig")> _
    Public Function E5K_SetDIChannelConfig(ByVal id As Short, ByVal chn As Short, <[In](), Out()> ByVal Config As DI_CHANNEL_CONFIG) As Short
    End Function
    ''設定DI通道
    ''chn對應通道串列編號，自0開始
    ''Config為DI_CHANNEL_CONFIG結構體的傳入參數
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ReadDIChannelConfig")> _
    Public Function E5K_ReadDIChannelConfig(ByVal id As Short, ByVal chn As Short, <[In](), Out()> ByVal Mode As DI_CHANNEL_CONFIG) As Short
    End Function
    ''' <summary>
    ''' The status fits in one 32-bit Integer, so it can report up to 32 channels; for example, a
    ''' value of 5 (binary 101) has bits 0 and 2 set.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ReadDIStatus")> _
    Public Function E5K_ReadDIStatus(ByVal id As Short, ByRef chnval As Integer) As Short
    End Function
    ''讀取DI通道
    ''Chval為指向整數的指標，每一位代表狀態
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ReadDILatch")> _
    Public Function E5K_ReadDILatch(ByVal id As Short, ByRef latch As Integer) As Short
    End Function
    ''' <summary>
    ''' Clears every latch in one call, while E5K_ClearSingleDILatch below clears only the channel
    ''' given by chan. The latches themselves are read as a 32-bit Integer by E5K_ReadDILatch.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ClearAllDILatch")> _
    Public Function E5K_ClearAllDILatch(ByVal id As Short) As Short
    End Function
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ClearSingleDILatch")> _
    Public Function E5K_ClearSingleDILatch(ByVal id As Short, ByVal chan As Short) As Short
    End Function
    ''' <summary>
    ''' Counter clearing mirrors the latch pair: one call clears all channels, and the other takes a
    ''' channel number, ch.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ClearAllDICounter")> _
    Public Function E5K_ClearAllDICounter(ByVal id As Short) As Short
    End Function
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ClearSingleDICounter")> _
    Public Function E5K_ClearSingleDICounter(ByVal id As Short, ByVal ch As Short) As Short
    End Function
    ''' <summary>
    ''' counterval is ByRef Integer with In and Out, so only the address of one Integer crosses. To
    ''' read chans counters starting at startchn, pass the first element of an Integer array with at
    ''' least chans elements; for example, startchn 2 with chans 4 needs an array of four.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ReadMultiDICounter")> _
    Public Function E5K_ReadMultiDICounter(ByVal id As Short, ByVal startchn As Short, ByVal chans As Short, <[In](), Out()> ByRef counterval As Integer) As Short
    End Function
    ''' <summary>
    ''' The DO state is sent as one 32-bit Integer for all channels at once, whereas
    ''' E5K_SetDOSingleChannel below takes one channel number and a Byte value.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_WriteDO")> _
    Public Function E5K_WriteDO(ByVal id As Short, ByVal chnval As Integer) As Short
    End Function
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_SetDOSingleChannel")> _
    Public Function E5K_SetDOSingleChannel(ByVal id As Short, ByVal chno As Short, ByVal chnval As Byte) As Short
    End Function
    ''' <summary>
    ''' Reads back the DO state in the same 32-bit Integer form that E5K_WriteDO sends. A read, then
    ''' a bit change such as 6 Or 1 giving 7, then a write changes one channel and keeps the rest.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ReadDOStatus")> _
    Public Function E5K_ReadDOStatus(ByVal id As Short, ByRef doval As Integer) As Short
    End Function
    ''' <summary>
    ''' Pulse timing is set as two Short intervals, high then low, each at most 32767.
    ''' E5K_StartDOPulse then takes a pulse count, and E5K_StopDOPulse takes only the channel.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_SetDOPulseWidth")> _
    Public Function E5K_SetDOPulseWidth(ByVal id As Short, ByVal Dochn As Short, ByVal highInterval As Short, ByVal LowInterval As Short) As Short
    End Function
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_StartDOPulse")> _
    Public Function E5K_StartDOPulse(ByVal id As Short, ByVal Dochn As Short, ByVal Pulses As Short) As Short
    End Function
    ''' <summary>
    ''' Returns the same high and low pair through ByRef Shorts, in the order that
    ''' E5K_SetDOPulseWidth accepts them.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ReadDOPulseWidth")> _
    Public Function E5K_ReadDOPulseWidth(ByVal id As Short, ByVal Dochn As Short, ByRef highInterval As Short, ByRef LowInterval As Short) As Short
    End Function
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_StopDOPulse")> _
    Public Function E5K_StopDOPulse(ByVal id As Short, ByVal Dochn As Short) As Short
    End Function
    ''' <summary>
    ''' counts is a ByRef Short, so a pulse total above 32767 cannot be represented here.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ReadDOPulseCount")> _
    Public Function E5K_ReadDOPulseCount(ByVal id As Short, ByVal Dochn As Short, ByRef counts As Short) As Short
    End Function
    ''' <summary>
    ''' The power-on DO value uses the same 32-bit Integer form as E5K_WriteDO and E5K_ReadDOStatus.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ReadDOPowerOnValue")> _
    Public Function E5K_ReadDOPowerOnValue(ByVal id As Short, ByRef Dopoweron As Integer) As Short
    End Function
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_SetDOPowerOnValue")> _
    Public Function E5K_SetDOPowerOnValue(ByVal id As Short, ByVal Dopoweron As Integer) As Short
    End Function

    ''' <summary>
    ''' Temperatures and offsets cross as 64-bit Doubles, and the single-channel offset calls below
    ''' take chno as an Integer.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ReadColdJunctionTemperature")> _
    Public Function E5K_ReadColdJunctionTemperature(ByVal id As Short, ByRef CjTemp As Double) As Short
    End Function
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ReadSingleChannelColdJunctionOffset")> _
    Public Function E5K_ReadSingleChannelColdJunctionOffset(ByVal id As Short, ByVal chno As Integer, ByRef CjOffset As Double) As Short
    End Function
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ReadColdJunctionStatus")> _
    Public Function E5K_ReadColdJunctionStatus(ByVal id As Short, ByRef Cjstatus As Byte) As Short
    End Function
    ''' <summary>
    ''' Cjstatus is a single Byte, both when it is set here and when it is read by
    ''' E5K_ReadColdJunctionStatus.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_SetColdJunction")> _
    Public Function E5K_SetColdJunction(ByVal id As Short, ByVal Cjstatus As Byte) As Short
    End Function
    ''' <summary>
    ''' Applies one offset to all channels, whereas E5K_SetSingleChannelColdJunctionOffset below
    ''' sets an offset for channel chno only.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_SetAllChannelColdJunctionOffset")> _
    Public Function E5K_SetAllChannelColdJunctionOffset(ByVal id As Short, ByVal CjOffset As Double) As Short
    End Function
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_SetSingleChannelColdJunctionOffset")> _
    Public Function E5K_SetSingleChannelColdJunctionOffset(ByVal id As Short, ByVal chno As Integer, ByVal CjOffset As Double) As Short
    End Function

    ''' <summary>
    ''' mConfig is filled In/Out. AI_CHANNEL_CONFIG holds no arrays, so an instance from its default
    ''' constructor is enough.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ReadAIChannelConfig")> _
    Public Function E5K_ReadAIChannelConfig(ByVal id As Short, ByVal chno As Integer, <[In](), Out()> ByVal mConfig As AI_CHANNEL_CONFIG) As Short
    End Function
    ''' <summary>
    ''' The whole AI_CHANNEL_CONFIG goes out, so every field counts, including the alarm settings,
    ''' limits and wUnit. Reading the current config into the same instance first with
    ''' E5K_ReadAIChannelConfig keeps the fields that are not being changed.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_SetAIChannelConfig")> _
    Public Function E5K_SetAIChannelConfig(ByVal id As Short, ByVal chno As Integer, <[In](), Out()> ByVal mConfig As AI_CHANNEL_CONFIG) As Short
    End Function
    ''' <summary>
    ''' Burn-out status comes back as a 32-bit Integer, while the burn-out setting read and written
    ''' by the next two calls is a single Byte.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ReadAIBurnOutStatus")> _
    Public Function E5K_ReadAIBurnOutStatus(ByVal id As Short, ByRef burnst As Integer) As Short
    End Function
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ReadAIBurnOut")> _
    Public Function E5K_ReadAIBurnOut(ByVal id As Short, ByRef sets As Byte) As Short
    End Function
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_SetAIBurnOut")> _
    Public Function E5K_SetAIBurnOut(ByVal id As Short, ByVal sets As Byte) As Short
    End Function
    ''' <summary>
    ''' The filter value is one of the FILTER_ codes, 0 to 3, passed as an Integer.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ReadAIModuleFilter")> _
    Public Function E5K_ReadAIModuleFilter(ByVal id As Short, ByRef filter As Integer) As Short
    End Function
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_SetAIModuleFilter")> _
    Public Function E5K_SetAIModuleFilter(ByVal id As Short, ByVal filter As Integer) As Short
    End Function
    ''' <summary>
    ''' AIEnable covers the whole module in one Integer rather than one channel per call, and
    ''' E5K_ReadAIChannelEnable returns it in the same Integer form.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_SetAIChannelEnable")> _
    Public Function E5K_SetAIChannelEnable(ByVal id As Short, ByVal AIEnable As Integer) As Short
    End Function
    ''' <summary>
    ''' Channel numbers here are Integer, and the type value is one of the AI_TYPE_ codes; for
    ''' example, 16 selects AI_TYPE_TC_K.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ReadAIChannelType")> _
    Public Function E5K_ReadAIChannelType(ByVal id As Short, ByVal AIChannel As Integer, ByRef AIType As Integer) As Short
    End Function
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_SetAIChannelType")> _
    Public Function E5K_SetAIChannelType(ByVal id As Short, ByVal AIChannel As Integer, ByVal AIType As Integer) As Short
    End Function
    ''' <summary>
    ''' The enable setting read here decides what the multi-channel reads below address, because
    ''' their startch counts enabled channels only. With only channels 2 and 5 enabled, startch 0
    ''' with counts 2 returns those two, and AItemp must be the first element of a Double array with
    ''' at least counts elements.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ReadAIChannelEnable")> _
    Public Function E5K_ReadAIChannelEnable(ByVal id As Short, ByRef AIEnable As Integer) As Short
    End Function
    ''讀取單個模組下所有使能的通道資訊
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ReadAINormalMultiChannel")> _
    Public Function E5K_ReadAINormalMultiChannel(ByVal id As Short, ByVal startch As Short, ByVal counts As Short, <[In](), Out()> ByRef AItemp As Double) As Short
    End Function
    ''id:設定模組ID 請務必對該變數傳入值（傳入值為已經開啟通道模組的ID）  
    ''startch:設定數據以使能通道對應的變數數值為起始值，而非實際模組通道的值
    ''counts:需要讀取的資訊數
    ''AItemp需要存放讀取所有指定AI通道資訊的起始陣列指標
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ReadAIMaximunMultiChannel")> _
    Public Function E5K_ReadAIMaximunMultiChannel(ByVal id As Short, ByVal startch As Short, ByVal counts As Short, <[In](), Out()> ByRef AItemp As Double) As Short
    End Function
    ''id:設定模組ID 請務必對該變數傳入值（傳入值為已經開啟通道模組的ID）  
    ''startch:設定數據以使能通道對應的變數數值為起始值，而非實際模組通道的值
    ''counts:需要讀取的資訊數
    ''AItemp需要存放讀取所有指定AI通道資訊的起始陣列指標
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ReadAIMinimunMultiChannel")> _
    Public Function E5K_ReadAIMinimunMultiChannel(ByVal id As Short, ByVal startch As Short, ByVal counts As Short, <[In](), Out()> ByRef AItemp As Double) As Short
    End Function
    ''id:設定模組ID 請務必對該變數傳入值（傳入值為已經開啟通道模組的ID）  
    ''startch:設定數據以使能通道對應的變數數值為起始值，而非實際模組通道的值
    ''counts:需要讀取的資訊數
    ''AItemp需要存放讀取所有指定AI通道資訊的起始陣列指標

    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ReadAIAlarmStatus")> _
    Public Function E5K_ReadAIAlarmStatus(ByVal id As Short, ByRef hialarm As Short, ByRef loalarm As Short) As Short
    End Function
    ''讀取單個通道警訊值
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ResetAIMaximun")> _
    Public Function E5K_ResetAIMaximun(ByVal id As Short, ByVal restopt As Short) As Short
    End Function
    ''' <summary>
    ''' The resets for minimum, high alarm and low alarm follow the same id-plus-option shape as
    ''' E5K_ResetAIMaximun.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ResetAIMinimun")> _
    Public Function E5K_ResetAIMinimun(ByVal id As Short, ByVal resetopts As Short) As Short
    End Function
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ResetAIHighAlarm")> _
    Public Function E5K_ResetAIHighAlarm(ByVal id As Short, ByVal restopt As Short) As Short
    End Function
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ResetAILowAlarm")> _
    Public Function E5K_ResetAILowAlarm(ByVal id As Short, ByVal restopt As Integer) As Short
    End Function
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_CalibrateAIZeroSpan")> _
    Public Function E5K_CalibrateAIZeroSpan(ByVal id As Short, ByVal zeroch As Integer, ByVal adtype As Byte) As Short
    End Function
    ''' <summary>
    ''' The averaging state is read through a ByRef Short and set by value with
    ''' E5K_SetAIChannelAverage below.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ReadAIChannelAverage")> _
    Public Function E5K_ReadAIChannelAverage(ByVal id As Short, ByRef avgstate As Short) As Short
    End Function
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_SetAIChannelAverage")> _
    Public Function E5K_SetAIChannelAverage(ByVal id As Short, ByVal avgopt As Short) As Short
    End Function

    ''' <summary>
    ''' mdata is a ByRef Byte with In and Out, so the first element of a byte array marks the start
    ''' of the data. mlen, a Short, gives its length, at most 32767 per call, and sock identifies
    ''' the connection as an Integer.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_TCPSendData")> _
    Public Function E5K_TCPSendData(ByVal sock As Integer, <[In](), Out()> ByRef mdata As Byte, ByVal mlen As Short) As Short
    End Function
    ''' <summary>
    ''' Receives into the same kind of buffer, which must hold at least mlen bytes because the
    ''' native side gets only its start address.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_TCPRecvData")> _
    Public Function E5K_TCPRecvData(ByVal sock As Integer, <[In](), Out()> ByRef mdata As Byte, ByVal mlen As Short) As Short
    End Function
    ''' <summary>
    ''' Timeout is a Short, so it cannot exceed 32767.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_TCPPing")> _
    Public Function E5K_TCPPing(ByVal zIP As String, ByVal Timeout As Short) As Short
    End Function
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_TCPAllDisconnect")> _
    Public Function E5K_TCPAllDisconnect() As Short
    End Function
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_TCPDisconnect")> _
    Public Function E5K_TCPDisconnect(ByVal sock As Short) As Short
    End Function
    ''' <summary>
    ''' Takes the IP as text and the port plus three timeouts as Shorts. E5K_TCPAllDisconnect above
    ''' takes no arguments, while E5K_TCPDisconnect takes a single socket value.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_TCPConnect")> _
    Public Function E5K_TCPConnect(ByVal zIP As String, ByVal port As Short, ByVal ctimeout As Short, ByVal ttimeout As Short, ByVal rtimeout As Short) As Short
    End Function


    ''' <summary>
    ''' Serial reads and writes also use the first-element buffer pattern: pBuf marks the start of a
    ''' byte array, and buflen, a Short, gives how many bytes it can hold.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="COMM_ReadASCII")> _
    Public Function COMM_ReadASCII(ByVal ComPortNumber As Short, ByRef pBuf As Byte, ByVal buflen As Short) As Short
    End Function
    ''讀取ASCII COM的接收資料
    ''ComPortNumber: COM 的通道標號
    ''Pbuf:用來存放接收資料的緩衝區
    ''buflen:所需要的緩衝區大小
    <DllImport("E5KDAQ.dll", EntryPoint:="COMM_Read")> _
    Public Function COMM_Read(ByVal ComPortNumber As Short, ByRef pBuf As Byte, ByVal buflen As Short) As Short
    End Function
    ''' <summary>
    ''' BaudRate is an Integer here, while the two timeouts are Shorts capped at 32767.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="COMM_Open")> _
    Public Function COMM_Open(ByVal ComPortNumber As Short, ByVal BaudRate As Integer, ByVal Timeout As Short, ByVal rxTimeout As Short) As Short
    End Function
    <DllImport("E5KDAQ.dll", EntryPoint:="COMM_ClearRX")> _
    Public Function COMM_ClearRX(ByVal ComPortNumber As Short) As Short
    End Function
    <DllImport("E5KDAQ.dll", EntryPoint:="COMM_SetRxTimeOutInterval")> _
    Public Function COMM_SetRxTimeOutInterval(ByVal ComPortNumber As Short, ByVal ReadTimeout As Short) As Short
    End Function
    <DllImport("E5KDAQ.dll", EntryPoint:="COMM_Write")> _
    Public Function COMM_Write(ByVal ComPortNumber As Short, ByRef pBuf As Byte, ByVal buflen As Short) As Short
    End Function
    <DllImport("E5KDAQ.dll", EntryPoint:="COMM_Close")> _
    Public Function COMM_Close(ByVal ComPortNumber As Short) As Short
    End Function
    ''' <summary>
    ''' Passing USE_DEFAULT_CHARELAPSETIME, which is 0, leaves the timing to the library's built-in
    ''' value.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="COMM_SetRxCharElapseTime")> _
    Public Function COMM_SetRxCharElapseTime(ByVal ComPortNumber As Short, ByVal RxCharElaspeTime As Short) As Short
    End Function
    ''' <summary>
    ''' Filename goes out as null-terminated ANSI text. COMM_FileRead and COMM_FileClose take no
    ''' file handle, so they work on whatever this call opened.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="COMM_FileOpen")> _
    Public Function COMM_FileOpen(ByVal Filename As String) As Short
    End Function
    <DllImport("E5KDAQ.dll", EntryPoint:="COMM_FileClose")> _
    Public Function COMM_FileClose() As Short
    End Function
    ''' <summary>
    ''' offset and ReadLen are Shorts, so neither can go past 32767, and BUF uses the first-element
    ''' buffer pattern.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="COMM_FileRead")> _
    Public Function COMM_FileRead(ByRef BUF As Byte, ByVal offset As Short, ByVal ReadLen As Short) As Short
    End Function

    ''' <summary>
    ''' Like the COMM_File calls, the PGM calls carry no handle, so any state between E5K_PGM_Open,
    ''' E5K_PGM_PgmFlash and E5K_PGM_Close is held inside the library.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_PGM_Close")> _
    Public Function E5K_PGM_Close() As Short
    End Function
    ''' <summary>
    ''' BUF uses the first-element buffer pattern, and FlashKoffset and Ksize are both Shorts.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_PGM_PgmFlash")> _
    Public Function E5K_PGM_PgmFlash(ByRef BUF As Byte, ByVal FlashKoffset As Short, ByVal Ksize As Short) As Short
    End Function
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_PGM_Open")> _
    Public Function E5K_PGM_Open() As Short
    End Function

    ''' <summary>
    ''' The coefficient is a Short. It is written by value here and read back through a ByRef Short
    ''' by the next call, each with a Byte Regtype.
    ''' </summary>
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_WriteAICalibrationCoefficient")> _
    Public Function E5K_WriteAICalibrationCoefficient(ByVal id As Short, ByVal Coefficient As Short, ByVal Regtype As Byte) As Short
    End Function
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_ReadAICalibrationCoefficient")> _
    Public Function E5K_ReadAICalibrationCoefficient(ByVal id As Short, ByRef Coefficient As Short, ByVal Regtype As Byte) As Short
    End Function


    '' Test 作為測試用
    <DllImport("E5KDAQ.dll", EntryPoint:="E5K_Test")> _
    Public Function E5K_Test(ByVal a As Short, <[In](), Out()> ByVal mio As ALARM_INTERRUPT_INFO) As Short
    End Function

#End Region

#Region "Structures"

    ''' <summary>
    ''' Sequential layout keeps the fields in declaration order with default padding. The native
    ''' record therefore places szID at offset 0, the four szIP bytes at 2 to 5, wIntType at 6,
    ''' wChno at 8 and wStatus at 10, then four padding bytes so that the Double fAddata starts at
    ''' 16, for 24 bytes in all.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Public Class ALARM_INTERRUPT_INFO
        Public szID As Short     ''表示從哪一個模組接收到該警訊資料
        ''' <summary>
        ''' ByValArray with SizeConst 4 copies the bytes inline inside the record rather than as a
        ''' pointer, so the managed array must have exactly four elements when it is marshalled.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> _
        Public szIP() As Byte  ''表示從哪一個IP發出的警訊
        Public wIntType As Short  ''該變數用在DLL中，表示中斷型別。值只為1
        Public wChno As Short  ''表示產生中斷的通道編號
        Public wStatus As Short  ''表示所產生的中斷訊息
        Public fAddata As Double ''表示所輸入的類比資料數值

        ''' <summary>
        ''' New Byte(3) gives an upper bound of 3, so four elements with indices 0 to 3, matching
        ''' SizeConst; without this constructor, szIP would be Nothing.
        ''' </summary>
        Public Sub New()
            szIP = New Byte(3) {}
        End Sub
    End Class

    ''' <summary>
    ''' Every array here is embedded inline in the native record, and each array's length must equal
    ''' its SizeConst for marshalling to succeed, so the record has a fixed size.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Public Class STREAM_INTERRUPT_INFO
        Public wszID As Short     ''表示從哪一個模組接收到該警訊資料
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> _
        Public szIP() As Byte  ''表示從哪一個IP發出的警訊
        Public dwDi As Integer    ''DI 值
        Public dwDiLatch As Integer   ''DI Latch 值
        ''' <summary>
        ''' 32 Shorts take 64 bytes inline. These are 16-bit, while E5K_ReadMultiDICounter reads
        ''' counters as 32-bit Integers.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=32)> _
        Public dwDiCount() As Short   ''DI Counter 值
        Public dwDo As Integer   ''DO值
        ''' <summary>
        ''' 17 Doubles take 136 bytes, one slot more than the 16-entry max, min and AO arrays.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=17)> _
        Public fAiNorValue() As Double ''目前 AI0--AI7 與CJC通道的值
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=16)> _
        Public fAiMaxValue() As Double   ''最大 AI0--AI7 通道的值
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=16)> _
        Public fAiMinValue() As Double  ''最小 AI0--AI7 通道的值
        Public wAiHighAlarmstatus As Short       ''Bit0 ~ Bit7代表的是 AI0 ~ AI7 的警訊，1 代表 Alarm
        Public wAiLowAlarmstatus As Short   ''Bit0 ~ Bit7代表的是 AI0 ~ AI7 的警訊，0 代表 Alarm
        Public wAiBurnOut As Short ''Bit 0~Bit3 代表的是 AI0 ~ AI7 的Burn Out status。
        Public fCJCTemperature As Double ''CJC 值
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=16)> _
        Public fAoValue() As Double ''目前AO0--AO7 通道的值
        ''' <summary>
        ''' Each bound is SizeConst minus one because VB array sizes are given as upper indices: 3,
        ''' 31, 16, 15, 15 and 15 yield 4, 32, 17, 16, 16 and 16 elements, as the layout declares.
        ''' </summary>
        Public Sub New()
            szIP = New Byte(3) {}
            dwDiCount = New Short(31) {}
            fAiNorValue = New Double(16) {}
            fAiMaxValue = New Double(15) {}
            fAiMinValue = New Double(15) {}
            fAoValue = New Double(15) {}
        End Sub
    End Class

    ''' <summary>
    ''' Holds no arrays, so the default constructor is enough, and E5K_SearchModules fills one
    ''' instance In/Out.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Public Class E5K_DEVICE_INFO
        Public dev_id As Short   ''該變數用在DLL中，表示所檢測到的模組ID
        Public dev_name As Short ''該變數用在DLL中，表示所尋找的通道介面
        ''' <summary>
        ''' ByValTStr embeds a 20-character buffer and keeps at most 19 characters plus the null
        ''' terminator, which leaves room for a dotted quad of up to 15 characters.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=20)> _
        Public dev_ip As String  ''該變數用在DLL中，在選擇USER搜尋所有連結到內部網路的模組，則該變數表示所對應的內部網路的IP位址
    End Class

    ''該結構體用來讀取模組所有的設定
    <StructLayout(LayoutKind.Sequential)> _
    Public Class MODULE_CONFIG
        ''' <summary>
        ''' E5K_SetModuleConfig sends the whole record, so every field below goes out, including
        ''' ones the caller did not touch. Reading into an instance with E5K_ReadModuleConfig and
        ''' changing only the wanted fields before setting keeps the rest as they were. bmac is six
        ''' bytes, the length of a MAC address.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=6)> _
        Public bmac() As Byte ''表示模組的MAC位址
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> _
        Public bmask() As Byte ''表示模組的網路遮罩
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> _
        Public bIP() As Byte ''表示模組的IP位址
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> _
        Public bgate() As Byte ''表示模組的閘道地址
        Public bmodule_id As Byte ''表示模組的ID號
        ''' <summary>
        ''' ByValTStr keeps at most 7 characters of the name, and 31 of the description below,
        ''' because one slot in each goes to the null terminator; longer text is cut off.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=8)> _
        Public bmodule_name As String ''表示模組的別名
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> _
        Public bmodule_desc As String ''表示模組的描述
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> _
        Public balarm_ip0() As Byte ''表示模組的警訊IP_0位址
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> _
        Public balarm_ip1() As Byte ''表示模組的警訊IP_1位址
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> _
        Public balarm_ip2() As Byte ''表示模組的警訊IP_2位址
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> _
        Public balarm_ip3() As Byte ''表示模組的警訊IP_3位址
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> _
        Public bevent_trigger() As Byte ''表示模組當IP_0     IP_3中有與其定義IP無法連結時產生字串軟體中斷
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> _
        Public bstream_ip0() As Byte ''表示模組的串流資料送至IP_0，該IP_0為軟體中所定義的IP_0
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> _
        Public bstream_ip1() As Byte ''表示模組的串流資料送至IP_1，該IP_1為軟體中所定義的IP_1
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> _
        Public bstream_ip2() As Byte ''表示模組的串流資料送至IP_2，該IP_2為軟體中所定義的IP_2
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> _
        Public bstream_ip3() As Byte ''表示模組的串流資料送至IP_3，該IP_3為軟體中所定義的IP_3
        ''' <summary>
        ''' Four entries, one for each of bstream_ip0 to bstream_ip3.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> _
        Public bstream_active() As Byte ''值為0表示該IPx不使能，值為真表示使能
        ''' <summary>
        ''' An Integer in milliseconds, so a value of 500 means one transmission every half second.
        ''' </summary>
        Public dwstream_time_interval As Integer ''表示模組的資料傳送間隔時間，單位為ms
        ''' <summary>
        ''' Declared as a Byte, so it can hold only 0 to 255; the value stored here is not the rate
        ''' in bits per second, since 38400 does not fit in a Byte.
        ''' </summary>
        Public bbaudrate As Byte   ''該變數表示模組的波特率，所允許的設定範圍為38400~921600。
        Public wMiscOption As Short ''該變數表示模組的其他功能數值，例如AI積分時間，允許的時間為60HZ/50HZ
        Public wOption As Short    ''該變數表示作為基於V330GE管理工具的使用
        ''' <summary>
        ''' Keeps up to 37 characters plus the terminator.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=38)> _
        Public sversion As String   ''該變數表示模組的版本訊息
        ''' <summary>
        ''' Allocates all fourteen byte arrays at their SizeConst lengths: six bytes for bmac and
        ''' four for each of the others. The three ByValTStr strings start as Nothing.
        ''' </summary>
        Public Sub New()
            bmac = New Byte(5) {}
            bmask = New Byte(3) {}
            bIP = New Byte(3) {}
            bgate = New Byte(3) {}
            balarm_ip0 = New Byte(3) {}
            balarm_ip1 = New Byte(3) {}
            balarm_ip2 = New Byte(3) {}
            balarm_ip3 = New Byte(3) {}
            bevent_trigger = New Byte(3) {}
            bstream_ip0 = New Byte(3) {}
            bstream_ip1 = New Byte(3) {}
            bstream_ip2 = New Byte(3) {}
            bstream_ip3 = New Byte(3) {}
            bstream_active = New Byte(3) {}
        End Sub
    End Class

    ''' <summary>
    ''' Holds no arrays, so it needs no constructor, and one instance serves both
    ''' E5K_ReadAIChannelConfig and E5K_SetAIChannelConfig.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Public Class AI_CHANNEL_CONFIG
        ''' <summary>
        ''' Takes the AI_TYPE_ codes declared at the top, 7 to 45, all of which fit in a Short.
        ''' </summary>
        Public wType As Short  ''表示所選擇的Sensor的型別
        ''' <summary>
        ''' By default, a Boolean in a sequential structure is marshalled as a 4-byte Win32 BOOL, so
        ''' it occupies four bytes in the native record, not one.
        ''' </summary>
        Public bActive As Boolean     ''表示該通道所使能的狀態 true表示使能 false表示不使能  
        Public wInaverage As Short  ''該變數用來設定是否使能平均數濾波器 0表示不使能濾波器  
        Public wHiAlarmMode As Short ''該變數用來設定高位警示是否使能，該功能實際就是設定對應於警示的狀態是否亮
        Public wLoAlarmMode As Short ''該變數用來設定低位警示是否使能，該功能實際就是設定對應於警示的狀態是否亮
        Public wHiAlarmDo As Short  ''該變數用來設定高位警示後的輸出通道 
        Public wLoAlarmDo As Short  ''該變數用來設定低位警示後的輸出通道
        Public fHighLimit As Double ''該變數用來設定高位警示的數值
        Public fLowLimit As Double ''該變數用來設定低位警示的數值
        ''' <summary>
        ''' Only 3 characters of unit text survive, because the fourth slot holds the null
        ''' terminator.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=4)> _
        Public wUnit As String ''該變數用來設定警示所要顯示的單位
    End Class

    ''該結構體為DI通道設定
    <StructLayout(LayoutKind.Sequential)> _
    Public Class DI_CHANNEL_CONFIG
        Public wType As Short ''表示DI通道的模式，有兩種:電位模式與乾接模式
        Public wIntstatus As Short ''表示該通道的中斷狀態，有兩種狀態:只升模式；只降模式。
        ''' <summary>
        ''' Declared as Integer rather than Short because the upper limit, 65535, exceeds a Short's
        ''' maximum of 32767.
        ''' </summary>
        Public wDi_debounce_timeinterval As Integer  ''表示DI debounce時間，該時間設定範圍為0-65535
    End Class

    ''該結構體為DO脈波設定
    <StructLayout(LayoutKind.Sequential)> _
    Public Class DO_CHANNEL_CONFIG
        ''' <summary>
        ''' The field order is low then high, the reverse of the highInterval, LowInterval argument
        ''' order of E5K_SetDOPulseWidth, so values copied between them have to be swapped.
        ''' </summary>
        Public wDo_low_wd As Integer   ''表示低電平維持時間所要設定的參數
        Public wDo_high_wd As Integer  ''表示高電平維持時間所要設定的參數
    End Class

    ''該變數用來定義模組通道的訊息
    <StructLayout(LayoutKind.Sequential)> _
    Public Class MODULE_IOCHANNELS
        ''' <summary>
        ''' The device name keeps up to 9 characters.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=10)> _
        Public cdevname As String  ''表示模組名稱
        ''' <summary>
        ''' 16 slots leave room for 15 characters, exactly the length of the longest dotted quad,
        ''' 255.255.255.255.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> _
        Public cIPaddress As String  ''表示模組的IP位址
        Public wAIChns As Short         ''表示模組AI類比輸入通道數
        Public wAOChns As Short         ''表示模組的AO類比輸出通道數
        Public wDIChns As Short         ''表示模組的DI數字輸入通道數
        Public wDOChns As Short         ''表示模組的DO數字輸出通道數
    End Class

#End Region

End Module
