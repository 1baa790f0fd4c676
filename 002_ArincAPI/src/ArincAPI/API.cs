using System;
using System.Runtime.InteropServices;
using System.Text;

namespace ArincAPI
{
    /// <summary>
    /// Defines C# access to the Cdev API with a generated include file
    /// (changes to the source arinc_api.h file may require corresponding changes
    /// to this file)
    /// </summary>
    public class API
    {
        /// <summary>
        /// Name of the native library.  The library must be found in the
        /// executable search path.
        /// </summary>
        const string dllPath = "cdev_api.DLL";


        /// <summary>
        /// Transmit all programmed transmit channel messages with offset parameters set or cleared by ar_define_msg().
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_assign_scheduler_start_offsets")]
        public static extern Int32 Assign_Scheduler_Start_Offsets(Int16 board);

        /// <summary>
        /// Sets or clears the bypass wrap test mode bit to prevent the
        /// local device from asserting a wrap around ambiguity.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_bypass_wrap_test")]
        public static extern Int16 Bypass_Wrap_Test(Int16 board, Int16 bypass);

        /// <summary>
        /// Close the device session.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_close")]
        public static extern Int16 Close_Session(Int16 board);

        /// <summary>
        /// Clear the ARINC receive channel buffer counter to zero.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_clr_rx_count")]
        public static extern Int32 Clear_Rx_Count(Int16 board, Int16 channel);

        /// <summary>
        /// Defines a periodic ARINC label in the label file for transmission.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_define_msg")]
        public static extern Int32 Define_Periodic_Message(Int16 board, Int16 channel, Int16 rate, Int16 offset, Int32 data);

        /// <summary>
        /// Copy an array of scheduled message entries to the specified board.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_define_msg_block")]
        public static extern Int16 Define_Msg_Block(Int32 numberOfEntries, [Out][In] DataTypes.AR_SCHEDULED_MSG_ENTRY_TYPE messageEntry);

        /// <summary>
        /// Defines a label filter for rx channels (ARINC 429 and
        /// ARINC 573) with the SSM and SDI added in this function call.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_enh_label_filter")]
        public static extern Int32 Enh_Label_Filter(Int16 board, Int16 channel, UInt16 label, UInt16 sdi, UInt16 essm, Int16 action);

        /// <summary>
        /// Perform the built in self test.
        /// The firmware must be placed in an interactive state for BIT to run.
        /// Therefore, all API settings are set to known values prior to
        /// executing the BIT.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_execute_bit")]
        public static extern Int16 Execute_Bit(Int16 board, Int16 testType);

        /// <summary>
        /// Locks the mutex and then gets up to maxMessages from the receive
        /// FIFO of the specified channel.
        /// (Unlike ar_getfifo(), data ordering is not guaranteed after
        /// wraparound or restart.)
        /// (The timetags are not necessarily valid, see ar_get_columnfifo_xt.)
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_getblock")]
        public static extern Int32 Get_Msg_Block(UInt32 board, UInt32 channel, Int32 maxMessages, Int32 offset, ref Int32 actualCount, Int32[] data, Int32[] timeTags);

        /// <summary>
        /// Locks the mutex and then gets up to maxMessages from the receive
        /// FIFO of the specified channel.
        /// (Unlike ar_getfifo(), data ordering is not guaranteed after
        /// wraparound or restart. The returned Msg Channel number is reserved
        /// for future use and will be 0.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_getblock_t")]
        public static extern Int32 Get_Msg_Block_T(
            UInt32 board, UInt32 channel, Int32 maxMessages, ref Int32 actualCount, UInt32[] msgChan, Int32[] data, Int32[] timeTagMsw, Int32[] timeTagLsw);

        /// <summary>
        /// Returns the name of the board.  For 429, 717, and 1553 boards this is
        /// "CHANNEL 1" and for 575/708 this is the "PROJECT ID".
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_get_boardname")]
        public static extern IntPtr Get_Board_Name(UInt32 board, StringBuilder boardName);

        /// <summary>
        /// Returns the board type of the desired board.
        /// i.e.  429, 717, 568, ...
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_get_boardtype")]
        public static extern Int16 Get_Board_Type(Int16 board);

        /// <summary>
        /// Gets a global board configuration item.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_get_config")]
        public static extern Int32 Get_Config(Int16 board, Int16 item);

        /// <summary>
        /// Gets the data from the top of the FIFO.
        /// Use when specifying either a message or timetag structure
        /// is unnecessary.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_get_data")]
        public static extern Int16 Get_Data(Int16 board, ref Int16 channel, ref UInt32 data, ref UInt32 timeTagLo, ref UInt32 timeTagHi);

        /// <summary>
        /// Gets the data from the top of the FIFO and copies the
        /// arinc data along with the 48-bit IRIG-106 formatted time tag.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_get_data_xt")]
        public static extern Int16 Get_Data_XT(Int16 board, ref Int16 channel, ref UInt32 data, [Out][In] DataTypes.AR_TIMETAG_TYPE timeTagRef);

        /// <summary>
        /// Gets a device-specific configuration item.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_get_device_config")]
        public static extern Int16 Get_Device_Config(Int16 board, Int16 channel, Int16 item, ref Int16 value);

        /// <summary>
        /// Return an error message (string) for the specified
        /// error code.  This function cannot be used to get 8-bit extended
        /// LRU codes.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_get_error")]
        public static extern IntPtr Get_Error(Int16 error_num);

        /// <summary>
        /// Waits the amount of time specified by waitState for a word to arrive
        /// on the specified receive channel.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_get_429_message")]
        public static extern Int16 Get_429_Message(Int16 board, Int16 channel, Int16 waitState, ref UInt32 data, ref UInt32 timeTag);

        /// <summary>
        /// Returns the value of the desired 573 configuration parameter.  The
        /// parameter values are the ones used by ar_set_573_config.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_get_573_config")]
        public static extern Int16 Get_573_Config(Int16 board, Int16 item, ref Int32 value);

        /// <summary>
        /// Returns a complete receive 573 frame.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_get_573_frame")]
        public static extern Int16 Get_573_Frame(Int16 board, ref UInt32 numberWords, UInt16[] arincData);

        /// <summary>
        /// Copies the receive filter table of a specific channel.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_getfilter")]
        public static extern Int32 Get_Filter_Table(UInt32 board, UInt32 channel, byte[] filterTable);

        /// <summary>
        /// Gets the current receive label filter.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_get_label_filter")]
        public static extern Int16 Get_Label_Filter(Int16 board, UInt16 label);

        /// <summary>
        /// Copies the label from most recent receive data match.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_get_latest")]
        public static extern void Get_Latest(Int16 board, Int16 channel, UInt16 label, ref UInt32 data, ref byte seq_num);

        /// <summary>
        /// Copies the label from most recent receive data match with timetag.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_get_latest_t")]
        public static extern Int32 Get_Latest_T(Int16 board, Int16 channel, UInt16 label, ref UInt32 data, ref UInt64 timeTag);

        /// <summary>
        /// Gets the data word from the top of the FIFO.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_getnext")]
        public static extern Int16 Get_Next(Int16 board, Int16 channel, ref UInt32 destination);

        /// <summary>
        /// Gets the data word from the top of the FIFO and copies the timetag.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_getnextt")]
        public static extern Int16 Get_Next_T(Int16 board, Int16 channel, ref UInt32 destination, ref UInt32 timeTag);

        /// <summary>
        /// Gets the data from the top of the FIFO and copies the
        /// arinc data along with the 48-bit IRIG-106 format time tag.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_getnext_xt")]
        public static extern Int16 Get_Next_XT(Int16 board, Int16 channel, ref UInt32 data, [Out][In] DataTypes.AR_TIMETAG_TYPE timeTagRef);

        /// <summary>
        /// Gets snapshot data based on the label filter.  It will search the device for the latest
        /// value associated with the specified label.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_get_snap_data")]
        public static extern Int32 Get_Snap_Data(Int16 board, Int16 channel, UInt16 label, UInt16 sdi, ref Int32 data);

        /// <summary>
        /// Gets the current channel status and message count. If you need to run this function many times in a loop, USB users will not be impacted but PCI card users
        /// should consider using ar_get_status instead due to performance impact using this function with multiple channels.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_get_rx_channel_status")]
        public static extern UInt32 Get_RX_Channel_Status(Int16 board, Int16 channel, ref Int32 channelStatus, ref Int32 messageCount);

        /// <summary>
        /// Get the number of ARINC data messages residing in the receive
        /// channel's FIFO.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_get_rx_count")]
        public static extern UInt32 Get_RX_Count(Int16 board, Int16 channel);

        /// <summary>
        /// Gets the receive status of the board.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_get_status")]
        public static extern Int16 Get_RX_Status(Int16 board, ref Int16 state);

        /// <summary>
        /// Gets the current receive channel storage mode.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_get_storage_mode")]
        public static extern Int16 Get_RX_Storage_Mode(Int16 board, ref Int16 mode);

        /// <summary>
        /// Gets the time clock value in IRIG-106 format.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_get_time")]
        public static extern Int16 Get_Time(Int16 board, Int16 format, [Out][In] DataTypes.AR_TIMETAG_TYPE boardTime);

        /// <summary>
        /// Gets the current transmit channel port number mode.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_get_transmitter_mode")]
        public static extern Int16 Get_Transmitter_Mode(Int16 board, ref Int16 mode);

        /// <summary>
        /// Gets the ARINC data word from FIFO.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_getword")]
        public static extern Int16 Get_Word(Int16 board, Int16 channel, ref UInt32 destination);

        /// <summary>
        /// Gets the ARINC data word from the top of the channels receive FIFO and appends a 19-bit
        /// timetag field in the upper 19 bits of the 32-bit ARINC word returned to the API application.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_getwordt")]
        public static extern Int16 Get_Word_T(Int16 board, Int16 channel, ref UInt32 destination, ref UInt32 timeTag);

        /// <summary>
        /// Gets the ARINC data word and matching IRIG-106 format time tag from the specified receive channel and
        /// data FIFO.  This call sets up the function pointers for a specific board type (RX, TX) and the appropriate
        /// function based on the board type that is selected by querying the device at run time.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_getword_xt")]
        public static extern Int16 Get_Word_XT(Int16 board, Int16 channel, ref UInt32 data, [Out][In] DataTypes.AR_TIMETAG_TYPE timeTagRef);

        /// <summary>
        /// Starts the transmit channel in blocking IO mode.
        /// This function is intended for applications that require precise
        /// messaging timing and don't require return to calling application
        /// in several milliseconds.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_go")]
        public static extern Int16 Go(Int16 board);

        /// <summary>
        /// Reads the hardware interrupt queue to get channel 0 receive
        /// occurances.  This function call gets all available 32-bit
        /// words in the hardware interrupt queue.  The main purpose of
        /// the hardware interrupt queue is to detect channel 0 receive
        /// messages for synchronization of external clocks with channel 0
        /// receive data.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_hw_interrupt_buffer_read")]
        public static extern Int32 Interrupt_Buffer_Read(Int32 board, ref UInt32 numberOfWords, UInt32[] data);

        /// <summary>
        /// Used to clear the idle information in the interrupt queue.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_interrupt_queue_read")]
        public static extern Int32 Interrupt_Queue_Read(Int32 board, ref UInt32 numberOfWords, UInt32[] data);

        /// <summary>
        /// Defines a label filter for a receive channel or list in the label filter file.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_label_filter")]
        public static extern Int16 Label_Filter(Int16 board, Int16 channel, UInt16 label, Int16 action);

        /// <summary>
        /// Modifies a periodic ARINC label in the label file for transmission.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_modify_msg")]
        public static extern Int16 Modify_Msg(Int16 board, Int16 channel, Int16 msgNumber, Int16 rate, Int32 data);

        /// <summary>
        /// Copy an array of scheduled message entries to the specified board.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_modify_msg_block")]
        public static extern Int16 Modify_Msg_Block(Int32 numberOfEntries, [Out][In] DataTypes.AR_SCHEDULED_MSG_ENTRY_TYPE messageEntry);

        /// <summary>
        /// Returns the number of channels defined for a given product.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_num_rchans")]
        public static extern Int16 Num_RX_Chans(Int16 board);

        /// <summary>
        /// Returns the number of channels defined for a given product.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_num_xchans")]
        public static extern Int16 Num_TX_Chans(Int16 board);

        /// <summary>
        /// Opens a session by first enumerating the device to run on then
        /// by resetting the device to a known state.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_open")]
        public static extern Int16 Open_Session(Int16 board);

        /// <summary>
        /// Locks the mutex and then copies an array of ARINC data words to the
        /// specified channel transmit FIFO.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_putblock")]
        public static extern Int32 Put_Block(UInt32 board, UInt32 channel, Int32 maxMessages, Int32 offset, Int32[] data, ref Int32 actualCount);

        /// <summary>
        /// Put an array of ARINC words on an array of channels.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_putblock_multi_chan")]
        public static extern Int32 Put_Block_Multi_Chan(UInt32 board, Int32 maxMessages, UInt32[] channels, Int32[] data, ref Int32 actualCount);

        /// <summary>
        /// Writes the receive filter table of a specific channel.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_putfilter")]
        public static extern Int32 Put_Filter_Table(UInt32 board, UInt32 channel, string filterTable);

        /// <summary>
        /// Transmits a single ARINC word out the specified channel.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_put_429_message")]
        public static extern Int16 Put_429_Message(Int16 board, Int16 channel, Int32 data);

        /// <summary>
        /// Transmits a complete transmit 573/717 frame.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_put_573_frame")]
        public static extern Int16 Put_573_Frame(Int16 board, UInt32 numberWords, ref UInt32 transmitCount, UInt16[] arincData);

        /// <summary>
        /// Transmits a single ARINC word.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_putword")]
        public static extern Int16 Put_Word(Int16 board, Int16 channel, Int32 arincdata);

        /// <summary>
        /// Queries the board to obtain its type (PCI/PCIe XMC, PCIe/104, MiniPCI, PMC, etc.).
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_query_device")]
        public static extern Int16 Query_Device(Int16 board, ref Int16 boardType);

        /// <summary>
        /// Read back entries in the scheduled message block to see what the user has programmed.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_read_scheduled_msg_block")]
        public static extern Int16 Read_Scheduled_Msg_Block(Int16 board, Int32 startingEntry, Int32 numberOfEntries, [Out][In] DataTypes.AR_SCHEDULED_MSG_ENTRY_TYPE messageEntry);

        /// <summary>
        /// Read message table entries from the device.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_read_message_schedule_table_entry")]
        public static extern Int16 Read_Message_Schedule_Table_Entry(Int16 board, UInt32 messageIndex, UInt32[] msgSchedTableEntry);

        /// <summary>
        /// Resets the board to its default state.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_reset")]
        public static extern Int16 Reset_Device(Int16 board);

        /// <summary>
        /// Resets device's 48-bit IRIG-106 Format 10 clock/counter.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_reset_timercnt")]
        public static extern void Reset_Timer_Count(Int16 board);

        /// <summary>
        /// Sets a global board parameter.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_set_config")]
        public static extern Int16 Set_Config(Int16 board, Int16 item, UInt32 value);

        /// <summary>
        /// Sets a device-specific configuration item.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_set_device_config")]
        public static extern Int16 Set_Device_Config(Int16 board, Int16 channel, Int16 item, Int16 value);

        /// <summary>
        /// Allows specialized configuration of the 573 API and device.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_set_573_config")]
        public static extern Int16 Set_573_Config(Int16 board, Int16 item, Int32 value);

        /// <summary>
        /// Sets the multithread protect flag state.
        /// </summary>
        [DllImport(dllPath, EntryPoint= "ar_set_multithread_protect")]
        public static extern Int16 Set_Multi_Thread_Protect(Int16 board, Int16 state);

        /// <summary>
        /// Allows the user to associate a function to be called
        /// when an RX channel receives a message within the ISR.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_set_isr_function")]
        public static extern Int32 Set_ISR_Function(Int32 deviceIndex, IntPtr function);

        /// <summary>
        /// Sets a preloading configuration parameter.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_set_preload_config")]
        public static extern Int16 Set_Preload_Config(Int16 board, Int16 item, UInt32 value);

        /// <summary>
        /// Sets the raw mode control bits of an individual ARINC 429 transmit or receive channel.
        /// </summary>
        [DllImport(dllPath, EntryPoint= "ar_set_raw_mode")]
        public static extern Int16 Set_Raw_Mode(Int16 board, Int16 direction, Int16 channel, Int16 control);

        /// <summary>
        /// Sets the receiver storage mode.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_set_storage_mode")]
        public static extern Int16 Set_Storage_Mode(Int16 board, Int16 mode);

        /// <summary>
        /// Sets the board time clock and rate at which the clock increments.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_set_time")]
        public static extern Int16 Set_Time(Int16 board, [Out][In] DataTypes.AR_TIMETAG_TYPE setTimeTag);

        /// <summary>
        /// Sets the transmit clock rate.
        /// </summary>
        [DllImport(dllPath, EntryPoint= "ar_set_timerrate")]
        public static extern void Set_Timer_Rate(Int16 board, Int16 rate);

        /// <summary>
        /// Sets the transmit mode of a transmit channel amongst a group
        /// of channels.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_set_transmitter_mode")]
        public static extern Int16 Set_Transmitter_Mode(Int16 board, Int16 mode);

        /// <summary>
        /// Stops the transmit channel in blocking IO mode.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_stop")]
        public static extern Int16 Stop(Int16 board);

        /// <summary>
        /// Updates the schedule of frame messages.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_update_message_block")]
        public static extern Int32 Update_Message_Block(Int16 board, UInt32 numberOfMsgs, UInt32 msgIndex, UInt32[] msgValues);

        /// <summary>
        /// Synchronizes the receive and transmit clocks of a board.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_xmit_sync")]
        public static extern Int16 Transmit_Sync(Int16 board, Int16 channel);

        /// <summary>
        /// Suspends the execution of the current thread until the time-out interval elapses.
        /// </summary>
        [DllImport(dllPath, EntryPoint = "ar_sleep")]
        public static extern void Sleep(UInt32 sleep_ms);
    };

}
