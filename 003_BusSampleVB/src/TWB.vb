' Declares the native TWB.dll functions for Visual Basic callers, together with the structures,
' flag enums and constants their arguments use. A session begins with TWB_Open, TWB_OpenByAddress
' or TWB_Listen followed by TWB_Accept. Each of these writes a device handle through its ByRef
' phDev argument, and most other calls take that handle as hDev until TWB_Close or TWB_CloseAll.
' The functions return a plain Integer status, whose values are named in TW_STATUS with TW_OK as
' zero. Option Strict Off lets callers pass Integers where enum parameters are declared, and lets
' the Double expressions among the constants convert to Integer.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices

Module TWB

    '*****************************************************************
    '* TWB.DLLという名前でdllを作ったとき
    '* 呼び名は TWB.dll
    '* 宣言名は TWB
    '* アクセスしたい関数名は TWB_XXX
    '*****************************************************************

#Region "*** 構造体 ***"

    ''' <summary>
    ''' Has no StructLayout attribute, so it uses the default sequential layout of VB structures: 4
    ''' + 2 + 2 + 8 = 16 bytes. Data4 is an inline 8-byte array, and ReDim Data4(7) gives it exactly
    ''' those 8 elements.
    ''' </summary>
    Public Structure TWB_UUID
        Dim Data1 As Integer
        Dim Data2 As Short
        Dim Data3 As Short
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=8)> Dim Data4() As Byte
    End Structure

    ''' <summary>
    ''' With Pack 4, no field is aligned beyond 4 bytes. The size is 5 × 4 + 3 × 16 + 8 = 76 bytes
    ''' with 4-byte IntPtr, and 84 bytes with 8-byte IntPtr, since the two IntPtr fields grow by 4
    ''' each.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=4, CharSet:=CharSet.Ansi)> Public Structure TWB_HW_EVENT
        Dim hRecvWindow As IntPtr
        Dim idRecvThread As Integer
        Dim lpRsv As IntPtr
        Dim Message As Integer
        Dim EventBits As Integer
        ''' <summary>
        ''' These four arrays are stored inline with exactly 4 elements each, so they must exist
        ''' with that length before the structure is marshaled.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SIZECONST:=4)> Public PCCnt() As Integer
        <MarshalAs(UnmanagedType.ByValArray, SIZECONST:=4)> Public PCCmp() As Integer
        <MarshalAs(UnmanagedType.ByValArray, SIZECONST:=4)> Public ADVal() As Integer
        <MarshalAs(UnmanagedType.ByValArray, SIZECONST:=4)> Public ADCmp() As Short

        ''' <summary>
        ''' A new structure starts with all four arrays set to Nothing. ReDim x(3) creates indexes 0
        ''' to 3, which is the 4 elements that SizeConst 4 requires. Call this before passing the
        ''' structure to TWB_SetHwEvent.
        ''' </summary>
        Public Sub Initialize()
            ReDim PCCnt(3)
            ReDim PCCmp(3)
            ReDim ADVal(3)
            ReDim ADCmp(3)
        End Sub
    End Structure

    ''' <summary>
    ''' Filled by TWB_ATFGetInfo. The offsets are 0 and 4 for the versions, 8 and 40 for the two
    ''' 32-byte strings, 72 to 84 for the four Integers, and 88 and 90 for the two Shorts.
    ''' MainAddress therefore lands at 92, giving a 96-byte total.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=4, CharSet:=CharSet.Ansi)> Public Structure TWB_ATF_INFO
        Dim FormatVer As Integer
        Dim FirmwareVer As Integer
        ''' <summary>
        ''' ByValTStr with the Ansi charset reserves a fixed 32-byte buffer inline. It holds at most
        ''' 31 characters plus the terminator, and longer text is cut off.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> Dim Description As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> Dim Manufacture As String
        Dim ProgramVer As Integer
        Dim AddressTop As Integer
        Dim AddressBottom As Integer
        Dim CommandAddress As Integer
        Dim EncryptMode As Short
        Dim wRsv As Short
        Dim MainAddress As Integer
    End Structure

    ''' <summary>
    ''' Filled by TWB_ReadPI. Empty and wRsv take 2 bytes each, so ID starts at offset 4. Then 16
    ''' bytes for ID, 4 for Number, 32 + 32 for the strings and 40 for Reserve give 128 bytes in
    ''' all.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=4, CharSet:=CharSet.Ansi)> Public Structure TWB_PRODUCT_INFO
        Dim Empty As Short
        Dim wRsv As Short
        Dim ID As TWB_UUID
        Dim Number As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> Dim Description As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> Dim Manufacture As String
        ''' <summary>
        ''' Reserve occupies 40 bytes inline, and ReDim Reserve(39) gives the matching 40 elements.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SIZECONST:=40)> Dim Reserve() As Byte
    End Structure

#End Region

#Region "*** ステータスコード ***"

    ''' <summary>
    ''' The declared functions return Integer rather than this enum, so results are compared with
    ''' these values as Integers. Codes 0 to 18 and the &amp;HFFF000x group are positive; for
    ''' example, TW_TIMEOUT is 268369921.
    ''' </summary>
    Public Enum TW_STATUS
        TW_OK = 0
        TW_INVALID_HANDLE = 1
        TW_DEVICE_NOT_FOUND = 2
        TW_DEVICE_NOT_OPENED = 3
        TW_IO_ERROR = 4
        TW_INSUFFICIENT_RESOURCES = 5
        TW_INVALID_PARAMETER = 6
        TW_INVALID_BAUD_RATE = 7
        TW_DEVICE_NOT_OPENED_FOR_ERASE = 8
        TW_DEVICE_NOT_OPENED_FOR_WRITE = 9
        TW_FAILED_TO_WRITE_DEVICE = 10
        TW_EEPROM_READ_FAILE = 11
        TW_EEPROM_WRITE_FAILED = 12
        TW_EEPROM_ERASE_FAILED = 13
        TW_EEPROM_NOT_PRESENT = 14
        TW_EEPROM_NOT_PROGRAMMED = 15
        TW_INVALID_ARGS = 16
        TW_NOT_SUPPORTED = 17
        TW_OTHER_ERROR = 18
        TW_TIMEOUT = &HFFF0001
        TW_FILE_ERROR = &HFFF0002
        TW_MEMORY_ERROR = &HFFF0003
        TW_DATA_NOT_FOUND = &HFFF0004
        TW_SOCKET_ERROR = &HFFF0005
        TW_ACCESS_DENIED = &HFFF0006
        TW_NOT_SUPPORTED_MODE = &HFFF0007
        TW_FLASH_MODE_DEVICE = &HFFF0008
        ''' <summary>
        ''' An eight-digit hex literal that sets the top bit is read by VB as a negative Integer.
        ''' This one is -65279, and TW_FLASH_ERR_CLASS is -65024. Every ATF and FLASH code here is
        ''' negative, so a test such as result &gt; 0 misses them, while result &lt;&gt; TW_OK does
        ''' not.
        ''' </summary>
        TW_ATF_ERR_FILE_VERSION = &HFFFF0101
        TW_ATF_ERR_ILLEGAL_FILE = &HFFFF0102
        TW_ATF_ERR_SERVICE_VERSION = &HFFFF0103
        TW_ATF_ERR_PASSWORD_REQUIRED = &HFFFF0104
        TW_FLASH_ERR_CLASS = &HFFFF0200
        TW_FLASH_ERR_DOWNLOAD = &HFFFF0201
        TW_FLASH_ERR_INIT = &HFFFF0202
        TW_FLASH_ERR_ERASE = &HFFFF0203
        TW_FLASH_ERR_WRITE = &HFFFF0204
        TW_FLASH_ERR_COMMAND = &HFFFF0205
        TW_FLASH_ERR_CHKSUM = &HFFFF0206
        TW_FLASH_ERR_SIZE = &HFFFF0210
        TW_FLASH_ERR_ADDRESS = &HFFFF0211
        TW_FLASH_ERR_NOT_ERASED = &HFFFF0212
    End Enum

#End Region

#Region "*** 各種パラメータ ***"

    ''' <summary>
    ''' These are bit flags combined with Or. IF_USB equals IF_USB_HS Or IF_USB_FS (&amp;H20000000
    ''' Or &amp;H80000000 = &amp;HA0000000). IF_ANY sets the whole top byte, which includes IF_LAN.
    ''' The open functions default to IF_ANY Or LIST_UPDATE, which is &amp;HFF000001.
    ''' </summary>
    Public Enum TWB_OPEN_OPT
        IF_LAN = &H40000000
        IF_USB_HS = &H20000000
        IF_USB_FS = &H80000000
        IF_USB = &HA0000000
        IF_ANY = &HFF000000
        MODE_FLASH = &H800000
        MODE_BUS16 = &H400000
        MODE_LEGACY = &H200000
        TWB_OPEN_SINGLE = &H100
        TWB_OPEN_NOSETPTR = &H200
        TWB_DO_NOT_RESET = &H400
        LIST_UPDATE = 1
    End Enum


    ''' <summary>
    ''' NO_OPTION is &amp;H3FF, the sum of the ten unit bits from PORT_DIR (&amp;H1) through DA
    ''' (&amp;H200). ALL is &amp;HFFFFFFFF (-1) and also sets the EI, SYNC_TIMER and TIMER_PRI1
    ''' bits. ALL is the default of TWB_Initialize.
    ''' </summary>
    Public Enum TWB_INIT_OPT
        PORT_DIR = &H1
        PORT_DATA = &H2
        BUS = &H4
        DMA = &H8
        TIMER = &H10
        AD = &H20
        SCI = &H40
        PC = &H80
        TCPY = &H100
        DA = &H200
        EI_IN_SCI0 = &H10000
        EI_IN_SCI1 = &H20000
        EI1_IN_PC = &H40000
        SYNC_TIMER = &H80000
        TIMER_PRI1 = &H80000000
        ALL = &HFFFFFFFF
        NO_OPTION = &H3FF
    End Enum


    ''' <summary>
    ''' Area n is bit n; for example, AREA5 is 2 ^ 5 = &amp;H20. Values can be combined with Or for
    ''' the AreaBits parameters of TWB_BusSetWait, TWB_BusEnableCS and TWB_BusSetWidth16.
    ''' </summary>
    Public Enum TWB_BUS_AREA
        AREA0 = &H1
        AREA2 = &H4
        AREA3 = &H8
        AREA5 = &H20
    End Enum


    ''' <summary>
    ''' These are single values, not flags, so only one is passed per TWB_BusSetWait call. STATE2
    ''' continues the sequence at 4.
    ''' </summary>
    Public Enum TWB_BUS_WAIT
        WAIT0 = 0
        WAIT1 = 1
        WAIT2 = 2
        WAIT3 = 3
        STATE2 = 4
    End Enum

    ''' <summary>
    ''' Has the same value as TWB_OPEN_OPT.MODE_LEGACY, but is typed for the Opt argument of
    ''' TWB_Accept, which defaults to 0.
    ''' </summary>
    Public Enum TWB_ACCEPT_OPT
        MODE_LEGACY = &H200000
    End Enum


    ''' <summary>
    ''' These are the port numbers for TWB_PortRead. POUT is &amp;HFFFFFFFF, which is -1 as an
    ''' Integer. A name shared with TWB_WPORT or TWB_RWPORT has the same value there, while P1, P2
    ''' and P5 appear only in this enum.
    ''' </summary>
    Public Enum TWB_RPORT
        P1 = &HFFFFD0
        P2 = &HFFFFD1
        P4 = &HFFFFD3
        P5 = &HFFFFD4
        PA = &HFFFFD9
        POUT = &HFFFFFFFF
        DA0 = &HFFFF9C
        DA1 = &HFFFF9D
        USER_STATUS = &HFFE7F6
    End Enum

    ''' <summary>
    ''' The subset of read ports that TWB_PortWrite accepts by name.
    ''' </summary>
    Public Enum TWB_WPORT
        P4 = &HFFFFD3
        PA = &HFFFFD9
        POUT = &HFFFFFFFF
        DA0 = &HFFFF9C
        DA1 = &HFFFF9D
        USER_STATUS = &HFFE7F6
    End Enum

    ''' <summary>
    ''' TWB_PortSetDir accepts only these two named ports, with the same values as in the read and
    ''' write enums.
    ''' </summary>
    Public Enum TWB_RWPORT
        P4 = &HFFFFD3
        PA = &HFFFFD9
    End Enum

    ''' <summary>
    ''' The bits do not follow channel order: PC0 is &amp;H10, PC1 is &amp;H20, PC2 is &amp;H2 and
    ''' PC3 is &amp;H4, so PC_ALL is &amp;H36. They differ from TWB_EVENT_PC0 through TWB_EVENT_PC3,
    ''' which use bits 0 to 3.
    ''' </summary>
    Public Enum TWB_PC_BITS
        PC0 = &H10
        PC1 = &H20
        PC2 = &H2
        PC3 = &H4
        PC0_PC1 = (PC0 Or PC1)
        PC2_PC3 = (PC2 Or PC3)
        PC_ALL = (PC0_PC1 Or PC2_PC3)
    End Enum


    ''' <summary>
    ''' A single mode value, passed to TWB_PCSetMode along with the channels chosen in TWB_PC_BITS.
    ''' </summary>
    Public Enum TWB_PC_MODE
        COUNT_SINGLE = 3
        COUNT_2PHASE = 4
        COUNT_3PHASE = 5
        COUNT_2PHASE_E = 1
        COUNT_3PHASE_E = 2
    End Enum

    ''' <summary>
    ''' One value per channel for TWB_TimerSetMode, which takes a channel index Ch rather than bits.
    ''' </summary>
    Public Enum TWB_TIMER_MODE
        DISABLE = 0
        PWM = 1
        COUNT_RISE = 2
        COUNT_FALL = 3
        COUNT_BOTH = 4
        COUNT_2PHASE = 5
    End Enum

    ''' <summary>
    ''' Timer n is bit n, so TIMER_ALL is 7. Only TWB_TimerStart, TWB_TimerStop and
    ''' TWB_TimerSetLevel take these bits; the other timer calls take an index Ch.
    ''' </summary>
    Public Enum TWB_TIMER_BITS
        TIMER0 = &H1
        TIMER1 = &H2
        TIMER2 = &H4
        TIMER_ALL = (TIMER0 Or TIMER1 Or TIMER2)
    End Enum


    ''' <summary>
    ''' The fields are combined with Or. DATA8, NOPARITY and STOP1 are all 0, so the default Mode of
    ''' DATA8 also means no parity and one stop bit. For example, DATA7 Or EVEN Or STOP2 is
    ''' &amp;H68. ODD (&amp;H30) contains the EVEN bit (&amp;H20), so parity is read by masking with
    ''' &amp;H30 and comparing the result.
    ''' </summary>
    Public Enum TWB_SCI_MODE
        DATA8 = &H0
        DATA7 = &H40
        NOPARITY = &H0
        EVEN = &H20
        ODD = &H30
        STOP1 = &H0
        STOP2 = &H8
    End Enum


    ''' <summary>
    ''' Passed unchanged as the Baud argument of TWB_SCISetMode, whose default is BAUD9600 (80).
    ''' </summary>
    Public Enum TWB_SCI_BAUD
        BAUD300 = 674
        BAUD600 = 592
        BAUD1200 = 418
        BAUD2400 = 336
        BAUD4800 = 162
        BAUD9600 = 80
        BAUD14400 = 53
        BAUD19200 = 40
        BAUD38400 = 19
    End Enum

#End Region

    '*** エラーコード ***
    Public Const TW_ATF_STATUS As Integer = -512
    Public Const TW_USER_ERR As Integer = -256

    '*** 無効なソケット ***
    Public Const TW_INVALID_SOCKET As Integer = -1

#Region "*** TWBドライバ定数 ***"

    '*****************************************************************
    '*      定数                                         (Version 1.00)
    '*****************************************************************

    '*** AP側処理を要求するイベントビット ***
    Public Const TWB_EVENT_PC0 As Integer = (2 ^ 0)
    ''' <summary>
    ''' Bits 0 to 3 are the PC events, bits 4 to 7 the AD events, and TWB_EVENT_USER is the sign
    ''' bit. Each 2 ^ n is a Double that the Integer declaration converts.
    ''' </summary>
    Public Const TWB_EVENT_PC1 As Integer = (2 ^ 1)
    Public Const TWB_EVENT_PC2 As Integer = (2 ^ 2)
    Public Const TWB_EVENT_PC3 As Integer = (2 ^ 3)
    Public Const TWB_EVENT_AD0 As Integer = (2 ^ 4)
    Public Const TWB_EVENT_AD1 As Integer = (2 ^ 5)
    Public Const TWB_EVENT_AD2 As Integer = (2 ^ 6)
    Public Const TWB_EVENT_AD3 As Integer = (2 ^ 7)
    Public Const TWB_EVENT_USER As Integer = &H80000000
    ''' <summary>
    ''' PC_ALL evaluates to &amp;HF and AD_ALL to &amp;HF0.
    ''' </summary>
    Public Const TWB_EVENT_PC_ALL As Integer = (TWB_EVENT_PC0 Or TWB_EVENT_PC1 Or TWB_EVENT_PC2 Or TWB_EVENT_PC3)
    Public Const TWB_EVENT_AD_ALL As Integer = (TWB_EVENT_AD0 Or TWB_EVENT_AD1 Or TWB_EVENT_AD2 Or TWB_EVENT_AD3)

    '*** 比較機能設定値 ***
    Public Const TWB_CMP_GE As Integer = &H7FFFFFFF
    ''' <summary>
    ''' Together with TWB_CMP_GE, these are the two Integer extremes: 2147483647 and -2147483648.
    ''' TWB_CMP_NO is 0.
    ''' </summary>
    Public Const TWB_CMP_LE As Integer = &H80000000
    Public Const TWB_CMP_NO As Integer = 0

    Public Const TWB_USER_AREA As Integer = &HFFBF200
    Public Const TWB_EB1_TOP As Integer = &H1000
    Public Const TWB_EB2_TOP As Integer = &H2000
    Public Const TWB_EB3_TOP As Integer = &H3000

#End Region


    '*************************************************
    '*            初期化／終了関数
    '*************************************************

#Region "*** 初期化/終了 ***"

    ''' <summary>
    ''' Binds to the TWB_OpenA entry point, and strings are passed as ANSI. Optional arguments are
    ''' filled in at the call site, so TWB_Open(h) passes Nothing, 0 and &amp;HFF000001, and the new
    ''' handle is written into h.
    ''' </summary>
    Declare Function TWB_Open Lib "TWB.dll" Alias "TWB_OpenA" (ByRef phDev As IntPtr, <MarshalAs(UnmanagedType.LPStr)> Optional ByVal pUuid As String = Nothing, Optional ByVal Number As Integer = 0, Optional ByVal Opt As TWB_OPEN_OPT = TWB_OPEN_OPT.IF_ANY Or TWB_OPEN_OPT.LIST_UPDATE) As Integer

    ''' <summary>
    ''' Selects the device by an ANSI address string instead of by UUID and number, and writes the
    ''' handle through phDev in the same way.
    ''' </summary>
    Declare Function TWB_OpenByAddress Lib "TWB.dll" Alias "TWB_OpenByAddressA" (ByRef phDev As IntPtr, <MarshalAs(UnmanagedType.LPStr)> Optional ByVal Address As String = Nothing, Optional ByVal Opt As TWB_OPEN_OPT = TWB_OPEN_OPT.IF_ANY Or TWB_OPEN_OPT.LIST_UPDATE) As Integer

    ''' <summary>
    ''' Releases the one handle passed in. TWB_CloseAll takes no handle.
    ''' </summary>
    Declare Function TWB_Close Lib "TWB.dll" (ByVal hDev As IntPtr) As Integer

    Declare Function TWB_CloseAll Lib "TWB.dll" () As Integer

    ''' <summary>
    ''' Writes a listen socket through pListenSocket, and the default port is 50176. That socket is
    ''' passed to TWB_Accept and later to TWB_CloseListenSocket. pLocalIP is ByRef, so any string
    ''' the DLL stores there is copied back.
    ''' </summary>
    Declare Function TWB_Listen Lib "TWB.dll" Alias "TWB_ListenA" (ByRef pListenSocket As IntPtr, Optional ByRef pLocalIP As String = Nothing, Optional ByVal PortNumber As Integer = 50176) As Integer

    Declare Function TWB_CloseListenSocket Lib "TWB.dll" (ByVal ListenSocket As IntPtr) As Integer

    ''' <summary>
    ''' Turns a socket from TWB_Listen into a device handle written to phDev. After that, the handle
    ''' is used like one from TWB_Open.
    ''' </summary>
    Declare Function TWB_Accept Lib "TWB.dll" (ByVal ListenSocket As IntPtr, ByRef phDev As IntPtr, Optional ByVal Opt As TWB_ACCEPT_OPT = 0) As Integer

    Declare Function TWB_BusSetWait Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal AreaBits As TWB_BUS_AREA, ByVal Wait As TWB_BUS_WAIT) As Integer

    ''' <summary>
    ''' nBits is a plain count, unlike the AreaBits flags taken by the neighbouring bus calls.
    ''' </summary>
    Declare Function TWB_BusEnableAddress Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal nBits As Integer) As Integer

    Declare Function TWB_BusEnableCS Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal AreaBits As TWB_BUS_AREA) As Integer

    Declare Function TWB_BusSetWidth16 Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal AreaBits As TWB_BUS_AREA) As Integer

#End Region

#Region "*** I/O関数(バイト) ***"

    ''' <summary>
    ''' Mask defaults to &amp;HFF, with all eight bits set.
    ''' </summary>
    Declare Function TWB_PortWrite Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal Port As TWB_WPORT, ByVal Data As Byte, Optional ByVal Mask As Byte = &HFF) As Integer

    Declare Function TWB_PortRead Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal Port As TWB_RPORT, ByRef pData As Byte) As Integer

    Declare Function TWB_PortSetDir Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal Port As TWB_RWPORT, ByVal Dir As Byte) As Integer

#End Region

#Region "*** I/O関数(ワード) ***"

    ''' <summary>
    ''' The word functions take Port as a plain Integer and 16-bit UInt16 data, so any port number
    ''' can be passed without an enum.
    ''' </summary>
    Declare Function TWB_PortWrite16 Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal Port As Integer, ByVal wData As UInt16) As Integer

    Declare Function TWB_PortRead16 Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal Port As Integer, ByRef pwData As UInt16) As Integer

    ''' <summary>
    ''' AsAny lets the marshaler decide at run time how to pass the Object, such as passing an array
    ''' as a pointer to its elements. If pnWritten is omitted, VB passes a temporary, and the count
    ''' is lost.
    ''' </summary>
    Declare Function TWB_Write16 Lib "TWB.dll" (ByVal hDev As IntPtr, <MarshalAs(UnmanagedType.AsAny)> ByVal pData As Object, ByVal nWord As Integer, Optional ByRef pnWritten As Integer = 0) As Integer

    ''' <summary>
    ''' The In and Out attributes make the marshaler copy the buffer filled by the DLL back into the
    ''' array passed as pData.
    ''' </summary>
    Declare Function TWB_Read16 Lib "TWB.dll" (ByVal hDev As IntPtr, <Runtime.InteropServices.InAttribute(), Runtime.InteropServices.Out()> <MarshalAs(UnmanagedType.AsAny)> ByVal pData As Object, ByVal nWord As Integer, Optional ByRef pnRead As Integer = 0) As Integer

#End Region

#Region "*** アナログ関数 ***"

    ''' <summary>
    ''' Ch is a channel index, and the reading is written through pData.
    ''' </summary>
    Declare Function TWB_ADRead Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal Ch As Integer, ByRef pData As Integer) As Integer

    ''' <summary>
    ''' Neither conversion function takes a handle. TWB_An8FromVolt receives its voltage ByRef and
    ''' returns a Byte.
    ''' </summary>
    Declare Function TWB_An16ToVolt Lib "TWB.dll" (ByVal Data As Integer, Optional ByVal Opt As Integer = 0) As Double

    Declare Function TWB_An8FromVolt Lib "TWB.dll" (ByRef pData As Double, Optional ByVal Opt As Integer = 0) As Byte

#End Region

#Region "*** パルスカウンタ関数 ***"

    Declare Function TWB_PCSetMode Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal ChBits As TWB_PC_BITS, ByVal Mode As TWB_PC_MODE) As Integer

    Declare Function TWB_PCStart Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal ChBits As TWB_PC_BITS) As Integer

    Declare Function TWB_PCStop Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal ChBits As TWB_PC_BITS) As Integer

    ''' <summary>
    ''' ChBits uses the TWB_PC_BITS layout, and the count comes back through one ByRef Integer.
    ''' </summary>
    Declare Function TWB_PCReadCnt Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal ChBits As TWB_PC_BITS, ByRef pCnt As Integer) As Integer

    Declare Function TWB_PCSetCnt Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal ChBits As TWB_PC_BITS, ByVal Cnt As Integer) As Integer

#End Region

#Region "*** タイマ関数 ***"

    Declare Function TWB_TimerSetMode Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal Ch As Integer, ByVal Mode As TWB_TIMER_MODE) As Integer

    ''' <summary>
    ''' The Double values are passed ByRef, so anything the DLL writes to them is visible to the
    ''' caller. An omitted pDuty or pPhase sends a temporary holding 0.0.
    ''' </summary>
    Declare Function TWB_TimerSetPwm Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal Ch As Integer, ByRef pFrequency As Double, Optional ByRef pDuty As Double = 0.0#, Optional ByRef pPhase As Double = 0.0#) As Integer

    ''' <summary>
    ''' Adds dClkFreq by value ahead of the same three ByRef Doubles as TWB_TimerSetPwm.
    ''' </summary>
    Declare Function TWB_TimerSetPwmExt Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal Ch As Integer, ByVal dClkFreq As Double, ByRef pFrequency As Double, Optional ByRef pDuty As Double = 0.0#, Optional ByRef pPhase As Double = 0.0#) As Integer

    Declare Function TWB_TimerStart Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal ChBits As TWB_TIMER_BITS) As Integer

    Declare Function TWB_TimerStop Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal ChBits As TWB_TIMER_BITS) As Integer

    Declare Function TWB_TimerSetLevel Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal ChBits As TWB_TIMER_BITS) As Integer

    Declare Function TWB_TimerReadStatus Lib "TWB.dll" (ByVal hDev As IntPtr, ByRef pStatus As Integer) As Integer

    ''' <summary>
    ''' Both TWB_TimerReadCnt overloads bind to one entry point. VB chooses between them by the type
    ''' of the variable passed, Short or UInt16, and both are 16 bits wide. TWB_TimerSetCnt below is
    ''' paired the same way.
    ''' </summary>
    Declare Function TWB_TimerReadCnt Lib "TWB.dll" Alias "TWB_TimerReadCnt" (ByVal hDev As IntPtr, ByVal Ch As Integer, ByRef pCnt As Short) As Integer

    Declare Function TWB_TimerReadCnt Lib "TWB.dll" Alias "TWB_TimerReadCnt" (ByVal hDev As IntPtr, ByVal Ch As Integer, ByRef pCnt As UInt16) As Integer

    Declare Function TWB_TimerSetCnt Lib "TWB.dll" Alias "TWB_TimerSetCnt" (ByVal hDev As IntPtr, ByVal Ch As Integer, ByVal Cnt As Short) As Integer

    Declare Function TWB_TimerSetCnt Lib "TWB.dll" Alias "TWB_TimerSetCnt" (ByVal hDev As IntPtr, ByVal Ch As Integer, ByVal Cnt As UInt16) As Integer

    ''' <summary>
    ''' If nPulse is omitted, the call passes -1.
    ''' </summary>
    Declare Function TWB_TimerSetNumOfPulse Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal Ch As Integer, Optional ByVal nPulse As Integer = -1) As Integer

    Declare Function TWB_TimerReadNumOfPulse Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal Ch As Integer, ByRef pnPulse As Integer) As Integer

#End Region

#Region "*** シリアル関数 ***"

    ''' <summary>
    ''' The defaults are DATA8 (0) and BAUD9600, so a call with only the handle and channel selects
    ''' 8 data bits, no parity, one stop bit and BAUD9600.
    ''' </summary>
    Declare Function TWB_SCISetMode Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal Ch As Integer, Optional ByVal Mode As TWB_SCI_MODE = TWB_SCI_MODE.DATA8, Optional ByVal Baud As TWB_SCI_BAUD = TWB_SCI_BAUD.BAUD9600) As Integer

    ''' <summary>
    ''' Both the status byte and the receive count come back through ByRef arguments.
    ''' </summary>
    Declare Function TWB_SCIReadStatus Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal Ch As Integer, ByRef pStatus As Byte, ByRef pnReceive As Integer) As Integer

    ''' <summary>
    ''' As with TWB_Read16, In and Out copy the received data back into the caller's array.
    ''' </summary>
    Declare Function TWB_SCIRead Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal Ch As Integer, <Runtime.InteropServices.InAttribute(), Runtime.InteropServices.Out()> <MarshalAs(UnmanagedType.AsAny)> ByVal pData As Object, ByVal nData As Integer, Optional ByRef pnRead As Integer = 0) As Integer

    Declare Function TWB_SCIWrite Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal Ch As Integer, <MarshalAs(UnmanagedType.AsAny)> ByVal pData As Object, ByVal nData As Integer) As Integer

    ''' <summary>
    ''' The Byte() overload passes the array's elements. The String overload passes text marshaled
    ''' as ANSI, which is the default for Declare without a charset modifier.
    ''' </summary>
    Declare Function TWB_SCISetDelimiter Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal Ch As Integer, ByVal pDelimiter As Byte(), ByVal nDelimiter As Integer) As Integer

    Declare Function TWB_SCISetDelimiter Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal Ch As Integer, ByRef pDelimiter As String, ByVal nDelimiter As Integer) As Integer

#End Region

#Region "*** フラッシュ関数 ***"

    ''' <summary>
    ''' Binds to TWB_ATFGetInfoA and fills a TWB_ATF_INFO structure from the named file.
    ''' </summary>
    Declare Function TWB_ATFGetInfo Lib "TWB.dll" Alias "TWB_ATFGetInfoA" (ByRef FileName As String, ByRef pInfo As TWB_ATF_INFO) As Integer

    ''' <summary>
    ''' A Byte() argument matches the second overload exactly and is bound there; other data goes
    ''' through the AsAny Object form. In the first form, pData and nData may be left out and
    ''' default to Nothing and 0.
    ''' </summary>
    Declare Function TWB_ATFUserCommand Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal Command As Short, Optional ByVal Param1 As Integer = 0, Optional ByVal Param2 As Integer = 0, <MarshalAs(UnmanagedType.AsAny)> Optional ByVal pData As Object = Nothing, Optional ByVal nData As Integer = 0) As Integer

    Declare Function TWB_ATFUserCommand Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal Command As Short, ByVal Param1 As Integer, ByVal Param2 As Integer, ByVal pData As Byte(), ByVal nData As Integer) As Integer

    Declare Function TWB_ATFDownload Lib "TWB.dll" Alias "TWB_ATFDownloadA" (ByVal hDev As IntPtr, <MarshalAs(UnmanagedType.LPStr)> ByVal FileName As String, <MarshalAs(UnmanagedType.LPStr)> Optional ByVal Reserve As String = Nothing) As Integer

    ''' <summary>
    ''' Overloaded in the same way as TWB_ATFUserCommand. Inc defaults to 1 and Dma to 0.
    ''' </summary>
    Declare Function TWB_PortBWrite Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal Port As Integer, <MarshalAs(UnmanagedType.AsAny)> ByVal pData As Object, ByVal nData As Integer, Optional ByVal Inc As Integer = 1, Optional ByVal Dma As Integer = 0) As Integer

    Declare Function TWB_PortBWrite Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal Port As Integer, ByVal pData As Byte(), ByVal nData As Integer, Optional ByVal Inc As Integer = 1, Optional ByVal Dma As Integer = 0) As Integer

    Declare Function TWB_PortBRead Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal Port As Integer, <Runtime.InteropServices.InAttribute(), Runtime.InteropServices.Out()> <MarshalAs(UnmanagedType.AsAny)> ByVal pData As Object, ByVal nData As Integer, Optional ByVal Inc As Integer = 1, Optional ByVal Dma As Integer = 0) As Integer

    ''' <summary>
    ''' Unlike TWB_Write16, these calls require the ByRef count arguments.
    ''' </summary>
    Declare Function TWB_Write Lib "TWB.dll" (ByVal hDev As IntPtr, <MarshalAs(UnmanagedType.AsAny)> ByVal pData As Object, ByVal nData As Integer, ByRef pWritten As Integer) As Integer

    Declare Function TWB_Read Lib "TWB.dll" (ByVal hDev As IntPtr, <Runtime.InteropServices.InAttribute(), Runtime.InteropServices.Out()> <MarshalAs(UnmanagedType.AsAny)> ByVal pData As Object, ByVal nData As Integer, ByRef pnRead As Integer) As Integer

    ''' <summary>
    ''' This overload takes the data as one ByRef UShort and the count as a UInteger, and it binds
    ''' to the same TWB_Read entry point.
    ''' </summary>
    Declare Function TWB_Read Lib "TWB.dll" (ByVal hDev As IntPtr, ByRef pData As UShort, ByVal nData As Integer, ByRef pnRead As UInteger) As Integer

    ''' <summary>
    ''' The queue count comes back through pnQueue.
    ''' </summary>
    Declare Function TWB_GetQueueStatus Lib "TWB.dll" (ByVal hDev As IntPtr, ByRef pnQueue As Integer) As Integer

    Declare Function TWB_Purge Lib "TWB.dll" (ByVal hDev As IntPtr) As Integer

#End Region

#Region "*** フラッシュライトローダ関数 ***"

    Declare Function TWB_UPFlashAttachWriter Lib "TWB.dll" (ByVal hDev As IntPtr) As Integer

    ''' <summary>
    ''' Erases by block number, while TWB_UPFlashWrite addresses by byte Address.
    ''' </summary>
    Declare Function TWB_UPFlashEraseBlk Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal Blk As Integer) As Integer

    Declare Function TWB_UPFlashWrite Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal Address As Integer, <MarshalAs(UnmanagedType.AsAny)> ByVal pData As Object, ByVal nData As Integer) As Integer

#End Region

#Region "*** フラッシュライタ関数 ***"

    Declare Function TWB_FlashEraseBlk Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal Blk As Integer) As Integer

    Declare Function TWB_FlashWrite Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal Address As Integer, <MarshalAs(UnmanagedType.AsAny)> ByVal pData As Object, ByVal nData As Integer) As Integer

    ''' <summary>
    ''' Selected when the data is a Byte() and the address is a UInteger, which lets addresses above
    ''' &amp;H7FFFFFFF be given without a negative Integer.
    ''' </summary>
    Declare Function TWB_FlashWrite Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal Address As UInteger, ByVal pData As Byte(), ByVal nData As Integer) As Integer

    ''' <summary>
    ''' In and Out copy the bytes read back into the caller's array.
    ''' </summary>
    Declare Function TWB_FlashRead Lib "TWB.dll" (ByVal hDev As IntPtr, ByVal Address As Integer, <Runtime.InteropServices.InAttribute(), Runtime.InteropServices.Out()> <MarshalAs(UnmanagedType.AsAny)> ByVal pData As Object, ByVal nData As Integer) As Integer

#End Region

#Region "*** バージョン関数 ***"

    ''' <summary>
    ''' The structure is passed ByRef, so its fields are marshaled in and back out. Its four arrays
    ''' must already hold 4 elements each, which Initialize provides.
    ''' </summary>
    Declare Function TWB_SetHwEvent Lib "TWB.dll" (ByVal hDev As IntPtr, ByRef pHwEvent As TWB_HW_EVENT) As Integer

    ''' <summary>
    ''' Opt defaults to TWB_INIT_OPT.ALL, which is -1 with every bit set.
    ''' </summary>
    Declare Function TWB_Initialize Lib "TWB.dll" (ByVal hDev As IntPtr, Optional ByVal Opt As TWB_INIT_OPT = TWB_INIT_OPT.ALL) As Integer

    Declare Function TWB_ReadVersion Lib "TWB.dll" (ByVal hDev As IntPtr, ByRef pVersion As Integer) As Integer

#End Region

#Region "*** その手の設定関数 ***"

    ''' <summary>
    ''' Both timeouts default to 5000.
    ''' </summary>
    Declare Function TWB_SetTimeouts Lib "TWB.dll" (ByVal hDev As IntPtr, Optional ByVal dwReadTimeout As Integer = 5000, Optional ByVal dwWriteTimeout As Integer = 5000) As Integer

    ''' <summary>
    ''' Takes no handle and binds to the ANSI TWB_SetPasswordA. The password defaults to Nothing.
    ''' </summary>
    Declare Function TWB_SetPassword Lib "TWB.dll" Alias "TWB_SetPasswordA" (Optional ByRef pPass As String = Nothing) As Integer

    ''' <summary>
    ''' Takes no handle, and the port defaults to 49152.
    ''' </summary>
    Declare Function TWB_SetNetworkPort Lib "TWB.dll" (Optional ByVal PortNumber As Integer = 49152) As Integer

    ''' <summary>
    ''' Returns an IntPtr, while TW_INVALID_SOCKET is declared as an Integer with the value -1.
    ''' </summary>
    Declare Function TWB_GetSocket Lib "TWB.dll" (ByVal hDev As IntPtr) As IntPtr

    ''' <summary>
    ''' Fills the 128-byte TWB_PRODUCT_INFO layout.
    ''' </summary>
    Declare Function TWB_ReadPI Lib "TWB.dll" (ByVal hDev As IntPtr, ByRef pPI As TWB_PRODUCT_INFO) As Integer

#End Region

End Module
