''' <summary>
''' Holds the numeric codes shared with the native board library: status and error results,
''' board-type codes, configuration item numbers and their settings, bit masks for splitting ARINC
''' 429 and 573 words, time-tag sources, built-in-test selectors, and the AR_TIMETAG_TYPE structure
''' passed by reference to native time calls. Every value is a Public Const, so it is compiled into
''' each caller, and a number means something only for the call that receives it. Numbers repeat
''' across groups; for example, 1 is ARS_NORMAL, ARU_RX_BITRATE, ARU_XMIT_RATE, AR_EVEN and AR_HI. A
''' constant from the wrong group therefore compiles and silently selects something else. Item
''' numbers are declared as Integer but fit a Short, so they convert implicitly as constant
''' expressions when passed to the Short item arguments of the Declare functions.
''' </summary>
Public Class Arinc

#Region "Constants"

    ' Status Codes
    Public Const ARS_FAILURE As Integer = (-1)
    ''' <summary>
    ''' ARS_NODATA is 0, so a zero result means no data rather than success. ARS_NORMAL is 1 and
    ''' ARS_GOTDATA is 4, so success checks must compare against these named codes instead of
    ''' testing for zero.
    ''' </summary>
    Public Const ARS_NODATA As Integer = (0)
    Public Const ARS_NORMAL As Integer = (1)
    Public Const ARS_GOTDATA As Integer = (4)
    Public Const ARS_BAD_MESSAGE As Integer = (5)
    ''' <summary>
    ''' ARS_RX_BUFFER_OVERRUN and ARS_SYNCOVERRUN both equal 6, so a returned 6 cannot be told apart
    ''' by value alone. A Select Case that names both in separate Case clauses only ever reaches the
    ''' first one, and which meaning applies depends on the call that returned it.
    ''' </summary>
    Public Const ARS_RX_BUFFER_OVERRUN As Integer = (6)
    Public Const ARS_SYNCOVERRUN As Integer = (6)


    ' WDM Constants
    Public Const BTD_ERR_NOWINRT As Integer = (50)
    ''' <summary>
    ''' These codes, 50 to 53, lie between the small result codes and the 1000-range errors, so a
    ''' range test such as result &gt;= 1000 does not catch them.
    ''' </summary>
    Public Const BTD_ERR_BADREGISTER As Integer = (51)
    Public Const BTD_ERR_BADOPEN As Integer = (52)
    Public Const BTD_ERR_NOSUPPORT As Integer = (53)



    ''' <summary>
    ''' Library errors start at 1002 and run consecutively, apart from skipped numbers, up to 1052.
    ''' The 1100 range after them belongs to receive built-in-test failures.
    ''' </summary>
    Public Const ARS_INVHARCMD As Integer = (1002)
    Public Const ARS_INVHARVAL As Integer = (1003)
    Public Const ARS_XMITOVRFLO As Integer = (1004)
    Public Const ARS_INVBOARD As Integer = (1005)
    Public Const ARS_NOSYNC As Integer = (1006)
    Public Const ARS_BADLOAD As Integer = (1007)
    Public Const ARS_BRDNOTLOAD As Integer = (1008)
    Public Const ARS_SYNCTIMEOUT As Integer = (1009)
    Public Const ARS_BADINIT As Integer = (1011)
    Public Const ARS_MEMADERR As Integer = (1012)
    Public Const ARS_MEMWRERR As Integer = (1013)
    Public Const ARS_INVSTRING As Integer = (1014)
    Public Const ARS_INVEQID As Integer = (1015)
    Public Const ARS_CHECKSUM As Integer = (1016)
    Public Const ARS_NORESPONSE As Integer = (1017)
    Public Const ARS_UNSUPTYPE As Integer = (1018)
    Public Const ARS_INVARG As Integer = (1019)
    Public Const ARS_INVLABEL As Integer = (1020)
    Public Const ARS_DRIVERFAIL As Integer = (1021)
    Public Const ARS_WINRTFAIL As Integer = (1022)
    Public Const ARS_CHAN_TIMEOUT As Integer = (1023)
    Public Const ARS_NO_HW_SUPRT As Integer = (1024)
    Public Const ARS_BAD_DAC_VAL As Integer = (1025)
    Public Const ARS_BAD_FPGA As Integer = (1026)
    Public Const ARS_BAD_STATIC As Integer = (1027)
    ''' <summary>
    ''' ARS_LAST_ERROR is 1028, but codes from 1029 to 1052 are declared after it, so a range check
    ''' bounded by this constant does not include them.
    ''' </summary>
    Public Const ARS_LAST_ERROR As Integer = (1028)
    Public Const ARS_HW_CONSISTENCY As Integer = (1029)
    Public Const ARS_HW_DETECT As Integer = (1030)
    Public Const ARS_WRAP_DATA_FAIL As Integer = (1031)
    Public Const ARS_WRAP_RATE_FAIL As Integer = (1032)
    Public Const ARS_SHORT_DATA_FRAME As Integer = (1033)
    Public Const ARS_LONG_DATA_FRAME As Integer = (1034)
    Public Const ARS_WRAP_FLUSH_FAIL As Integer = (1035)
    Public Const ARS_WRAP_DROP_FAIL As Integer = (1036)
    Public Const ARS_ERR_SH_MEM_OBJ As Integer = (1037)
    Public Const ARS_ERR_SH_MEM_MAP As Integer = (1038)
    Public Const ARS_CONFIG_MUTEX As Integer = (1039)
    Public Const ARS_NOT_SUPPORTED As Integer = (1040)
    Public Const ARS_NO_OS_SUPPORT As Integer = (1041)
    Public Const ARS_NOT_EXCLUSIVE As Integer = (1042)
    Public Const ARS_NO_INT_SUPPORT As Integer = (1043)
    Public Const ARS_NO_INT_ENABLED As Integer = (1044)
    Public Const ARS_ISR_ALREADY_INST As Integer = (1045)
    Public Const ARS_THREAD_WAITING As Integer = (1046)
    Public Const ARS_WAIT_FAILED As Integer = (1047)
    Public Const ARS_SIGNAL_FAILED As Integer = (1048)
    Public Const ARS_CHANNEL_TYPE As Integer = (1049)
    Public Const ARS_INT_ISR As Integer = (1050)
    Public Const ARS_BOARD_MUTEX As Integer = (1051)
    Public Const ARS_FW_NOT_SUPPORTED As Integer = (1052)

    Public Const ARS_RX_BIT_CMD_ERROR As Integer = (1100)
    ''' <summary>
    ''' The two per-channel endpoints fit the pattern 1100 plus the channel number: channel 1 is
    ''' 1101 and channel 32 is 1132. By that pattern, channel 5 maps to 1105, and subtracting 1100
    ''' from the result gives back 5.
    ''' </summary>
    Public Const ARS_RX_BIT_CH01_ERROR As Integer = (1101)
    Public Const ARS_RX_BIT_CH32_ERROR As Integer = (1132)

    ' Board Types
    Public Const TORVIDEX830 As Integer = (19)
    ''' <summary>
    ''' The board-type codes are not sorted by value. The group below holds 6 to 20, interleaved
    ''' with these (20 lies between 19 and 21), and 119 stands far apart. Test board types for
    ''' equality rather than by range, and keep each code unique across both groups.
    ''' </summary>
    Public Const TORVIDEX430 As Integer = (21)
    Public Const AMCA30 As Integer = (22)
    Public Const TORVIDEX530 As Integer = (26)
    Public Const R830RX As Integer = (27)
    Public Const RARCPCI As Integer = (28)
    Public Const RAREC As Integer = (29)
    Public Const RARPCIE As Integer = (30)
    Public Const TORVIDEX430A As Integer = (31)
    Public Const TORVIDEX830X820 As Integer = (34)
    Public Const RARXMC As Integer = (35)
    Public Const RCEI830A As Integer = (36)
    Public Const RP_708 As Integer = (37)
    Public Const RAR15XT As Integer = (119)


    ''' <summary>
    ''' This second group's values fill the gaps left by the group above, so adding a code to either
    ''' group must avoid the numbers already used by the other.
    ''' </summary>
    Public Const TORVIDEX520 As Integer = (6)
    Public Const TORVIDEX620 As Integer = (10)
    Public Const TORVIDEX820 As Integer = (11)
    Public Const TORVIDEX715 As Integer = (16)
    Public Const PMC708 As Integer = (20)


    ' *************************************************************************
    '                 ARINC and 1553 Common Device Driver Constants
    ' *************************************************************************

    Public Const INTERNAL_WRAP As Integer = (1)

    ' Timetag device equiv
    Public Const BAUD_100_TIMETAG_DEV As Integer = (18)
    Public Const BAUD_125_TIMETAG_DEV As Integer = (144)
    Public Const BAUD_11_TIMETAG_DEV As Integer = (150)

    '   RP-708 specific items
    Public Const ARU_XMIT_573_HBP As Integer = (1)
    Public Const ARU_XMIT_573_BPRZ As Integer = (2)

    ''' <summary>
    ''' Two settings for label matching, 0 and 1. The SDI field they refer to is the one
    ''' ARINC_SDI_MASK and ARINC_SDI_SHIFT extract further down.
    ''' </summary>
    Public Const ARU_LABEL_ONLY As Integer = (0)
    Public Const ARU_LABEL_WITH_SDI As Integer = (1)


    Public Const ARU_CONCURRENCY_MODE As Integer = (1)

    ''' <summary>
    ''' The concurrency settings 0, 1 and 2 are consecutive values, not bits; combining 1 Or 2 gives
    ''' 3, which names no mode here.
    ''' </summary>
    Public Const AR_CONC_NONE As Integer = (0)
    Public Const AR_CONC_MULTIPROC As Integer = (1)
    Public Const AR_CONC_MULTITHRD As Integer = (2)

    Public Const ARU_SPEED_HIGH As Integer = (0)
    Public Const ARU_SPEED_LOW As Integer = (1)

    ''' <summary>
    ''' These parity settings use the same numbering as AR_ODD, AR_EVEN and AR_RAW further down (0,
    ''' 1 and 2), so the two sets produce identical values.
    ''' </summary>
    Public Const ARU_PARITY_ODD As Integer = (0)
    Public Const ARU_PARITY_EVEN As Integer = (1)
    Public Const ARU_PARITY_NONE As Integer = (2)

    ''' <summary>
    ''' General item numbers run from 1 to 39, and all fit a Short item argument. Their settings
    ''' come from the small value groups around them, such as ARU_SPEED_ and ARU_PARITY_.
    ''' </summary>
    Public Const ARU_RX_BITRATE As Integer = (1)
    Public Const ARU_TX_BITRATE As Integer = (2)
    Public Const ARU_RX_PARITY As Integer = (3)
    Public Const ARU_TX_PARITY As Integer = (4)
    Public Const ARU_RECV_MODE As Integer = (5)
    Public Const ARU_TX_BIT_ERROR As Integer = (7)
    Public Const ARU_TX_GAP_ERROR As Integer = (8)
    Public Const ARU_RX_DISABLE As Integer = (9)
    Public Const ARU_TX_DISABLE As Integer = (10)
    Public Const ARU_CHANNEL_ENABLE As Integer = (11)
    Public Const ARU_DISCRETE_OUT As Integer = (12)
    Public Const ARU_DIGITAL_OUT As Integer = (13)
    Public Const ARU_DISCRETE_IN As Integer = (14)
    Public Const ARU_DIGITAL_IN As Integer = (15)
    Public Const ARU_RX_FIFO_ENABLE As Integer = (16)
    Public Const ARU_TX_FIFO_ENABLE As Integer = (17)
    Public Const ARU_RX_MERGED_MODE As Integer = (18)
    Public Const ARU_TX_FIFO_COUNT As Integer = (19)
    Public Const ARU_FW_VERSION As Integer = (20)
    Public Const ARU_CONFIGURATION As Integer = (21)
    Public Const ARU_DIFFERENTIAL_IN As Integer = (22)
    Public Const ARU_DIFFERENTIAL_OUT As Integer = (23)
    Public Const ARU_RX_RESET As Integer = (24)
    Public Const ARU_TX_RESET As Integer = (25)

    Public Const ARU_IRIG_OUTPUT_ENABLE As Integer = (26)
    Public Const ARU_IRIG_INPUT_TIME As Integer = (27)
    Public Const ARU_RX_FIFO_COUNT As Integer = (28)
    Public Const ARU_HW_INTERRUPT_ENABLE As Integer = (29)
    Public Const ARU_HW_ENHANCE_CHECK As Integer = (30)
    Public Const ARU_HW_ENHANCE_UPDATE As Integer = (31)
    Public Const AR_CONFIG_SYSTEM_CONTROL As Integer = (32)
    ''' <summary>
    ''' AR_CONFIG_SYSTEM_CONTROL is an item number, while these two masks are bits within that
    ''' item's value: bit 0 and bit 1. Test each with And; a value of 3 has both bits set, and a
    ''' value of 2 has only the channel-select bit.
    ''' </summary>
    Public Const AR_CONFIG_SYSTEM_CONTROL_TIME_TAG_RESOLUTION_MASK As Integer = (&H1)
    Public Const AR_CONFIG_SYSTEM_CONTROL_CHANNEL_SELECT_MASK As Integer = (&H2)

    Public Const ARU_RX_MSG_COUNT As Integer = (35)
    '  sw only
    Public Const ARU_TX_MSG_COUNT As Integer = (36)
    '   hw only
    Public Const ARU_INSERT_INT_Q_ENTRY As Integer = (37)
    Public Const ARU_ACCESS_SNAPSHOT_BUFFER As Integer = (38)

    Public Const ARU_DEVICE_DISABLE As Integer = (39)

    ''' <summary>
    ''' AR_RAW adds a third value, 2, to the odd/even pair, matching ARU_PARITY_NONE in the
    ''' ARU_PARITY_ group.
    ''' </summary>
    Public Const AR_ODD As Integer = (0)
    Public Const AR_EVEN As Integer = (1)
    Public Const AR_RAW As Integer = (2)

    ''' <summary>
    ''' Here ON is 0 and OFF is 1, the reverse of a converted Boolean (CInt(True) is -1 and
    ''' CInt(False) is 0). Always pass the named constant rather than a Boolean conversion.
    ''' </summary>
    Public Const AR_WRAP_ON As Integer = (0)
    Public Const AR_WRAP_OFF As Integer = (1)

    ''' <summary>
    ''' A separate on/off pair with the values 7 and 8. Passing it where AR_WRAP_ON or AR_WRAP_OFF
    ''' is expected sends a different number.
    ''' </summary>
    Public Const AR_ON As Integer = (7)
    Public Const AR_OFF As Integer = (8)

    Public Const AR_LO As Integer = (0)
    Public Const AR_HI As Integer = (1)

    ' Added to define items currently set by pre defined set ups in cedev32.c
    Public Const ARU_XMIT_RATE As Integer = (1)
    ''' <summary>
    ''' Items 1 to 5 reuse the numbers of ARU_RX_BITRATE through ARU_RECV_MODE above; ARU_XMIT_RATE
    ''' and ARU_RX_BITRATE are both 1, for example. The call receiving the item decides which
    ''' meaning applies.
    ''' </summary>
    Public Const ARU_RECV_RATE As Integer = (2)
    Public Const ARU_PARITY As Integer = (3)
    Public Const ARU_INTERNAL_WRAP As Integer = (4)
    Public Const ARU_EXTERNAL_WRAP As Integer = (5)

    ' 429 Configuration Items
    Public Const ARU_RX_CH01_BIT_RATE As Integer = (500)
    ''' <summary>
    ''' Per-channel receive bit-rate items number from 500 as 500 + n - 1, so channel 1 is 500 and
    ''' channel 10 is 509. All 32 channels are declared, matching CEIDEV_MAX_RX_CHAN. Each
    ''' per-channel block in this file starts at a multiple of 100.
    ''' </summary>
    Public Const ARU_RX_CH02_BIT_RATE As Integer = (501)
    Public Const ARU_RX_CH03_BIT_RATE As Integer = (502)
    Public Const ARU_RX_CH04_BIT_RATE As Integer = (503)
    Public Const ARU_RX_CH05_BIT_RATE As Integer = (504)
    Public Const ARU_RX_CH06_BIT_RATE As Integer = (505)
    Public Const ARU_RX_CH07_BIT_RATE As Integer = (506)
    Public Const ARU_RX_CH08_BIT_RATE As Integer = (507)
    Public Const ARU_RX_CH09_BIT_RATE As Integer = (508)
    Public Const ARU_RX_CH10_BIT_RATE As Integer = (509)
    Public Const ARU_RX_CH11_BIT_RATE As Integer = (510)
    Public Const ARU_RX_CH12_BIT_RATE As Integer = (511)
    Public Const ARU_RX_CH13_BIT_RATE As Integer = (512)
    Public Const ARU_RX_CH14_BIT_RATE As Integer = (513)
    Public Const ARU_RX_CH15_BIT_RATE As Integer = (514)
    Public Const ARU_RX_CH16_BIT_RATE As Integer = (515)
    Public Const ARU_RX_CH17_BIT_RATE As Integer = (516)
    Public Const ARU_RX_CH18_BIT_RATE As Integer = (517)
    Public Const ARU_RX_CH19_BIT_RATE As Integer = (518)
    Public Const ARU_RX_CH20_BIT_RATE As Integer = (519)
    Public Const ARU_RX_CH21_BIT_RATE As Integer = (520)
    Public Const ARU_RX_CH22_BIT_RATE As Integer = (521)
    Public Const ARU_RX_CH23_BIT_RATE As Integer = (522)
    Public Const ARU_RX_CH24_BIT_RATE As Integer = (523)
    Public Const ARU_RX_CH25_BIT_RATE As Integer = (524)
    Public Const ARU_RX_CH26_BIT_RATE As Integer = (525)
    Public Const ARU_RX_CH27_BIT_RATE As Integer = (526)
    Public Const ARU_RX_CH28_BIT_RATE As Integer = (527)
    Public Const ARU_RX_CH29_BIT_RATE As Integer = (528)
    Public Const ARU_RX_CH30_BIT_RATE As Integer = (529)
    Public Const ARU_RX_CH31_BIT_RATE As Integer = (530)
    Public Const ARU_RX_CH32_BIT_RATE As Integer = (531)

    ''' <summary>
    ''' Transmit bit-rate items follow the same base-plus-offset rule starting at 700, so channel 20
    ''' is 700 + 19 = 719.
    ''' </summary>
    Public Const ARU_TX_CH01_BIT_RATE As Integer = (700)
    Public Const ARU_TX_CH02_BIT_RATE As Integer = (701)
    Public Const ARU_TX_CH03_BIT_RATE As Integer = (702)
    Public Const ARU_TX_CH04_BIT_RATE As Integer = (703)
    Public Const ARU_TX_CH05_BIT_RATE As Integer = (704)
    Public Const ARU_TX_CH06_BIT_RATE As Integer = (705)
    Public Const ARU_TX_CH07_BIT_RATE As Integer = (706)
    Public Const ARU_TX_CH08_BIT_RATE As Integer = (707)
    Public Const ARU_TX_CH09_BIT_RATE As Integer = (708)
    Public Const ARU_TX_CH10_BIT_RATE As Integer = (709)
    Public Const ARU_TX_CH11_BIT_RATE As Integer = (710)
    Public Const ARU_TX_CH12_BIT_RATE As Integer = (711)
    Public Const ARU_TX_CH13_BIT_RATE As Integer = (712)
    Public Const ARU_TX_CH14_BIT_RATE As Integer = (713)
    Public Const ARU_TX_CH15_BIT_RATE As Integer = (714)
    Public Const ARU_TX_CH16_BIT_RATE As Integer = (715)
    Public Const ARU_TX_CH17_BIT_RATE As Integer = (716)
    Public Const ARU_TX_CH18_BIT_RATE As Integer = (717)
    Public Const ARU_TX_CH19_BIT_RATE As Integer = (718)
    Public Const ARU_TX_CH20_BIT_RATE As Integer = (719)


    ''' <summary>
    ''' Receive parity items start at 900 and cover 32 channels, so channel 32 is 900 + 31 = 931.
    ''' </summary>
    Public Const ARU_RX_CH01_PARITY As Integer = (900)
    Public Const ARU_RX_CH02_PARITY As Integer = (901)
    Public Const ARU_RX_CH03_PARITY As Integer = (902)
    Public Const ARU_RX_CH04_PARITY As Integer = (903)
    Public Const ARU_RX_CH05_PARITY As Integer = (904)
    Public Const ARU_RX_CH06_PARITY As Integer = (905)
    Public Const ARU_RX_CH07_PARITY As Integer = (906)
    Public Const ARU_RX_CH08_PARITY As Integer = (907)
    Public Const ARU_RX_CH09_PARITY As Integer = (908)
    Public Const ARU_RX_CH10_PARITY As Integer = (909)
    Public Const ARU_RX_CH11_PARITY As Integer = (910)
    Public Const ARU_RX_CH12_PARITY As Integer = (911)
    Public Const ARU_RX_CH13_PARITY As Integer = (912)
    Public Const ARU_RX_CH14_PARITY As Integer = (913)
    Public Const ARU_RX_CH15_PARITY As Integer = (914)
    Public Const ARU_RX_CH16_PARITY As Integer = (915)
    Public Const ARU_RX_CH17_PARITY As Integer = (916)
    Public Const ARU_RX_CH18_PARITY As Integer = (917)
    Public Const ARU_RX_CH19_PARITY As Integer = (918)
    Public Const ARU_RX_CH20_PARITY As Integer = (919)
    Public Const ARU_RX_CH21_PARITY As Integer = (920)
    Public Const ARU_RX_CH22_PARITY As Integer = (921)
    Public Const ARU_RX_CH23_PARITY As Integer = (922)
    Public Const ARU_RX_CH24_PARITY As Integer = (923)
    Public Const ARU_RX_CH25_PARITY As Integer = (924)
    Public Const ARU_RX_CH26_PARITY As Integer = (925)
    Public Const ARU_RX_CH27_PARITY As Integer = (926)
    Public Const ARU_RX_CH28_PARITY As Integer = (927)
    Public Const ARU_RX_CH29_PARITY As Integer = (928)
    Public Const ARU_RX_CH30_PARITY As Integer = (929)
    Public Const ARU_RX_CH31_PARITY As Integer = (930)
    Public Const ARU_RX_CH32_PARITY As Integer = (931)

    ''' <summary>
    ''' TX_CH01_PARITY is 1100, the same number as ARS_RX_BIT_CMD_ERROR. One is an item sent to the
    ''' library and the other a result returned by it, so a result must never be compared with an
    ''' item number.
    ''' </summary>
    Public Const ARU_TX_CH01_PARITY As Integer = (1100)
    Public Const ARU_TX_CH02_PARITY As Integer = (1101)
    Public Const ARU_TX_CH03_PARITY As Integer = (1102)
    Public Const ARU_TX_CH04_PARITY As Integer = (1103)
    Public Const ARU_TX_CH05_PARITY As Integer = (1104)
    Public Const ARU_TX_CH06_PARITY As Integer = (1105)
    Public Const ARU_TX_CH07_PARITY As Integer = (1106)
    Public Const ARU_TX_CH08_PARITY As Integer = (1107)
    Public Const ARU_TX_CH09_PARITY As Integer = (1108)
    Public Const ARU_TX_CH10_PARITY As Integer = (1109)
    Public Const ARU_TX_CH11_PARITY As Integer = (1110)
    Public Const ARU_TX_CH12_PARITY As Integer = (1111)
    Public Const ARU_TX_CH13_PARITY As Integer = (1112)
    Public Const ARU_TX_CH14_PARITY As Integer = (1113)
    Public Const ARU_TX_CH15_PARITY As Integer = (1114)
    Public Const ARU_TX_CH16_PARITY As Integer = (1115)
    Public Const ARU_TX_CH17_PARITY As Integer = (1116)
    Public Const ARU_TX_CH18_PARITY As Integer = (1117)
    Public Const ARU_TX_CH19_PARITY As Integer = (1118)
    Public Const ARU_TX_CH20_PARITY As Integer = (1119)

    Public Const ARU_RX_CH01_SDI_FILTER As Integer = (1300)
    Public Const ARU_RX_CH02_SDI_FILTER As Integer = (1301)
    Public Const ARU_RX_CH03_SDI_FILTER As Integer = (1302)
    Public Const ARU_RX_CH04_SDI_FILTER As Integer = (1303)
    Public Const ARU_RX_CH05_SDI_FILTER As Integer = (1304)
    Public Const ARU_RX_CH06_SDI_FILTER As Integer = (1305)
    Public Const ARU_RX_CH07_SDI_FILTER As Integer = (1306)
    Public Const ARU_RX_CH08_SDI_FILTER As Integer = (1307)
    Public Const ARU_RX_CH09_SDI_FILTER As Integer = (1308)
    Public Const ARU_RX_CH10_SDI_FILTER As Integer = (1309)
    Public Const ARU_RX_CH11_SDI_FILTER As Integer = (1310)
    Public Const ARU_RX_CH12_SDI_FILTER As Integer = (1311)
    Public Const ARU_RX_CH13_SDI_FILTER As Integer = (1312)
    Public Const ARU_RX_CH14_SDI_FILTER As Integer = (1313)
    Public Const ARU_RX_CH15_SDI_FILTER As Integer = (1314)
    Public Const ARU_RX_CH16_SDI_FILTER As Integer = (1315)
    Public Const ARU_RX_CH17_SDI_FILTER As Integer = (1316)
    Public Const ARU_RX_CH18_SDI_FILTER As Integer = (1317)
    Public Const ARU_RX_CH19_SDI_FILTER As Integer = (1318)
    Public Const ARU_RX_CH20_SDI_FILTER As Integer = (1319)

    ''' <summary>
    ''' The SDI filter and SDI value items pair up per channel, 200 apart: channel n's filter is
    ''' 1300 + n - 1 and its value 1500 + n - 1, so channel 4 uses 1303 and 1503. Both blocks cover
    ''' 20 channels.
    ''' </summary>
    Public Const ARU_RX_CH01_SDI_VALUE As Integer = (1500)
    Public Const ARU_RX_CH02_SDI_VALUE As Integer = (1501)
    Public Const ARU_RX_CH03_SDI_VALUE As Integer = (1502)
    Public Const ARU_RX_CH04_SDI_VALUE As Integer = (1503)
    Public Const ARU_RX_CH05_SDI_VALUE As Integer = (1504)
    Public Const ARU_RX_CH06_SDI_VALUE As Integer = (1505)
    Public Const ARU_RX_CH07_SDI_VALUE As Integer = (1506)
    Public Const ARU_RX_CH08_SDI_VALUE As Integer = (1507)
    Public Const ARU_RX_CH09_SDI_VALUE As Integer = (1508)
    Public Const ARU_RX_CH10_SDI_VALUE As Integer = (1509)
    Public Const ARU_RX_CH11_SDI_VALUE As Integer = (1510)
    Public Const ARU_RX_CH12_SDI_VALUE As Integer = (1511)
    Public Const ARU_RX_CH13_SDI_VALUE As Integer = (1512)
    Public Const ARU_RX_CH14_SDI_VALUE As Integer = (1513)
    Public Const ARU_RX_CH15_SDI_VALUE As Integer = (1514)
    Public Const ARU_RX_CH16_SDI_VALUE As Integer = (1515)
    Public Const ARU_RX_CH17_SDI_VALUE As Integer = (1516)
    Public Const ARU_RX_CH18_SDI_VALUE As Integer = (1517)
    Public Const ARU_RX_CH19_SDI_VALUE As Integer = (1518)
    Public Const ARU_RX_CH20_SDI_VALUE As Integer = (1519)

    Public Const ARU_RX1_4_THRESH_VALUE As Integer = (160)
    Public Const ARU_RX5_8_THRESH_VALUE As Integer = (161)
    Public Const ARU_RX9_10_THRESH_VALUE As Integer = (162)
    Public Const ARU_RX11_12_THRESH_VALUE As Integer = (163)
    Public Const ARU_INPUT_THRESH_VALUE As Integer = (164)
    Public Const ARU_TRANSMIT_VOLT_VALUE As Integer = (165)
    Public Const ARU_PARAMETERIC_SUPPORT As Integer = (170)
    Public Const ARU_DISCRETE_VALUES As Integer = (175)

    ''' <summary>
    ''' Transmit injection items come in three blocks of 20 channels, each 200 apart. Channel n's
    ''' item is 3300, 3500 or 3700 plus n - 1.
    ''' </summary>
    Public Const ARU_TX_CH01_HB_INJ As Integer = (3300)
    Public Const ARU_TX_CH02_HB_INJ As Integer = (3301)
    Public Const ARU_TX_CH03_HB_INJ As Integer = (3302)
    Public Const ARU_TX_CH04_HB_INJ As Integer = (3303)
    Public Const ARU_TX_CH05_HB_INJ As Integer = (3304)
    Public Const ARU_TX_CH06_HB_INJ As Integer = (3305)
    Public Const ARU_TX_CH07_HB_INJ As Integer = (3306)
    Public Const ARU_TX_CH08_HB_INJ As Integer = (3307)
    Public Const ARU_TX_CH09_HB_INJ As Integer = (3308)
    Public Const ARU_TX_CH10_HB_INJ As Integer = (3309)
    Public Const ARU_TX_CH11_HB_INJ As Integer = (3310)
    Public Const ARU_TX_CH12_HB_INJ As Integer = (3311)
    Public Const ARU_TX_CH13_HB_INJ As Integer = (3312)
    Public Const ARU_TX_CH14_HB_INJ As Integer = (3313)
    Public Const ARU_TX_CH15_HB_INJ As Integer = (3314)
    Public Const ARU_TX_CH16_HB_INJ As Integer = (3315)
    Public Const ARU_TX_CH17_HB_INJ As Integer = (3316)
    Public Const ARU_TX_CH18_HB_INJ As Integer = (3317)
    Public Const ARU_TX_CH19_HB_INJ As Integer = (3318)
    Public Const ARU_TX_CH20_HB_INJ As Integer = (3319)

    Public Const ARU_TX_CH01_LB_INJ As Integer = (3500)
    Public Const ARU_TX_CH02_LB_INJ As Integer = (3501)
    Public Const ARU_TX_CH03_LB_INJ As Integer = (3502)
    Public Const ARU_TX_CH04_LB_INJ As Integer = (3503)
    Public Const ARU_TX_CH05_LB_INJ As Integer = (3504)
    Public Const ARU_TX_CH06_LB_INJ As Integer = (3505)
    Public Const ARU_TX_CH07_LB_INJ As Integer = (3506)
    Public Const ARU_TX_CH08_LB_INJ As Integer = (3507)
    Public Const ARU_TX_CH09_LB_INJ As Integer = (3508)
    Public Const ARU_TX_CH10_LB_INJ As Integer = (3509)
    Public Const ARU_TX_CH11_LB_INJ As Integer = (3510)
    Public Const ARU_TX_CH12_LB_INJ As Integer = (3511)
    Public Const ARU_TX_CH13_LB_INJ As Integer = (3512)
    Public Const ARU_TX_CH14_LB_INJ As Integer = (3513)
    Public Const ARU_TX_CH15_LB_INJ As Integer = (3514)
    Public Const ARU_TX_CH16_LB_INJ As Integer = (3515)
    Public Const ARU_TX_CH17_LB_INJ As Integer = (3516)
    Public Const ARU_TX_CH18_LB_INJ As Integer = (3517)
    Public Const ARU_TX_CH19_LB_INJ As Integer = (3518)
    Public Const ARU_TX_CH20_LB_INJ As Integer = (3519)

    ''' <summary>
    ''' Following that rule, channel 7's gap item is 3700 + 6 = 3706.
    ''' </summary>
    Public Const ARU_TX_CH01_GAP_INJ As Integer = (3700)
    Public Const ARU_TX_CH02_GAP_INJ As Integer = (3701)
    Public Const ARU_TX_CH03_GAP_INJ As Integer = (3702)
    Public Const ARU_TX_CH04_GAP_INJ As Integer = (3703)
    Public Const ARU_TX_CH05_GAP_INJ As Integer = (3704)
    Public Const ARU_TX_CH06_GAP_INJ As Integer = (3705)
    Public Const ARU_TX_CH07_GAP_INJ As Integer = (3706)
    Public Const ARU_TX_CH08_GAP_INJ As Integer = (3707)
    Public Const ARU_TX_CH09_GAP_INJ As Integer = (3708)
    Public Const ARU_TX_CH10_GAP_INJ As Integer = (3709)
    Public Const ARU_TX_CH11_GAP_INJ As Integer = (3710)
    Public Const ARU_TX_CH12_GAP_INJ As Integer = (3711)
    Public Const ARU_TX_CH13_GAP_INJ As Integer = (3712)
    Public Const ARU_TX_CH14_GAP_INJ As Integer = (3713)
    Public Const ARU_TX_CH15_GAP_INJ As Integer = (3714)
    Public Const ARU_TX_CH16_GAP_INJ As Integer = (3715)
    Public Const ARU_TX_CH17_GAP_INJ As Integer = (3716)
    Public Const ARU_TX_CH18_GAP_INJ As Integer = (3717)
    Public Const ARU_TX_CH19_GAP_INJ As Integer = (3718)
    Public Const ARU_TX_CH20_GAP_INJ As Integer = (3719)

    ''' <summary>
    ''' Shut-off items cover 16 transmit channels from 1700, so channel 16 is 1715, and they sit
    ''' just above the SDI value block that ends at 1519.
    ''' </summary>
    Public Const ARU_TX_CH01_SHUT_OFF As Integer = (1700)
    Public Const ARU_TX_CH02_SHUT_OFF As Integer = (1701)
    Public Const ARU_TX_CH03_SHUT_OFF As Integer = (1702)
    Public Const ARU_TX_CH04_SHUT_OFF As Integer = (1703)
    Public Const ARU_TX_CH05_SHUT_OFF As Integer = (1704)
    Public Const ARU_TX_CH06_SHUT_OFF As Integer = (1705)
    Public Const ARU_TX_CH07_SHUT_OFF As Integer = (1706)
    Public Const ARU_TX_CH08_SHUT_OFF As Integer = (1707)
    Public Const ARU_TX_CH09_SHUT_OFF As Integer = (1708)
    Public Const ARU_TX_CH10_SHUT_OFF As Integer = (1709)
    Public Const ARU_TX_CH11_SHUT_OFF As Integer = (1710)
    Public Const ARU_TX_CH12_SHUT_OFF As Integer = (1711)
    Public Const ARU_TX_CH13_SHUT_OFF As Integer = (1712)
    Public Const ARU_TX_CH14_SHUT_OFF As Integer = (1713)
    Public Const ARU_TX_CH15_SHUT_OFF As Integer = (1714)
    Public Const ARU_TX_CH16_SHUT_OFF As Integer = (1715)

    Public Const ARU_DISCRETE_IN1 As Integer = (260)
    Public Const ARU_DISCRETE_IN2 As Integer = (261)
    Public Const ARU_DISCRETE_IN3 As Integer = (262)
    Public Const ARU_DISCRETE_IN4 As Integer = (263)

    ''' <summary>
    ''' Each discrete output item is its matching input item plus 8: input 2 is 261 and output 2 is
    ''' 269.
    ''' </summary>
    Public Const ARU_DISCRETE_OUT1 As Integer = (268)
    Public Const ARU_DISCRETE_OUT2 As Integer = (269)
    Public Const ARU_DISCRETE_OUT3 As Integer = (270)
    Public Const ARU_DISCRETE_OUT4 As Integer = (271)

    Public Const ARU_GET_DATA As Integer = (284)
    Public Const ARU_PUT_DATA As Integer = (285)
    Public Const ARU_FILTER_LABEL As Integer = (286)
    Public Const ARU_BYPASS_INIT_WRAP_TEST As Integer = (320)
    Public Const ARU_MULTITHREAD_PROTECT As Integer = (321)
    Public Const ARU_DISCRETE_RAW As Integer = (322)
    Public Const ARU_FAST_SLEW_RATE As Integer = (323)

    ' API IRIG Timer Configurations
    Public Const ARU_RX_TIMETAG_MODE As Integer = (440)
    ''' <summary>
    ''' The IRIG timer items (440 to 447) and the board-query items that follow them (448 to 461)
    ''' form one unbroken run of numbers.
    ''' </summary>
    Public Const ARU_IRIG_WRAP_ENABLE As Integer = (441)
    Public Const ARU_IRIG_INPUT_THRESHOLD As Integer = (442)
    Public Const ARU_IRIG_ADJUST_THRESHOLD As Integer = (443)
    Public Const ARU_IRIG_QUICK_ADJUSTMENT As Integer = (444)
    Public Const ARU_IRIG_AVAILABLE As Integer = (445)
    Public Const ARU_IRIG_SET_BIAS As Integer = (446)
    Public Const ARU_IRIG_CALIBRATED As Integer = (447)

    Public Const ARU_CHAN_COUNT_429 As Integer = (448)
    Public Const ARU_CHAN_COUNT_573 As Integer = (449)
    Public Const ARU_CHAN_COUNT_DISC As Integer = (450)
    Public Const ARU_CHAN_COUNT_DIFF As Integer = (451)
    Public Const ARU_SERIAL_NUMBER As Integer = (452)
    Public Const ARU_HW_FPGA_TEMPERATURE As Integer = (453)
    Public Const ARU_HW_1PT0V_PWR_SUPPLY As Integer = (454)
    Public Const ARU_HW_2PT5V_PWR_SUPPLY As Integer = (455)
    Public Const ARU_SPECIAL_PROGRAMMABLE_CONFIG As Integer = (456)
    Public Const ARU_CONFIG_PROGRAMMABLE_CHAN As Integer = (457)
    Public Const ARU_READ_RAR_XMC_FW_BUILD_NUMBER As Integer = (458)
    Public Const ARU_RX_MSG_SIZE_24BIT As Integer = (459)
    Public Const ARU_TX_MSG_SIZE_24BIT As Integer = (460)
    Public Const ARU_PCI_INTERRUPT_ENABLE As Integer = (461)

    '******************************************************************************
    '                               573 Specific
    '******************************************************************************

    Public Const ARU_573_RATE_SIZE_384_32 As Integer = (0)
    ''' <summary>
    ''' Index values 0 to 7 for a combined rate and sub-frame size. As the names show, index n pairs
    ''' 384 × 2^n with 32 × 2^n, so index 3 pairs 3072 with 256.
    ''' </summary>
    Public Const ARU_573_RATE_SIZE_768_64 As Integer = (1)
    Public Const ARU_573_RATE_SIZE_1536_128 As Integer = (2)
    Public Const ARU_573_RATE_SIZE_3072_256 As Integer = (3)
    Public Const ARU_573_RATE_SIZE_6144_512 As Integer = (4)
    Public Const ARU_573_RATE_SIZE_12288_1024 As Integer = (5)
    Public Const ARU_573_RATE_SIZE_24576_2048 As Integer = (6)
    Public Const ARU_573_RATE_SIZE_49152_4096 As Integer = (7)

    ''' <summary>
    ''' Speeds are given here as literal rates rather than indexes. Each doubles the one before, 384
    ''' × 2^k for k from 0 to 6, so 24576 = 384 × 64. A call expecting the index form would read 384
    ''' as an out-of-range index.
    ''' </summary>
    Public Const ARU_573_SPEED_384 As Integer = (384)
    Public Const ARU_573_SPEED_768 As Integer = (768)
    Public Const ARU_573_SPEED_1536 As Integer = (1536)
    Public Const ARU_573_SPEED_3072 As Integer = (3072)
    Public Const ARU_573_SPEED_6144 As Integer = (6144)
    Public Const ARU_573_SPEED_12288 As Integer = (12288)
    Public Const ARU_573_SPEED_24576 As Integer = (24576)
    ''' <summary>
    ''' DEFAULT_BUS_SPEED aliases ARU_573_SPEED_384, so it holds the literal speed 384, not index 0,
    ''' and it changes if that constant changes.
    ''' </summary>
    Public Const DEFAULT_BUS_SPEED As Integer = ARU_573_SPEED_384

    ''' <summary>
    ''' Sub-frame sizes are the powers of two from 2^6 = 64 to 2^13 = 8192.
    ''' </summary>
    Public Const ARU_573_SUB_FRAME_64 As Integer = (64)
    Public Const ARU_573_SUB_FRAME_128 As Integer = (128)
    Public Const ARU_573_SUB_FRAME_256 As Integer = (256)
    Public Const ARU_573_SUB_FRAME_512 As Integer = (512)
    Public Const ARU_573_SUB_FRAME_1024 As Integer = (1024)
    Public Const ARU_573_SUB_FRAME_2048 As Integer = (2048)
    Public Const ARU_573_SUB_FRAME_4096 As Integer = (4096)
    Public Const ARU_573_SUB_FRAME_8192 As Integer = (8192)
    ''' <summary>
    ''' DEFAULT_FRAME_SIZE follows ARU_573_SUB_FRAME_64 in the same way that DEFAULT_BUS_SPEED
    ''' follows the 384 speed.
    ''' </summary>
    Public Const DEFAULT_FRAME_SIZE As Integer = ARU_573_SUB_FRAME_64

    ''' <summary>
    ''' Slew-rate settings 0 and 1, which are values for the ARU_573_TX_SLEW_RATE item (305) below.
    ''' </summary>
    Public Const ARU_573_TX_SLEW_10PT0 As Integer = (0)
    Public Const ARU_573_TX_SLEW_1PT5 As Integer = (1)

    Public Const ARU_573_RX_ENABLE As Integer = (300)
    Public Const ARU_573_RX_AUTO_DETECT As Integer = (301)
    Public Const ARU_573_RX_BPRZ_SELECT As Integer = (302)
    Public Const ARU_573_RX_SUBFRAME_SIZE As Integer = (304)
    Public Const ARU_573_TX_SLEW_RATE As Integer = (305)

    'For the next four constants, 0x10000+sync_word can be use for non-data sync words
    Public Const ARU_573_SYNC_WORD1 As Integer = (307)
    Public Const ARU_573_SYNC_WORD2 As Integer = (308)
    Public Const ARU_573_SYNC_WORD3 As Integer = (309)
    Public Const ARU_573_SYNC_WORD4 As Integer = (310)
    '*************** COMBO
    Public Const ARU_573_SYNC_WORD12 As Integer = (311)
    Public Const ARU_573_SYNC_WORD34 As Integer = (312)
    Public Const ARU_573_TX_BPRZ_SELECT As Integer = (313)
    Public Const ARU_573_TX_HBP_SELECT As Integer = (314)

    ''' <summary>
    ''' These are 0/1 selectors. TRANSMIT_CHANNEL and RECEIVE_CHANNEL reuse the same two numbers as
    ''' INTERNAL and EXTERNAL, so only the receiving parameter gives them meaning.
    ''' </summary>
    Public Const INTERNAL As Integer = 0
    Public Const EXTERNAL As Integer = 1
    Public Const TRANSMIT_CHANNEL As Integer = 0
    Public Const RECEIVE_CHANNEL As Integer = 1
    Public Const EXIT_KEY As Integer = 27

    ''' <summary>
    ''' PARITY_BIT is bit 31. As an Integer literal, &amp;H80000000 is negative (-2147483648), so
    ''' word And PARITY_BIT is nonzero but negative when the bit is set; test it with &lt;&gt; 0,
    ''' not &gt; 0. DATA_BITS keeps bits 0 to 30, so &amp;HC0000012 And DATA_BITS = &amp;H40000012.
    ''' </summary>
    Public Const PARITY_BIT As Integer = &H80000000
    Public Const DATA_BITS As Integer = &H7FFFFFFF

    Public Const ARU_BUFFERED As Integer = (0)
    Public Const ARU_DEDICATED As Integer = (1)
    Public Const ARU_MERGED As Integer = (2)

    ''' <summary>
    ''' These are distinct single bits that can be set together, so test each one with And. A status
    ''' of 5 means a message is available and an overflow was detected, but no invalid message was
    ''' seen.
    ''' </summary>
    Public Const AR_BUFFER_MSG_AVAILABLE As Integer = (&H1)
    Public Const AR_INVALID_MSG_DETECTED As Integer = (&H2)
    Public Const AR_BUFFER_OVERFLOW_DETECTED As Integer = (&H4)

    ''' <summary>
    ''' ARU_ALL_LABELS, 511, lies above the 0 to 255 range that ARINC_LABEL_MASK allows, so it can
    ''' never equal a real label.
    ''' </summary>
    Public Const ARU_ALL_LABELS As Integer = (511)
    Public Const ARU_FILTER_OFF As Integer = (0)
    Public Const ARU_FILTER_ON As Integer = (1)

    Public Const LABEL_FILTER_ARRAY_SIZE As Integer = 8
    ''' <summary>
    ''' The label is the low 8 bits and the SDI is the next two bits; ARINC_SDI_MASK is 3 * 256 =
    ''' &amp;H300. For the word &amp;H312, the label is &amp;H312 And ARINC_LABEL_MASK = &amp;H12,
    ''' and the SDI is (&amp;H312 And ARINC_SDI_MASK) &gt;&gt; ARINC_SDI_SHIFT = 3.
    ''' </summary>
    Public Const ARINC_LABEL_MASK As Integer = (255)
    Public Const ARINC_SDI_MASK As Integer = (3 * 256)
    Public Const ARINC_SDI_SHIFT As Integer = 8

    'TIME TAG SOURCES
    Public Const AR_TIMETAG_EXT_IRIG_64BIT As Integer = (0)
    ''' <summary>
    ''' The time-tag source selectors run consecutively from 0 to 14. Their names mark 64-bit or
    ''' 32-bit sources, and both widths fit the Int64 fields of AR_TIMETAG_TYPE.
    ''' </summary>
    Public Const AR_TIMETAG_INT_USEC_64BIT As Integer = (1)
    Public Const AR_TIMETAG_HOST_USEC_64BIT As Integer = (2)
    Public Const AR_TIMETAG_INT_20USEC_32BIT As Integer = (3)
    Public Const AR_TIMETAG_INT_MSEC_32BIT As Integer = (4)
    Public Const AR_TIMETAG_EXT_IRIG_REF_64BIT As Integer = (5)
    Public Const AR_TIMER_X20_COMPAT_32BIT As Integer = (6)
    Public Const AR_TIMETAG_HOST_SEC_32BIT As Integer = (7)
    Public Const AR_TIMETAG_REF_IRIG_64BIT As Integer = (8)
    ' Logging IRIG timetag for setting/adjusting timetag precision
    Public Const AR_LOG_EXT_IRIG_SAMPLE As Integer = (9)
    Public Const AR_TIMETAG_EXT_IRIG_RAW As Integer = (10)
    ''' <summary>
    ''' The four 1553 sync sources are consecutive, so channel n (1 to 4) is 10 + n, and channel 3
    ''' is 13.
    ''' </summary>
    Public Const AR_TIMETAG_SYNC_1553_CH1 As Integer = (11)
    Public Const AR_TIMETAG_SYNC_1553_CH2 As Integer = (12)
    Public Const AR_TIMETAG_SYNC_1553_CH3 As Integer = (13)
    Public Const AR_TIMETAG_SYNC_1553_CH4 As Integer = (14)
    '*******************************************************************************
    '********************************* STRUCTURES *********************************
    '*******************************************************************************

    Public Structure AR_TIMETAG_TYPE
        ''' <summary>
        ''' The structure is passed ByRef to ar_convert_time_to_string,
        ''' ar_convert_1553_time_to_string, ar_getnext_xt and ar_getword_xt. A VB structure lays out
        ''' its fields in declaration order by default, so these three Int64 fields form a 24-byte
        ''' block; they must keep their order and width for the library to read them correctly.
        ''' </summary>
        Dim timeTagFormat As Int64 'time tag format IDs
        Dim timeTag As Int64 'up to 64 bit timetag
        Dim referenceTimeTag As Int64 'up to 64 bit timetag
    End Structure

    Public Const AR_TD_DATE As Integer = (0)
    Public Const AR_TD_IRIG As Integer = (1)

    '*******************************************************************************
    '****************************** Built-In-Tests (BIT) **************************
    '*******************************************************************************
    Public Const AR_BIT_BASIC_STARTUP As Integer = (0)
    Public Const AR_BIT_FULL_STARTUP As Integer = (1)
    Public Const AR_BIT_PERIODIC As Integer = (2)
    Public Const AR_BIT_INT_LOOPBACK As Integer = (3)
    Public Const AR_BIT_EXT_LOOPBACK As Integer = (4)
    '  This group is for ARINC only and is not necessarly contiguous.
    Public Const AR_BIT_PARTIAL_SRAM As Integer = (8)
    Public Const AR_BIT_FULL_SRAM As Integer = (9)
    '  This is for ARINC only.  It allows you to set the BIT for either INTERNAL or
    '  EXTERNAL loopback
    Public Const AR_BIT_RX_LOOPBACK As Integer = (10)
    ''' <summary>
    ''' The SRAM selector range is inclusive: 1123 - 100 + 1 = 1024 values. It sits well above the
    ''' single test codes 0 to 10, so the two sets never overlap.
    ''' </summary>
    Public Const AR_BIT_SELECT_SRAM_MIN As Integer = (100)
    Public Const AR_BIT_SELECT_SRAM_MAX As Integer = (1123)

    '*******************************************************************************
    '******************** SCHEDULED MESSAGE API DEFINITIONS ***********************
    '*******************************************************************************
    Public Const ARU_SCHED_MSG_INFINITE As Integer = (-1)

    '  308xRAR only
    Public Const ARU_1553_CHANNEL_INITIALIZED As Integer = (10000)
    ''' <summary>
    ''' The 1553 items run from 10000 to 10011, far above every 429 item number, and still fit a
    ''' Short item argument.
    ''' </summary>
    Public Const ARU_1553_CHANNEL_STATUS As Integer = (10001)
    Public Const ARU_1553_DISCRETE_USE As Integer = (10002)
    Public Const ARU_1553_TRIGGER_USE As Integer = (10003)
    Public Const ARU_1553_RT_ADDRESS As Integer = (10004)
    Public Const ARU_1553_OPERATIONAL_MODE As Integer = (10005)
    Public Const ARU_1553_TIME_TAG_MODE As Integer = (10006)
    Public Const ARU_1553_TIME_TAG_INIT As Integer = (10007)
    Public Const ARU_1553_TIME_TAG_DISPLAY As Integer = (10008)
    Public Const ARU_1553_TIME_PERIOD As Integer = (10009)
    Public Const ARU_1553_INITIAL_TIME_LOW As Integer = (10010)
    Public Const ARU_1553_INITIAL_TIME_HIGH As Integer = (10011)

    '**************************************************************************
    '  This offset can be used to specify the alternate 717 configuration for
    '  a card.
    Public Const CEIDEV_ALT_CONFIG_717_SHIFT As Integer = (8)
    '  This is for use to Backward compatible with the MCFG_TORVIDEX520_BAUD_125_115200
    Public Const CEIDEV_ALT_CONFIGURATION_717 As Integer = (256)

    '  Number of configurations currently supported.
    Public Const CEIDEV_NUM_CONFIGURATIONS As Integer = (21)

    '  Following are the ARINC and 1553 configurations
    Public Const CEIDEV_CONFIG_TORVIDEX830 As Integer = (7)
    ''' <summary>
    ''' Configuration ids run from 7 to 20, which fits CEIDEV_NUM_CONFIGURATIONS of 21 ids (0 to
    ''' 20). All are below 32, so CEIDEV_CONFIGURATION_MASK (31, five bits) keeps them whole. The
    ''' alternate-717 flag, 256 = 1 &lt;&lt; CEIDEV_ALT_CONFIG_717_SHIFT, sits above those five
    ''' bits, so (256 + 14) And 31 = 14.
    ''' </summary>
    Public Const CEIDEV_CONFIG_TORVIDEX430 As Integer = (8)
    Public Const CEIDEV_CONFIG_AMCA30 As Integer = (9)
    Public Const CEIDEV_CONFIG_TORVIDEX530 As Integer = (10)
    Public Const CEIDEV_CONFIG_R830RX As Integer = (11)
    Public Const CEIDEV_CONFIG_RAR_CPCI As Integer = (12)
    Public Const CEIDEV_CONFIG_RAR_EC As Integer = (13)
    Public Const CEIDEV_CONFIG_RAR_PCIE As Integer = (14)
    Public Const CEIDEV_CONFIG_TORVIDEX430A As Integer = (15)
    Public Const CEIDEV_CONFIG_RAR15 As Integer = (16)
    Public Const CEIDEV_CONFIG_RAR15XT As Integer = (17)
    Public Const CEIDEV_CONFIG_R830X820 As Integer = (18)
    Public Const CEIDEV_CONFIG_RAR_XMC As Integer = (19)
    Public Const CEIDEV_CONFIG_RCEI830A As Integer = (20)

    Public Const CEIDEV_CONFIGURATION_MASK As Integer = (31)
    ''' <summary>
    ''' CEIDEV_CHANNEL_MASK keeps the values 0 to 255, exactly CEIDEV_MAX_CHANNELS (256) values. The
    ''' software limits below cap receive and transmit at 32 channels each, and the RAR-15XT limit
    ''' caps transmit at 8.
    ''' </summary>
    Public Const CEIDEV_MAX_CHANNELS As Integer = (256)
    Public Const CEIDEV_CHANNEL_MASK As Integer = (255)

    ' Current SW channel limits
    Public Const CEIDEV_MAX_RX_CHAN As Integer = (32)
    Public Const CEIDEV_MAX_TX_CHAN As Integer = (32)

    ' RAR-15XT channel limits
    Public Const CEIDEV_RAR15_XT_MAX_TX_CHAN As Integer = (8)

    ''' <summary>
    ''' These masks split a 573 word: bit 15 is sync (&amp;H8000), bits 12 and 13 are the subframe
    ''' (&amp;H3000), and bits 0 to 11 are data (&amp;HFFF). For &amp;HB123, sync is set, the
    ''' subframe is (&amp;HB123 And &amp;H3000) &gt;&gt; 12 = 3, and the data is &amp;H123. In a
    ''' 16-bit Short, as ar_put_573_frame takes, a word with bit 15 set is negative (&amp;H8123 is
    ''' -32477), and CShort(&amp;H8123) overflows when integer overflow checks are on.
    ''' </summary>
    Public Const CEIDEV_573_SYNC_MASK As Integer = &H8000
    Public Const CEIDEV_573_SUBFRAME_MASK As Integer = (&H3000)
    Public Const CEIDEV_573_DATA_MASK As Integer = (&HFFF)
    ''' <summary>
    ''' A shift of 16 places a flag at 1 &lt;&lt; 16 = &amp;H10000, the offset that the sync-word
    ''' note above adds for non-data sync words, so &amp;H10000 + &amp;H0247 = &amp;H10247 leaves
    ''' the low 16 bits unchanged.
    ''' </summary>
    Public Const CEIDEV_573_SYNCH_SHIFT As Integer = 16

#End Region

End Class
