' Binds the native CDEV_API.dll board library into Arinc through VB Declare statements, so callers
' reach every board function as a member of Arinc (Declare members are implicitly Shared) with no
' managed code in between. Each Declare fixes the exact widths the library receives: Short is
' 16-bit, Integer 32-bit and Long 64-bit, and ByRef passes an address instead of a value. Changing
' a type or the ByVal/ByRef choice here therefore changes what the native side reads, even though
' the VB call sites still compile. No Ansi, Unicode or Auto modifier appears, so String arguments
' marshal as ANSI text. Results that are status codes are compared with the ARS_ constants in
' Arinc.vb, and the structures passed by reference are declared in the other Arinc parts.
Imports System.Runtime.InteropServices

Partial Public Class Arinc

#Region "function Declarations"
    '*** Board database access
    Declare Function ar_assign_scheduler_start_offsets Lib "CDEV_API.dll" (ByVal board As Short) As Integer
    Declare Function ar_board_test Lib "CDEV_API.dll" (ByVal board As Short, ByVal testType As Short) As Short
    Declare Function ar_bypass_wrap_test Lib "CDEV_API.dll" (ByVal board As Short, ByVal bypass As Short) As Short
    Declare Function ar_channel_configuration_from_xml_file Lib "CDEV_API.dll" (ByRef pcSMFileName As String, ByVal cint16BrdIdx As Short) As Short
    Declare Function ar_close Lib "CDEV_API.dll" (ByVal board As Short) As Short
    ''' <summary>
    ''' A Sub, so clearing the receive count returns no status and a failure here cannot be detected
    ''' from the call itself.
    ''' </summary>
    Declare Sub ar_clr_rx_count Lib "CDEV_API.dll" (ByVal board As Short, ByVal channel As Short)

    ''' <summary>
    ''' Argument order differs between the two channel-configuration loaders: the XML loader takes
    ''' the file name first and the board index second, while this text loader takes the board
    ''' first. Copy the order from each declaration rather than from its neighbour.
    ''' </summary>
    Declare Function ar_config_channels_from_txt_file Lib "CDEV_API.dll" (ByVal BoardIdx As Short, ByRef cfgFileName As String) As Short

    ''' <summary>
    ''' timeIn is passed by reference, so the library reads the three Int64 fields of
    ''' AR_TIMETAG_TYPE in their declared order; the 1553 variant below takes the same arguments in
    ''' the same order.
    ''' </summary>
    Declare Sub ar_convert_time_to_string Lib "CDEV_API.dll" (ByVal board As Short, ByVal displayFormat As Short, ByRef timeIn As AR_TIMETAG_TYPE, ByRef timeString As String)
    Declare Sub ar_convert_1553_time_to_string Lib "CDEV_API.dll" (ByVal board As Short, ByVal displayFormat As Short, ByRef timeIn As AR_TIMETAG_TYPE, ByRef timeString As String)
    Declare Function ar_define_messages_from_txt_file Lib "CDEV_API.dll" (ByRef cfgFileName As String) As Short
    Declare Function ar_define_messages_from_xml_file Lib "CDEV_API.dll" (ByRef pcSMFileName As String) As Short

    Declare Function ar_define_msg Lib "CDEV_API.dll" (ByVal board As Short, ByVal channel As Short, ByVal rate1 As Short, ByVal start As Short, ByVal data As Integer) As Short
    ''' <summary>
    ''' The entry array is marshalled as a pointer to its first element with no length attached, so
    ''' it must hold at least numberOfEntries items. Each AR_SCHEDULED_MSG_ENTRY_TYPE carries its
    ''' own board and channel, and no separate board argument appears. The structure has only
    ''' Integer fields, so its managed and native layouts agree.
    ''' </summary>
    Declare Function ar_define_msg_block Lib "CDEV_API.dll" (ByVal numberOfEntries As Integer, <[In], Out, MarshalAs(UnmanagedType.LPArray)> ByVal messageEntry() As AR_SCHEDULED_MSG_ENTRY_TYPE) As Short
    ''' <summary>
    ''' Returns Integer, unlike the Short result of ar_label_filter, and takes sdi and essm in
    ''' addition to that call's board, channel, label and action arguments.
    ''' </summary>
    Declare Function ar_enh_label_filter Lib "CDEV_API.dll" (ByVal board As Short, ByVal channel As Short, ByVal label As Short, ByVal sdi As Short, ByVal essm As Short, ByVal action As Short) As Integer

    Declare Function ar_execute_bit Lib "CDEV_API.dll" (ByVal board As Short, ByVal test_type As Short) As Short

    ''' <summary>
    ''' Board and channel are Integer here, not Short as in most calls, and the width must stay as
    ''' declared. ARINCData and TimeTag each reach the library only as a pointer, so both must be
    ''' allocated with at least MaxWords elements before the call; the In/Out attributes copy their
    ''' contents back to the managed arrays afterwards.
    ''' </summary>
    Declare Function ar_getblock Lib "CDEV_API.dll" (ByVal board As Integer, ByVal channel As Integer, ByVal MaxWords As Integer, ByVal Offset717 As Integer, ByRef ActualCount As Integer, <[In], Out, MarshalAs(UnmanagedType.LPArray)> ByVal ARINCData() As Integer, <[In], Out, MarshalAs(UnmanagedType.LPArray)> ByVal TimeTag() As Integer) As Integer
    ''' <summary>
    ''' data, timeTagMsw and timeTagLsw are three separate pointer-only arrays, and each needs room
    ''' for maxMessages entries. msgChan is a single ByRef Integer, not an array.
    ''' </summary>
    Declare Function ar_getblock_t Lib "CDEV_API.dll" (ByVal board As Integer, ByVal channel As Integer, ByVal maxMessages As Integer, ByRef actualCount As Integer, ByRef msgChan As Integer, <[In], Out, MarshalAs(UnmanagedType.LPArray)> ByVal data() As Integer, <[In], Out, MarshalAs(UnmanagedType.LPArray)> ByVal timeTagMsw() As Integer, <[In], Out, MarshalAs(UnmanagedType.LPArray)> ByVal timeTagLsw() As Integer) As Integer

    '*** Board information and configuration
    Declare Function ar_get_boardtype Lib "CDEV_API.dll" (ByVal board As Short) As Short
    ''' <summary>
    ''' The configuration value is the return value itself. ar_get_device_config and
    ''' ar_get_573_config instead write the value through a ByRef argument and return a Short.
    ''' </summary>
    Declare Function ar_get_config Lib "CDEV_API.dll" (ByVal board As Short, ByVal item As Short) As Integer
    Declare Function ar_get_device_config Lib "CDEV_API.dll" (ByVal board As Short, ByVal channel As Short, ByVal item As Short, ByRef value As Short) As Short
    Declare Function ar_get_573_config Lib "CDEV_API.dll" (ByVal board As Short, ByVal item As Short, ByRef value As Integer) As Short

    '*** direct data access
    Declare Function ar_get_429_message Lib "CDEV_API.dll" (ByVal board As Short, ByVal channel As Short, ByVal waitState As Short, ByRef data As Integer, ByRef timetag As Integer) As Short
    Declare Function ar_get_573_frame Lib "CDEV_API.dll" (ByVal board As Short, ByRef numberWords As Integer, <[In], Out, MarshalAs(UnmanagedType.LPArray)> ByVal destination() As Integer) As Short
    ''' <summary>
    ''' A Sub: data and the one-byte seq_num are passed ByRef, and the call returns nothing to
    ''' check.
    ''' </summary>
    Declare Sub ar_get_latest Lib "CDEV_API.dll" (ByVal board As Short, ByVal channel As Short, ByVal label As Short, ByRef data As Integer, ByRef seq_num As Byte)

    ''' <summary>
    ''' timetag is a 64-bit Long here, whereas ar_getnextt and ar_getwordt take a 32-bit Integer and
    ''' the _xt calls take AR_TIMETAG_TYPE. The variable passed must match each call's width.
    ''' </summary>
    Declare Function ar_get_latest_t Lib "CDEV_API.dll" (ByVal board As Short, ByVal channel As Short, ByVal label As Short, ByRef data As Integer, ByRef timetag As Long) As Integer
    Declare Function ar_getnext Lib "CDEV_API.dll" (ByVal board As Short, ByVal channel As Short, ByRef destination As Integer) As Short
    Declare Function ar_getnextt Lib "CDEV_API.dll" (ByVal board As Short, ByVal channel As Short, ByRef data As Integer, ByRef timetag As Integer) As Short
    Declare Function ar_getnext_xt Lib "CDEV_API.dll" (ByVal board As Short, ByVal channel As Short, ByRef data As Integer, ByRef timetag As AR_TIMETAG_TYPE) As Short
    Declare Function ar_getword Lib "CDEV_API.dll" (ByVal board As Short, ByVal channel As Short, ByRef destination As Integer) As Short

    Declare Function ar_getwordt Lib "CDEV_API.dll" (ByVal board As Short, ByVal channel As Short, ByRef data As Integer, ByRef timetag As Integer) As Short
    Declare Function ar_getword_xt Lib "CDEV_API.dll" (ByVal board As Short, ByVal channel As Short, ByRef data As Integer, ByRef timetag As AR_TIMETAG_TYPE) As Short
    Declare Function ar_get_rx_count Lib "CDEV_API.dll" (ByVal board As Short, ByVal channel As Short) As Integer
    Declare Function ar_get_rx_channel_status Lib "CDEV_API.dll" (ByVal board As Short, ByVal channel As Short, ByRef channelStatus As Integer, ByRef messageCount As Integer) As Integer
    Declare Function ar_get_snap_data Lib "CDEV_API.dll" (ByVal board As Short, ByVal channel As Short, ByVal label As Short, ByVal sdi As Short, ByRef data As Integer) As Integer
    Declare Function ar_get_status Lib "CDEV_API.dll" (ByVal board As Short, ByRef state As Short) As Short
    Declare Function ar_get_storage_mode Lib "CDEV_API.dll" (ByVal board As Short, ByRef mode As Short) As Short
    Declare Function ar_get_timercntl Lib "CDEV_API.dll" (ByVal board As Short) As Integer
    Declare Function ar_go Lib "CDEV_API.dll" (ByVal board As Short) As Short

    ''' <summary>
    ''' Both interrupt reads pair a ByRef numberOfWords with a pointer-only data array, so data must
    ''' be sized for the largest word count the caller permits.
    ''' </summary>
    Declare Function ar_hw_interrupt_buffer_read Lib "CDEV_API.dll" (ByVal board As Short, ByRef numberOfWords As Integer, <[In], Out, MarshalAs(UnmanagedType.LPArray)> ByVal data() As Integer) As Integer
    Declare Function ar_initialize_device Lib "CDEV_API.dll" (ByVal board As Short) As Short
    Declare Function ar_initialize_api Lib "CDEV_API.dll" (ByVal board As Short) As Short
    Declare Function ar_interrupt_queue_read Lib "CDEV_API.dll" (ByVal board As Short, ByRef numberOfWords As Integer, <[In], Out, MarshalAs(UnmanagedType.LPArray)> ByVal data() As Integer) As Integer

    Declare Function ar_label_filter Lib "CDEV_API.dll" (ByVal board As Short, ByVal channel As Short, ByVal label As Short, ByVal action As Short) As Short
    Declare Function ar_loadslv Lib "CDEV_API.dll" (ByVal board As Short, ByVal base_seg As Integer, ByVal base_port As Integer, ByVal ram_size As Short) As Short
    Declare Function ar_modify_msg Lib "CDEV_API.dll" (ByVal board As Short, ByVal channel As Short, ByVal msgNumber As Short, ByVal rate As Short, ByVal data As Integer) As Short
    ''' <summary>
    ''' Follows the same marshalling rules as ar_define_msg_block: a pointer-only array of at least
    ''' numberOfEntries entries, each carrying its own board and channel.
    ''' </summary>
    Declare Function ar_modify_msg_block Lib "CDEV_API.dll" (ByVal numberOfEntries As Integer, <[In], Out, MarshalAs(UnmanagedType.LPArray)> ByVal messageEntry() As AR_SCHEDULED_MSG_ENTRY_TYPE) As Short
    Declare Function ar_num_rchans Lib "CDEV_API.dll" (ByVal board As Short) As Short
    Declare Function ar_num_xchans Lib "CDEV_API.dll" (ByVal board As Short) As Short
    Declare Function ar_open Lib "CDEV_API.dll" (ByVal board As Short) As Short
    Declare Function ar_put_429_message Lib "CDEV_API.dll" (ByVal board As Short, ByVal channel As Short, ByVal data As Integer) As Short
    ''' <summary>
    ''' numberWords is a 32-bit Integer, while the words themselves are 16-bit Shorts.
    ''' </summary>
    Declare Function ar_put_573_frame Lib "CDEV_API.dll" (ByVal board As Short, ByVal numberWords As Integer, ByRef transmitCount As Integer, <[In], Out, MarshalAs(UnmanagedType.LPArray)> ByVal arincData() As Short) As Short
    ''' <summary>
    ''' ActualCount comes last here, but before the arrays in ar_getblock. ARINCData is
    ''' pointer-only, so it must hold at least MaxWords elements.
    ''' </summary>
    Declare Function ar_putblock Lib "CDEV_API.dll" (ByVal board As Integer, ByVal channel As Integer, ByVal MaxWords As Integer, ByVal Offset717 As Integer, <[In], Out, MarshalAs(UnmanagedType.LPArray)> ByVal ARINCData() As Integer, ByRef ActualCount As Integer) As Integer
    ''' <summary>
    ''' channels and data are parallel pointer-only arrays, so both need at least maxMessages
    ''' elements.
    ''' </summary>
    Declare Function ar_putblock_multi_chan Lib "CDEV_API.dll" (ByVal board As Integer, ByVal maxMessages As Integer, <[In], Out, MarshalAs(UnmanagedType.LPArray)> ByVal channels() As Integer, <[In], Out, MarshalAs(UnmanagedType.LPArray)> ByVal data() As Integer, ByRef actualCount As Integer) As Integer
    Declare Function ar_putword Lib "CDEV_API.dll" (ByVal board As Short, ByVal channel As Short, ByVal xmit_data As Integer) As Short
    Declare Function ar_query_device Lib "CDEV_API.dll" (ByVal board As Short, ByRef boardType As Short) As Short
    Declare Function ar_reset Lib "CDEV_API.dll" (ByVal board As Short) As Short
    ''' <summary>
    ''' value is an Integer here but a Short in ar_set_device_config, so device-level values are
    ''' limited to the range -32768 to 32767.
    ''' </summary>
    Declare Function ar_set_config Lib "CDEV_API.dll" (ByVal board As Short, ByVal item As Short, ByVal value As Integer) As Short
    Declare Function ar_set_device_config Lib "CDEV_API.dll" (ByVal board As Short, ByVal channel As Short, ByVal item As Short, ByVal value As Short) As Short
    Declare Function ar_set_multithread_protect Lib "CDEV_API.dll" (ByVal board As Short, ByVal state As Short) As Short
    Declare Function ar_set_preload_config Lib "CDEV_API.dll" (ByVal board As Short, ByVal item As Short, ByVal value As Integer) As Integer
    Declare Function ar_set_raw_mode Lib "CDEV_API.dll" (ByVal board As Short, ByVal direction As Short, ByVal channel As Short, ByVal control As Short) As Short
    Declare Function ar_set_storage_mode Lib "CDEV_API.dll" (ByVal board As Short, ByVal flag As Short) As Short
    Declare Sub ar_sleep Lib "CDEV_API.dll" (ByVal sleep_ms As Integer)
    Declare Function ar_stop Lib "CDEV_API.dll" (ByVal board As Short) As Short
    Declare Sub ar_version Lib "CDEV_API.dll" (ByVal version As String)
    Declare Sub ar_wait Lib "CDEV_API.dll" (ByVal nsecs As Single)
#End Region

End Class
