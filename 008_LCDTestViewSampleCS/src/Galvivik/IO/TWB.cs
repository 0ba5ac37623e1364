using System;
using System.Runtime.InteropServices;

namespace Galvivik.IO{
	/// <summary>
	/// Galvivik BASECAMP driver library
	/// i3TW.DLL はパッケージV2に対応しました。
	/// </summary>
	public class TWB {
		/// <summary>バージョント情報構造体 </summary>
		[ StructLayout(LayoutKind.Sequential, Pack=4, CharSet=CharSet.Ansi) ] 
		public struct PRODUCT_INFO{
			/// <summary>
			/// Field order, types and Pack=4 must match the native structure exactly, because
			/// ReadPI fills this block by layout and not by name.
			/// </summary>
			public short Empty;						// 0 内部使用
			public short wRsv;						// 2 
			/// <summary>
			/// UUID has no explicit StructLayout, so it uses the default sequential layout for
			/// structs: 4 + 2 + 2 + 8 bytes, 16 in all.
			/// </summary>
			public UUID ID;                         // 用 途 ID 値
			public int Number;						// 用 途 毎 にユ ーザ ー が自 由に 設 定する 番 号
			/// <summary>
			/// A ByValTStr of 32 includes the terminating null, so at most 31 ANSI characters
			/// survive marshaling and longer text is cut off.
			/// </summary>
			[MarshalAs(UnmanagedType.ByValTStr, SizeConst=32)]
			public string Description;				// 役 割 を示す 文 字 列（代表 的 なもの）
			[MarshalAs(UnmanagedType.ByValTStr, SizeConst=32)]
			public string Manufacture;				// 開 発者 を 示す文 字 列
			/// <summary>
			/// ByValArray needs a 40-byte array when this struct is marshaled to native code. As an
			/// out parameter the marshaler allocates it.
			/// </summary>
			[MarshalAs(UnmanagedType.ByValArray, SizeConst=40)]
			public byte[] Reserve;						// 内在 使 用（将来の拡張要素）
		}
		/// <summary>用途ID構造体</summary>
		public struct UUID{
			public int Data1;
			public short Data2;
			public short Data3;
			/// <summary>
			/// When a UUID is passed in, Data4 must hold exactly 8 bytes to keep the 16-byte
			/// layout.
			/// </summary>
			[MarshalAs(UnmanagedType.ByValArray, SizeConst=8)]
			public byte[] Data4;					//長 さ が 8 で固 定 の 配 列。
		}
		/// <summary>Hardware Event 構造体</summary>
		[StructLayout(LayoutKind.Sequential, Pack=4, CharSet=CharSet.Ansi)] 
		public struct HW_EVENT{
			/// <summary>
			/// IntPtr fields are 4 bytes in a 32-bit process and 8 in a 64-bit one, so the offsets
			/// of later fields depend on the process bitness. The native library must be built for
			/// the same bitness.
			/// </summary>
			public IntPtr hRecvWindow;              // 受 信ウ ィン ドウ のハ ンド ル
			public uint idRecvThread;               // 受 信ス レッ ドの ス レッ ドID（ PostThreadMessageで使 用）
			public IntPtr lpRsv;                    // 将来拡張用メンバ
			public int Message;                     // 受 信ウ ィン ドウ のメ ッセ ージ
			/// <summary>
			/// Tested with the EVENT_* constants, where PC0..PC3 are bits 0x1..0x8 and AD0..AD3 are
			/// bits 0x10..0x80. This is not the PC_BITS numbering.
			/// </summary>
			public uint EventBits;                  // 検 出イ ベ ント ビ ット
			[MarshalAs(UnmanagedType.ByValArray, SizeConst=4)]
			public int[] PCCnt;                     // PC0～PC3のカウント値
			[MarshalAs(UnmanagedType.ByValArray, SizeConst=4)]
			public int[]PCCmp;                      //EI0ｊ～EI3の検出しきい値
			[MarshalAs(UnmanagedType.ByValArray, SizeConst=4)]
			public int[] ADVal;                     //AD0～AD3のAD値
			[MarshalAs(UnmanagedType.ByValArray, SizeConst=4)]
			public short[] ADCmp;                   //AD0～AD3の検出しきい値
	
			
			/// <summary>
			/// Call this before SetHwEvent. Each ByValArray field must already hold exactly 4
			/// elements to marshal by ref, and a default-constructed struct leaves them null.
			/// </summary>
			public void Initialize(){
				PCCnt = new int[4];
				PCCmp = new int[4];
				ADVal = new int[4];
				ADCmp = new Int16[4];
			}
		}

		/// <summary>Flash書き込みタイプ構造体</summary>
		[ StructLayout(LayoutKind.Sequential, Pack=4, CharSet=CharSet.Ansi) ] 
		public struct ATF_INFO{
			public uint FormatVer;                  // 書式 バ ージ ョン
			public uint FirmwareVer;                // ファ ーム ウェ ア バ ージ ョン
			[ MarshalAs(UnmanagedType.ByValTStr, SizeConst = 32) ]
			public String Description;              // 役 割 を示す 文 字 列
			[ MarshalAs(UnmanagedType.ByValTStr, SizeConst = 32) ]
			public String Manufacture;              // 開 発者 を 示す文 字 列
			public uint ProgramVer;                 // プ ログ ラ ム のバ ージ ョン
			public uint AddressTop;                 // プ ログ ラ ム 格納 領 域の 先 頭ア ド レス
			public uint AddressBottom;              // プ ログ ラ ム 格納 領 域の 末 尾ア ド レス
			public uint CommandAddress;             // プ ログ ラ ム の 実行開 始 アド レス
			public short EncryptMode;               // 暗 号化方式（0 の場 合 は暗 号化し ない ）
			public short wRsv;                      // 内部 使 用
			public uint MainAddress;                // main() の つ いてい る 番 地（デバ ッグ 用）
		}
		// Define CONSTANT
		public const int INVALID_SOCKET = -1;

		/// <summary>
		/// Values are single bits (1, 4, 8, 32), so areas can be ORed, e.g. AREA0|AREA3 = 9.
		/// </summary>
		public enum BUS_AREA : int {AREA0 = 1, AREA2 = 4, AREA3 = 8, AREA5 = 32} ;
		/// <summary>
		/// Wait counts 0..3 are WAIT0..WAIT3. STATE2 = 4 is a separate setting and not a fifth wait
		/// count.
		/// </summary>
		public enum BUS_WAIT : int {WAIT0 = 0, WAIT1 = 1, WAIT2 = 2, WAIT3 = 3, STATE2 = 4} ;

		/// <summary>
		/// The interface selection sits in the top byte and the mode flags in lower bits, so one
		/// interface can be ORed with modes, e.g. IF_USB_HS|MODE_FLASH = 0x20800000.
		/// </summary>
		public enum OPEN_OPT : uint{
			IF_LAN               = 0x40000000,    // connect to network
			IF_USB_HS            = 0x20000000,    // connect to USB 2.0
			IF_USB_FS            = 0x80000000,    // connect to USB 1.1
			/// <summary>
			/// IF_USB = 0x80000000|0x20000000 = 0xA0000000, which accepts either USB speed.
			/// </summary>
			IF_USB               = OPEN_OPT.IF_USB_FS | OPEN_OPT.IF_USB_HS,
			/// <summary>
			/// IF_ANY sets every bit of the top byte, including the IF_LAN and both USB bits.
			/// </summary>
			IF_ANY               = 0xff000000, 
			MODE_FLASH           = 0x00800000,    // boot as flash mode
			MODE_BUS16           = 0x00400000,    // bus state type as 16 bit(for BLC6/BL8 only)
			MODE_LEGACY          = 0x00200000,    // mode for GR
			OPEN_EXCLUSIVE       = 0x00100000,    // open the device for this process only
			BACKGROUND           = 0x00080000,    // open without waiting in the foreground
			WORK_AS_FIRST        = 0x00040000,    // take the first device found
			IF_USB_BOOT_PERIOD   = 0x00020000,    // wait for a USB device while it boots
			IF_USB_NOWAIT        = 0x00010000,    // do not wait for a USB device
			DO_NOT_RESET         = 0x00000400,    // reconnect without resetting the device
			/// <summary>
			/// Per its comment, this closes all open devices, so any handle held before the call
			/// must not be used afterwards.
			/// </summary>
			LIST_UPDATE          = 0x00000001,    // update internal list(close all devices)
		}
		public enum INIT_OPT : uint {
			PORT_DIR             = 0x00000001,   // init port direction               ( Init port after flash-boot )
			PORT_DATA            = 0x00000002,   // set port data                     ( Init port after flash-boot )
			BUS                  = 0x00000004,   // setup bus state controller        ( Init port after flash-boot )
			DMA                  = 0x00000008,   // not supported
			TIMER                = 0x00000010,   // setup internal timer and stop     ( Init port after flash-boot )
			AD                   = 0x00000020,   // stop A/D                          ( Init port after flash-boot )
			SCI                  = 0x00000040,   // stop SCI, clear SCI buffer
			PC                   = 0x00000080,   // stop PC, set as count mode
			TCPY                 = 0x00000100,   // not supported
			DA                   = 0x00000200,   // not supported
			EI_IN_SCI0           = 0x00010000,   // set SCI0-Rx as External-Interrupt Triger
			EI_IN_SCI1           = 0x00020000,   // set SCI1-Rx as External-Interrupt Triger
			EI1_IN_PC            = 0x00040000,   // set PC1 as External-Interrupt Triger
			SYNC_TIMER           = 0x00080000,   // reset and enable synchronize (timer ch0, ch1, ch2)
			TIMER_PRI1           = 0x80000000,   // set priority as timer1>ei0-3 interrupt, 
			ALL                  = 0xffffffff,
			/// <summary>
			/// NO_OPTION = 0x3FF covers only bits PORT_DIR through DA. It leaves out the EI_IN_*,
			/// SYNC_TIMER and TIMER_PRI1 bits, which ALL (0xFFFFFFFF) includes.
			/// </summary>
			NO_OPTION            = 0x000003ff,
		}
		public enum PC_MODE : int {
			COUNT_SINGLE =  3,
			COUNT_2PHASE =  4,
			COUNT_3PHASE =  5,
			COUNT_2PHASE_E = 1,                    // event input
			COUNT_3PHASE_E = 2,
		}

		/// <summary>
		/// These masks are not in channel order: PC0 = 0x10 and PC1 = 0x20, but PC2 = 0x02 and PC3
		/// = 0x04. Do not build a mask by shifting a channel index.
		/// </summary>
		public enum PC_BITS : int {
			PC0 = 0x10 ,                           // TP1, P10
			PC1 = 0x20 ,                           // TP2, P11
			PC2 = 0x02 ,                           // TP3, P12
			PC3 = 0x04 ,                           // TP4, P13
			PC0_PC1 = PC0 | PC1,
			PC2_PC3 = PC2 | PC3,
			/// <summary>
			/// PC_ALL = 0x10|0x20|0x02|0x04 = 0x36.
			/// </summary>
			PC_ALL = PC0 | PC1 | PC2 | PC3,
		}
		public enum TIMER_MODE : int {
			DISABLE    = 0,                        // Timer output = Low level
			PWM        = 1,                        // PWM wave output
			COUNT_RISE = 2,                        // count rising-edge
			COUNT_FALL = 3,
			COUNT_BOTH = 4,
			COUNT_2PHASE  =  5,                    // count 2-phase input as quadrature-encoder
		}
		/// <summary>
		/// These bits are for the calls that take ChBits. The calls that take an int Ch use the
		/// plain channel index 0..2.
		/// </summary>
		public enum TIMER_BITS : int {
			TIMER0 = 0x1,
			TIMER1 = 0x2,
			TIMER2 = 0x4,
			TIMER_ALL = 0x7,
		}

		/// <summary>
		/// The members are bit fields meant to be ORed, one from each group. The zero members are
		/// the defaults, e.g. DATA7|EVEN|STOP2 = 0x40|0x20|0x08 = 0x68, and DATA8|NO_PARITY|STOP1 =
		/// 0.
		/// </summary>
		public enum SCI_MODE : int {
			DATA8      =  0,                       
			DATA7      =  0x40,                    
			NO_PARITY  =  0,                       
			EVEN       =  0x20,                    
			ODD        =  0x30,                    
			STOP1      =  0,                       
			STOP2      =  0x08,                    
		}
		/// <summary>
		/// These numbers are codes passed unchanged to SCISetMode. They are not the bit rate, so
		/// pass the named members rather than a bps value.
		/// </summary>
		public enum SCI_BAUD : int {
			BAUD300     =  674,                    
			BAUD600     =  592,                    
			BAUD1200    =  418,                    
			BAUD2400    =  336,                    
			BAUD4800    =  162,                    
			BAUD9600    =  80,                     
			BAUD14400    =  53,                    
			BAUD19200   =  40,                     
			BAUD38400   =  19,                     
		}
		public const uint EB1_TOP     = 0x00001000;
		public const uint EB2_TOP     = 0x00002000;
		public const uint EB3_TOP     = 0x00003000;
		/// <summary>
		/// Base of the register addresses in the port enums below. For example, P4 = 0x00FFBF20 +
		/// 0x40B3 = 0x01003FD3.
		/// </summary>
		public const uint USER_AREA   = 0x00FFBF20;

		public const uint EVENT_PC0   = 0x00001;
		public const uint EVENT_PC1   = 0x00002;
		public const uint EVENT_PC2   = 0x00004;
		public const uint EVENT_PC3   = 0x00008;
		public const uint EVENT_AD0   = 0x00010;
		public const uint EVENT_AD1   = 0x00020;
		public const uint EVENT_AD2   = 0x00040;
		public const uint EVENT_AD3   = 0x00080;
		public const uint EVENT_USER  = 0x80000000;
		/// <summary>
		/// EVENT_PC_ALL = 0x1|0x2|0x4|0x8 and EVENT_AD_ALL = 0x10|0x20|0x40|0x80, so together with
		/// EVENT_USER they share no bits.
		/// </summary>
		public const uint EVENT_PC_ALL= 0x0000F;
		public const uint EVENT_AD_ALL= 0x000F0;
		public const int  CMP_GE      = 0x7fffffff; // not (PC0-PC3) < threshold 
		/// <summary>
		/// unchecked is required because 0x80000000 does not fit in int. The result is
		/// int.MinValue.
		/// </summary>
		public const int  CMP_LE      = unchecked((int)0x80000000);  // (PC0-PC3) < threshold 
		public const int  CMP_NO      = 0x00000000; // no compare/output Event-Flags

		//I/O-Port
		public enum WPORT:uint{
			/// <summary>
			/// The same name has the same address in WPORT, RPORT and RWPORT, so a value can be
			/// cast to uint and used with the uint overloads.
			/// </summary>
			USER_STATUS                             = 0x00FFE7F6,  // ユーザステータス
			DA0                =  USER_AREA + 0x407c,  // DA usb only
			DA1                =  USER_AREA + 0x407d,

			P4                 =  USER_AREA + 0x40b3,
			PA                 =  USER_AREA + 0x40b9,
			POUT               =  0xffffffff,
		}
		//I/O-Port
		public enum RPORT:uint{
			USER_STATUS                             = 0x00FFE7F6,  // ユーザステータス

			DA0                =  USER_AREA + 0x407c,  // DA usb only
			DA1                =  USER_AREA + 0x407d, 

			P1                 =  USER_AREA + 0x40b0,
			P2                 =  USER_AREA + 0x40b1,
			P4                 =  USER_AREA + 0x40b3,
			P5                 =  USER_AREA + 0x40b4,
			PA                 =  USER_AREA + 0x40b9,
			POUT               =  0xffffffff,
		}
		//I/O-Port
		public enum RWPORT:uint{
			P4                 =  USER_AREA + 0x40b3,
			PA                 =  USER_AREA + 0x40b9,
		}


		//  Galvivik DLL imports

		// Opens the specific device and obtains a device handle. To use other TWB commands for accessing a device, an application calls TWB_Open function first to get a handle of the device.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_OpenA", CharSet=CharSet.Ansi) ] 
			public static extern STATUS Open(out IntPtr phDev, string pUuid, int Number, OPEN_OPT Opt);
		// Connects to a device specified by a slave device address written in the text format specified in IPv4.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_OpenByAddressA", CharSet=CharSet.Ansi) ] 
			public static extern STATUS OpenByAddress(out IntPtr phDev, string Address, OPEN_OPT Opt);

		// Closes the device.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_Close" ) ] 
			public static extern STATUS Close(IntPtr hDev );
		// Closes all devices.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_CloseAll" ) ] 
			public static extern STATUS CloseAll();

		// Waits for a TCP connection made by a network master accessing the device.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_Listen", CharSet=CharSet.Ansi) ] 
			public static extern STATUS Listen(out IntPtr pListenSocket, string pLocalIP, int PortNumber);
		// Closes the Listen socket created by TWB_Listen function.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_CloseListenSocket" ) ] 
			public static extern STATUS CloseListenSocket(IntPtr ListenSocket);
		// Accepts a client request for a TCP connection requested by TWB_Listen function.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_Accept", CharSet=CharSet.Ansi) ] 
			public static extern STATUS Accept(IntPtr ListenSocket, out IntPtr phDev, ACCEPT_OPT Opt);
		public enum ACCEPT_OPT:uint{
			MODE_LEGACY          = 0x00200000,    // mode for GR
		}

		// Sets a wait cycle for each bus state controller that B1C6 provides. Each one set wait cycle in the number from 0 to 3.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_BusSetWait" ) ] 
			public static extern STATUS BusSetWait(IntPtr hDev , BUS_AREA AreaBits, BUS_WAIT Wait );
		// Enables address bus outputs as many bits as specified. This function sets the only DB15-DB0 bits whose directions are bidirectional for reading the AD values.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_BusEnableAddress" ) ] 
			public static extern STATUS BusEnableAddress(IntPtr hDev, int nBits);
		// Sets specified bus state controllers to chip select output state. This function changes the DB2-DB0 bits whose directions are bidirectional for reading the AD values to the chip select output.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_BusEnableCS" ) ] 
			public static extern STATUS BusEnableCS(IntPtr hDev, BUS_AREA AreaBits);
		// Makes specified bus state controllers operate in the 16-bit bus width. 
		[ DllImport(@"TWB.dll", EntryPoint="TWB_BusSetWidth16" ) ] 
			public static extern STATUS BusSetWidth16(IntPtr hDev, BUS_AREA AreaBits);

		// Writes a single byte in binary format to the specified port.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_PortWrite" ) ] 
			public static extern STATUS PortWrite(IntPtr hDev , WPORT Port, byte Data, byte Mask);	
		/// <summary>
		/// This binds to the same native entry point as the overload above and takes a raw address
		/// for registers not listed in WPORT.
		/// </summary>
		[ DllImport(@"TWB.dll", EntryPoint="TWB_PortWrite" ) ] 
			public static extern STATUS PortWrite(IntPtr hDev , uint   Port, byte Data, byte Mask);	
		
		// Reads data in binary format from the specified port.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_PortRead" ) ] 
			public static extern STATUS PortRead(IntPtr hDev , RPORT Port , out byte pData);					
		/// <summary>
		/// This binds to the same native entry point as the overload above and takes a raw address
		/// for registers not listed in RPORT.
		/// </summary>
		[ DllImport(@"TWB.dll", EntryPoint="TWB_PortRead" ) ] 
			public static extern STATUS PortRead(IntPtr hDev , uint  Port , out byte pData);					
		
		// Sets the direction of read/write ports to in or out direction.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_PortSetDir" ) ] 
			public static extern STATUS PortSetDir(IntPtr hDev, RWPORT Port, byte Dir);

		// Writes a single-word data (or Word write) in binary format to the specified port.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_PortWrite16" ) ] 
			public static extern STATUS PortWrite16(IntPtr hDev , uint Port, short  wData);					
		/// <summary>
		/// The signed and unsigned overloads pass the same 16 bits. Only the caller's view of the
		/// value differs.
		/// </summary>
		[ DllImport(@"TWB.dll", EntryPoint="TWB_PortWrite16" ) ] 
			public static extern STATUS PortWrite16(IntPtr hDev , uint Port, ushort wData);					
		// Reads single-word data (or Word write) in binary format from the specified port.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_PortRead16" ) ] 
			public static extern STATUS PortRead16(IntPtr hDev , uint Port, out short  pwData);				
		/// <summary>
		/// The same bits are read as signed or unsigned depending on the overload chosen. 0xFFFF
		/// reads as -1 through the short overload.
		/// </summary>
		[ DllImport(@"TWB.dll", EntryPoint="TWB_PortRead16" ) ] 
			public static extern STATUS PortRead16(IntPtr hDev , uint Port, out ushort pwData);				

		// Continuously writes arbitrary data named nData in binary format to the specified port.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_PortBWrite", CharSet=CharSet.Ansi) ] 
			public static extern STATUS PortBWrite(IntPtr hDev , uint Port, [ MarshalAs(UnmanagedType.AsAny) ] object pData, int nData, int Inc, int Dma);
		// Continuously reads arbitrary data named nData in binary format from the specified port.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_PortBRead", CharSet=CharSet.Ansi) ] 
			public static extern STATUS PortBRead(IntPtr hDev , uint Port, [In, Out, MarshalAs(UnmanagedType.AsAny)] object pData, int nData, int Inc, int Dma);
	
		// Gets Analog to Digital conversion value by TBCSH6IFIO.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_ADRead" ) ] 
			public static extern STATUS ADRead(IntPtr hDev , int Ch, out int pData);
		/// <summary>
		/// pData is passed by reference, so the native call can change the caller's variable.
		/// </summary>
		[ DllImport(@"TWB.dll", EntryPoint="TWB_An8FromVolt" ) ] 
			public static extern byte An8FromVolt(ref double pData, uint Opt);
		[ DllImport(@"TWB.dll", EntryPoint="TWB_An16ToVolt" ) ] 
			public static extern double An16ToVolt(int Data, uint Opt);

		// Sets PC operation mode and the direction of RTP1-4.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_PCSetMode" ) ] 
			public static extern STATUS PCSetMode(IntPtr hDev, PC_BITS ChBits, PC_MODE Mode);
		// Starts PC measurement.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_PCStart" ) ] 
			public static extern STATUS PCStart(IntPtr hDev, PC_BITS ChBits);
		// Stops PC measurement.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_PCStop" ) ] 
			public static extern STATUS PCStop(IntPtr hDev, PC_BITS ChBits);
		// Gets count value of PC 0-3 from B1C6, BLC7N, and BLC6.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_PCReadCnt" ) ] 
			public static extern STATUS PCReadCnt(IntPtr hDev, PC_BITS ChBits, out int pCnt);
		/// <summary>
		/// The int and uint overloads receive the same 32 bits. Use uint when counts can go past
		/// int.MaxValue.
		/// </summary>
		[ DllImport(@"TWB.dll", EntryPoint="TWB_PCReadCnt" ) ] 
			public static extern STATUS PCReadCnt(IntPtr hDev, PC_BITS ChBits, out uint pCnt);
		// Sets PC counter values of the specified channels to the set count value.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_PCSetCnt" ) ] 
			public static extern STATUS PCSetCnt(IntPtr hDev, PC_BITS ChBits, int Cnt);
		/// <summary>
		/// Same as PCReadCnt: both overloads send identical bits.
		/// </summary>
		[ DllImport(@"TWB.dll", EntryPoint="TWB_PCSetCnt" ) ]
			public static extern STATUS PCSetCnt(IntPtr hDev, PC_BITS ChBits, uint Cnt);

		// Sets timer channel operating mode.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_TimerSetMode" ) ] 
			public static extern STATUS TimerSetMode(IntPtr hDev, int Ch, TIMER_MODE Mode);
		// Sets timer channel output frequency, duty cycle, and phase.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_TimerSetPwm" ) ] 
			public static extern STATUS TimerSetPwm(IntPtr hDev, int Ch, ref double pFrequency, ref double pDuty, ref double pPhase);		
		// Sets timer channel output frequency, duty cycle, reload value, temporary clock, and phase.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_TimerSetPwmExt" ) ] 
			public static extern STATUS TimerSetPwmExt(IntPtr hDev, int Ch, double dClkFreq, ref double pFrequency, ref double pDuty, ref double pPhase);		
		// Starts count of count-up timer.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_TimerStart" ) ] 
			public static extern STATUS TimerStart(IntPtr hDev, TIMER_BITS ChBits);
		// Stops count of count-up timer.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_TimerStop" ) ] 
			public static extern STATUS TimerStop(IntPtr hDev, TIMER_BITS ChBits);
		// Reads the value of count-up timer channel.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_TimerReadCnt" ) ] 
			public static extern STATUS TimerReadCnt(IntPtr hDev, int Ch, out short  pCnt);
		/// <summary>
		/// This overload returns the same 16-bit counter seen as unsigned, 0..65535.
		/// </summary>
		[ DllImport(@"TWB.dll", EntryPoint="TWB_TimerReadCnt" ) ] 
			public static extern STATUS TimerReadCnt(IntPtr hDev, int Ch, out ushort pCnt);
		// Sets the value of count-up timer channel.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_TimerSetCnt" ) ] 
			public static extern STATUS TimerSetCnt(IntPtr hDev, int Ch, short  Cnt);	
		/// <summary>
		/// The unsigned overload allows presets above 32767 without a cast.
		/// </summary>
		[ DllImport(@"TWB.dll", EntryPoint="TWB_TimerSetCnt" ) ] 
			public static extern STATUS TimerSetCnt(IntPtr hDev, int Ch, ushort Cnt);	

		// Sets the number of pulses to be output in event of one-shot mode as the input value. Caution, Before calling this function, the TWB_TimerSetLevel should be called and the initial value of the output level should be set.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_TimerSetNumOfPulse" ) ] 
			public static extern STATUS TimerSetNumOfPulse(IntPtr hDev, int Ch, uint nPulse);	
		// Reads the number of output pulses of one-shot mode.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_TimerReadNumOfPulse" ) ] 
			public static extern STATUS TimerReadNumOfPulse(IntPtr hDev, int Ch, out uint pnPulse);	

		// Reads internal status of Timer used interruption.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_TimerReadStatus" ) ] 
			public static extern STATUS TimerReadStatus(IntPtr hDev, out TIMER_BITS pStatus);	
		/// <summary>
		/// This is the same native call with the result as plain int. The bits follow TIMER_BITS.
		/// </summary>
		[ DllImport(@"TWB.dll", EntryPoint="TWB_TimerReadStatus" ) ] 
			public static extern STATUS TimerReadStatus(IntPtr hDev, out int pStatus);	

		// Sets the output level of the specified timer channel to Low. It is used to set the initial value of the level in event of PWM output.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_TimerSetLevel" ) ] 
			public static extern STATUS TimerSetLevel(IntPtr hDev, TIMER_BITS ChBits);	

		// Sets SCI operation mode.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_SCISetMode" ) ] 
			public static extern STATUS SCISetMode(IntPtr hDev, int Ch, SCI_MODE Mode, SCI_BAUD Baud);

		// Reads the status of SCI interface.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_SCIReadStatus" ) ] 
			public static extern STATUS SCIReadStatus(IntPtr hDev, int Ch, out byte pStatus, out int pnReceive);
		// Reads SCI data of specified size.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_SCIRead" ) ] 
			public static extern STATUS SCIRead(IntPtr hDev, int Ch, [In, Out, MarshalAs(UnmanagedType.AsAny)] object pData, int nData, out int pnRead);
		[ DllImport(@"TWB.dll", EntryPoint="TWB_SCIRead" ) ] 
			public static extern STATUS SCIRead(IntPtr hDev, int Ch, [In, Out] byte[] pData, int nData, out int pnRead);
		// Sends SCI data of specified size.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_SCIWrite" ) ] 
			public static extern STATUS SCIWrite(IntPtr hDev, int Ch, [MarshalAs( UnmanagedType.AsAny )] object pData, int nData);
		[ DllImport(@"TWB.dll", EntryPoint="TWB_SCIWrite" ) ] 
			public static extern STATUS SCIWrite(IntPtr hDev, int Ch, byte[] pData, int nData);

		// Sets delimiter to detect end of data when reading SCI data.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_SCISetDelimiter" ) ] 
			public static extern STATUS SCISetDelimiter(IntPtr hDev, int Ch, Byte[] pDelimiter, int nDelimiter);	
		/// <summary>
		/// The string overload is marshaled as ANSI, one byte per character. nDelimiter should
		/// count those bytes.
		/// </summary>
		[ DllImport(@"TWB.dll", EntryPoint="TWB_SCISetDelimiter", CharSet=CharSet.Ansi) ] 
			public static extern STATUS SCISetDelimiter(IntPtr hDev, int Ch, string pDelimiter, int nDelimiter);	

		// Reads an Flash-information header.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_ATFGetInfo", CharSet=CharSet.Ansi) ] 
			public static extern STATUS ATFGetInfo(string FileName, out ATF_INFO pInfo);
		
		// Executes "userCommand" function defined by user in an instruction module when downloading Flash.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_ATFUserCommand", CharSet=CharSet.Ansi) ] 
			public static extern STATUS ATFUserCommand(IntPtr hDev, ushort Command, uint Param1, uint Param2, [MarshalAs( UnmanagedType.AsAny )] object pData, int nData);
		[ DllImport(@"TWB.dll", EntryPoint="TWB_ATFUserCommand" ) ] 
			public static extern STATUS ATFUserCommand(IntPtr hDev, ushort Command, uint Param1, uint Param2, byte[] pData, int nData);

		// Writes Flash-information for the program to execute on Flash-type device.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_ATFDownload", CharSet=CharSet.Ansi) ] 
			public static extern STATUS ATFDownload(IntPtr hDev, string FileName, string Reserve);

		// Writes arbitrary data in binary format to Flash-type device, but normally used to send text messages of the ASCII strings to console environment.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_Write" ) ] 
			public static extern STATUS Write(IntPtr hDev, [MarshalAs( UnmanagedType.AsAny )] object pData, int nData, out int pWritten);
		/// <summary>
		/// [In, Out] makes AsAny copy the native result back into the caller's buffer. Without Out,
		/// read data would not reach a managed array.
		/// </summary>
		[ DllImport(@"TWB.dll", EntryPoint="TWB_Read" ) ] 
			public static extern STATUS Read(IntPtr hDev, [In, Out, MarshalAs( UnmanagedType.AsAny )] object pData, int nData, out int pRead);		
		[ DllImport(@"TWB.dll", EntryPoint="TWB_Read" ) ] 
			public static extern STATUS Read(IntPtr hDev, out ushort pData, int nData, out int pRead);

		// Obtains the size of data in the communication buffer at console environment.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_GetQueueStatus" ) ] 
			public static extern STATUS GetQueueStatus(IntPtr hDev, out int pnQueue);

		// Clears the communication buffer at console environment.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_Purge" ) ] 
			public static extern STATUS Purge(IntPtr hDev);		

		// Writes arbitrary data in binary format to Flash-type device, but normally used to send text messages of the ASCII strings to console environment.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_Write16" ) ] 
			public static extern STATUS Write16(IntPtr hDev, [MarshalAs( UnmanagedType.AsAny )] object pData, int nWord, out int pnWritten);		
		/// <summary>
		/// nWord counts 16-bit words, not bytes, so the buffer must hold at least 2*nWord bytes.
		/// </summary>
		[ DllImport(@"TWB.dll", EntryPoint="TWB_Read16" ) ] 
			public static extern STATUS Read16(IntPtr hDev, [In, Out, MarshalAs( UnmanagedType.AsAny )] object pData, int nWord, out int pnRead);		


		// Attaches "writer" and setups the operation environment for Flash rewriting.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_UPFlashAttachWriter" ) ] 
			public static extern STATUS UPFlashAttachWriter(IntPtr hDev);		
		// Erases specified block, but it is only validated after turning power off or rebooting.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_UPFlashEraseBlk" ) ] 
			public static extern STATUS UPFlashEraseBlk(IntPtr hDev, int Blk);		
		// Writes data to the specified address, No evidence if the specified block is not erased, but it is only validated after turning power off or rebooting.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_UPFlashWrite" ) ] 
			public static extern STATUS UPFlashWrite(IntPtr hDev, uint Address, [MarshalAs( UnmanagedType.AsAny )] object pData, int nData);		


		// Erases specified block on Flash-ROM of BL shield.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_FlashEraseBlk" ) ] 
			public static extern STATUS FlashEraseBlk(IntPtr hDev, int Blk);		
		// Writes arbitrary data to the specified address in the Flash.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_FlashWrite" ) ] 
			public static extern STATUS FlashWrite(IntPtr hDev, uint Address, [MarshalAs( UnmanagedType.AsAny )] object pData, int nData);		
		[ DllImport(@"TWB.dll", EntryPoint="TWB_FlashWrite" ) ] 
			public static extern STATUS FlashWrite(IntPtr hDev, uint Address, byte[] pData, int nData);		
		// Reads arbitrary data from the specified address in the Flash.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_FlashRead" ) ] 
			public static extern STATUS FlashRead(IntPtr hDev, uint Address, [In, Out, MarshalAs( UnmanagedType.AsAny )] object pData, int nData);		


		// Registers the Window HANDLE that receives message to TWB dll. 
		[ DllImport(@"TWB.dll", EntryPoint="TWB_SetHwEvent" ) ] 
			public static extern STATUS SetHwEvent(IntPtr hDev, ref HW_EVENT pHwEvent);

		// Reads the product information stored to internal EEPROM.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_ReadPI" ) ] 
			public static extern STATUS ReadPI(IntPtr hDev, out PRODUCT_INFO pPI);

		// Initializes, resets, or turns ON flags for response before flash completes booting.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_Initialize" ) ] 
			public static extern STATUS Initialize(IntPtr hDev, INIT_OPT Opt);		
		// Obtains version number of boot program and driver number
		[ DllImport(@"TWB.dll", EntryPoint="TWB_ReadVersion" ) ] 
			public static extern STATUS ReadVersion(IntPtr hDev, out uint pVersion);	
		/// <summary>
		/// This has the same entry point as the uint overload above. The bits are identical and
		/// only the sign view differs.
		/// </summary>
		[ DllImport(@"TWB.dll", EntryPoint="TWB_ReadVersion" ) ] 
			public static extern STATUS ReadVersion(IntPtr hDev, out int  pVersion);	

		// Sets the timeout value which is used as a duration of receiving response after transmission of command to the device.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_SetTimeouts" ) ] 
			public static extern STATUS SetTimeouts(IntPtr hDev, uint  dwReadTimeout, uint  dwWriteTimeout);			
		/// <summary>
		/// Negative ints reach the driver as large unsigned timeouts, e.g. -1 becomes 0xFFFFFFFF.
		/// </summary>
		[ DllImport(@"TWB.dll", EntryPoint="TWB_SetTimeouts" ) ] 
			public static extern STATUS SetTimeouts(IntPtr hDev, int   dwReadTimeout, int   dwWriteTimeout);			
		// Sets password installed to the device.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_SetPassword", CharSet=CharSet.Ansi) ] 
			public static extern STATUS SetPassword(string pPass );		

		// Reserves a TCP port used for internal TWB_Listen or TWB_Accept functions.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_SetNetworkPort" ) ] 
			public static extern STATUS SetNetworkPort(int PortNumber);					
		// Gets a SOCKET descriptor made by opening the device in network mode.
		[ DllImport(@"TWB.dll", EntryPoint="TWB_GetSocket" ) ] 
			public static extern IntPtr GetSocket(IntPtr hDev );		

		//  Galvivik DLL Wrapper imports
		static public STATUS Accept(IntPtr ListenSocket, out IntPtr phDev){
			// 0 selects no ACCEPT_OPT flags. The enum has no named member for it.
			return Accept(ListenSocket, out phDev, 0);
		}
		static public STATUS PortWrite(IntPtr hDev , WPORT   Port, byte Data){
			// Mask 0xFF writes all eight bits of the port.
			return PortWrite(hDev, Port, Data, 0xFF);
		}
		static public STATUS PortWrite(IntPtr hDev , uint   Port, byte Data){
			// Mask 0xFF writes all eight bits of the port.
			return PortWrite(hDev, Port, Data, 0xFF);
		}
		static public STATUS PortBWrite(IntPtr hDev , uint Port, [In, Out, MarshalAs(UnmanagedType.AsAny) ] object pData, int nData){
			// Inc = 1 and Dma = 0 are fixed here. Use the six-argument form for other values.
			return PortBWrite(hDev, Port, pData, nData, 1, 0);
		}
		static public STATUS PortBRead(IntPtr hDev , uint Port, [In, Out, MarshalAs(UnmanagedType.AsAny)] object pData, int nData){
			// Inc = 1 and Dma = 0 are fixed here. Use the six-argument form for other values.
			return PortBRead(hDev, Port, pData, nData, 1, 0);
		}
		static public byte An8FromVolt(ref double pData){
			// Option 0 is passed to the driver.
			return An8FromVolt(ref pData, 0 );
		}
		static public double An16ToVolt(int Data){
			// Option 0 is passed to the driver.
			return An16ToVolt(Data, 0);
		}
		static public STATUS ATFUserCommand(IntPtr hDev, ushort Command, uint Param1, uint Param2){
			// This sends no data block: null with length 0.
			return ATFUserCommand(hDev, Command, Param1, Param2, null, 0);
		}
		static public STATUS ATFDownload(IntPtr hDev, string FileName){
			// Reserve is passed as null.
			return ATFDownload(hDev, FileName, null);
		}
		static public STATUS Write(IntPtr hDev, [MarshalAs( UnmanagedType.AsAny )] object pData, int nData){
			int pWritten;
			// The count of bytes written is dropped, so a short transfer is visible only through
			// the returned status.
			return Write(hDev, pData, nData, out pWritten);
		}
		static public STATUS Read(IntPtr hDev, [In, Out, MarshalAs( UnmanagedType.AsAny )] object pData, int nData){
			int pRead;
			// The count of bytes read is dropped, so the caller cannot tell how much of the buffer
			// was filled.
			return Read(hDev, pData, nData, out pRead);
		}
		static public STATUS Read(IntPtr hDev, out ushort pData, int nData){
			int pRead;
			return Read(hDev, out pData, nData, out pRead);
		}
		static public STATUS Write16(IntPtr hDev, [MarshalAs( UnmanagedType.AsAny )] object pData, int nWord){
			int pnWritten;
			// The count of words written is dropped.
			return Write16(hDev, pData, nWord, out pnWritten);
		}
		static public STATUS Read16(IntPtr hDev, [In, Out, MarshalAs( UnmanagedType.AsAny )] object pData, int nWord){
			int pnRead;
			// The count of words read is dropped.
			return Read16(hDev, pData, nWord, out pnRead);
		}


		//  Status code
		public enum STATUS : uint{
			/// <summary>
			/// Codes up to 0x12 are device and transfer errors. Codes of 0xFFFF0000 and above are
			/// library-level errors grouped by the second-lowest byte: 0x00xx general, 0x01xx ATF
			/// file, 0x02xx flash.
			/// </summary>
			TW_OK                       = 0x00000000,  // 正 常 終了
			TW_INVALID_HANDLE           = 0x00000001,  // ハ ンド ルが 不 正
			TW_DEVICE_NOT_FOUND         = 0x00000002,  // デバ イス が見 つ か らな かっ た
			TW_DEVICE_NOT_OPENED        = 0x00000003,  // デバ イス がオ ープ ンで き なか っ た
			TW_IO_ERROR                 = 0x00000004,  // デ ータ 送受 信エ ラ ー
			TW_INSUFFICIENT_RESOURCES   = 0x00000005,  // リ ソー ス が不 足 し てい る （デバ イス数 が多 い 等）
			TW_INVALID_PARAMETER        = 0x00000006,  // 引 数の 数値 が 正し く な い（ 設 定完全 で ない か 範囲 外等）
			TW_INVALID_BAUD_RATE        = 0x00000007,  // 通 信速 度 の指 定 が正し く な い（120 0 bps未 満等）
			TW_DEVICE_NOT_OPENED_FOR_ERASE = 0x00000008,// デ ータ削 除の た めに デ バイ ス をオ ープ ン で きな かっ た
			TW_DEVICE_NOT_OPENED_FOR_WRITE = 0x00000009,// データ書 き 込 みの ため にデ バ イスを オ ープ ンで き なか っ た
			TW_FAILED_TO_WRITE_DEVICE   = 0x0000000a,  // ブ ート ロ ーダー に 送 信 出来 な かっ た
			TW_EEPROM_READ_FAILED       = 0x0000000b,  // E E P R O M の読み 込 み が失 敗 し た（bl 8 s のみ ）
			TW_EEPROM_WRITE_FAILED      = 0x0000000c,  // E E P R O M の書き 込 み が失 敗 し た（bl 8 s のみ ）
			TW_EEPROM_ERASE_FAILED      = 0x0000000d,  // E E P R O M の削 除が 失 敗し た（bl 8 s のみ ）
			TW_EEPROM_NOT_PRESENT       = 0x0000000e,  // E E P R O M が存 在し な い（bl 8 s のみ ）（ 読 み 出し 時 の 場 合が 多い ）
			TW_EEPROM_NOT_PROGRAMMED    = 0x0000000f,  // E E P R O M 内容 が書 き 込 まれ て いな い（bl 8 s のみ ）（ 読 み 出し 時 の 場 合が 多い ）
			TW_INVALID_ARGS             = 0x00000010,  // デ ータ の個 数や バ ッフ ア サ イズ の数 値 が無 効
			TW_NOT_SUPPORTED            = 0x00000011,  // 対 応し ない フ ァン ク ショ ン の コマ ンド を入 力した 。
			TW_OTHER_ERROR              = 0x00000012,  // ユ ーザー のバ ッファ に書き 込 め なか っ た等

			/// <summary>
			/// This enum has uint as its underlying type, so values like 0xFFFF0001 fit without
			/// unchecked. Status should always be compared against TW_OK, never tested for less
			/// than 0.
			/// </summary>
			TW_TIMEOUT                  = 0xFFFF0001,  // 応 答が 無 かっ た（タイ ム ア ウト 時 間内 に 終 了し な かっ た ）
			TW_FILE_ERROR               = 0xFFFF0002,  // フ ァイ ル が指 定 して も存 在し ない か開 く こと が出 来 な かっ た
			TW_MEMORY_ERROR             = 0xFFFF0003,  // メ モリ が足り な い
			TW_DATA_NOT_FOUND           = 0xFFFF0004,  // 要 求 デー タ が 存在し な い
			TW_SOCKET_ERROR             = 0xFFFF0005,  // S o c k e t err

			TW_ACCESS_DENIED            = 0xFFFF0006,  // パ ス ワ ードが 正し く な い
			TW_NOT_SUPPORTED_MODE       = 0xFFFF0007,  // 対応し て いな い モ ード で の コ マンドの 発 行
			TW_FLASH_MODE_DEVICE        = 0xFFFF0008,  // フ ラッ シュ モ ード 中のデ バ イスへ の コ マンドの 発 行

			TW_ATF_ERR_FILE_VERSION     = 0xFFFF0101,  // サ ービ ス の書 式 バー ジ ョン より 古い フ ァー ムVerの 場 合
			TW_ATF_ERR_ILLEGAL_FILE     = 0xFFFF0102,  // キ ー情 報 が異 な る 別ユ ー ザー の認 証 フ ァイ ル の場 合
			TW_ATF_ERR_SERVICE_VERSION  = 0xFFFF0103,  // サ ービ ス の書 式 バー ジ ョン 外の フ ァー ム Ver の 場合
			TW_ATF_ERR_PASSWORD_REQUIRED= 0xFFFF0104,  // デ バイ スが パ ス ワー ドを 求 めて いる

			TW_FLASH_ERR_DOWNLOAD       = 0xFFFF0201,  // フ ロー チ ャー ト箇所で エ ラ発 生
			TW_FLASH_ERR_INIT           = 0xFFFF0202,
			TW_FLASH_ERR_ERASE          = 0xFFFF0203,
			TW_FLASH_ERR_WRITE          = 0xFFFF0204,
			TW_FLASH_ERR_COMMAND        = 0xFFFF0205,
			TW_FLASH_ERR_CHKSUM         = 0xFFFF0206,
			TW_FLASH_ERR_SIZE           = 0xFFFF0210,  // サイズオーバー

			TW_FLASH_ERR_ADDRESS        = 0xFFFF0211,  // 範囲外番地へのアクセス
			TW_FLASH_ERR_NOT_ERASED     = 0xFFFF0212,  // 消去前のセクタ書き込み

			TW_ATF_STATUS               = 0xFFFFFE00,  // ユ ーザ ー束 縛 コマ ンド 未定 義
			/// <summary>
			/// Base value for user-defined error codes. The codes above it, up to 0xFFFFFFFF, leave
			/// room for 255 values.
			/// </summary>
			TW_USER_ERR                 = 0xFFFFFF00,  // ユ ーザ ー束 縛 エ ラー ベ ース
		}
		
		

	}
}
