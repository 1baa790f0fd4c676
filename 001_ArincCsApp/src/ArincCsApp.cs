using System;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text;
using System.Threading;
using System.Windows.Forms;
using ArincAPI;
using ArincAPI.DataTypes;

namespace ArincCsApp
{
    //=============================================================
    public static class ArincFunctions
    {
        //=============================================================
        public static Form1 mainForm = null;

        public static short gTxChannel = 0;
        public static short gRxChannel = 0;
        public static short gInternalExternalWrap = 0;

        public static short deviceNumber = 0;
        public static Thread monitorThread = null;

        public static bool sessionOpened = false;
        public static short fwVersion = 0;
        public static int fwVersionMajor = 0;
        public static int fwVersionMinor = 0;

        public static string filePath = "ArincCsApp.log";
        public static StringBuilder boardName = new StringBuilder(256);
        public static string managedBoardName;

        public static AR_SCHEDULED_MSG_ENTRY_TYPE message = new AR_SCHEDULED_MSG_ENTRY_TYPE();

        public delegate void AddToOutputDelegate(string s);

        public static AddToOutputDelegate addDelegate = AddStringToOutput;

        //
        // arinc.cs Failing to wrap ar_strerror()?!  this must still represent ar32/64_strerror() in arinc.c
        //
        public static string ar_get_error_as_managed_string(short error)
        {
            return Marshal.PtrToStringAnsi(API.Get_Error(error));
        }

        public static string ar_get_boardname_as_managed_string(uint board, StringBuilder boardName)
        {
            return Marshal.PtrToStringAnsi(API.Get_Board_Name(board, boardName));
        }



        //
        //-------------------------------------------------------------------------
        //
        public static void AddStringToOutput(string s)
        {
            mainForm.tbOutput.AppendText(s);
        }
        //
        //-------------------------------------------------------------------------
        //
        public static void OutputMessage(string s)
        {
            // Monitor_Reception calls this from the worker thread, so the text box must be updated
            // through Invoke on the UI thread. Reading cbLogMessages.Checked below still happens
            // on the calling thread.
            if (mainForm.tbOutput.InvokeRequired)
            {
                mainForm.tbOutput.Invoke(addDelegate, new Object[] { s });
            }
            else
            {
                mainForm.tbOutput.AppendText(s);
            }

            // The log file is appended on every message, and it is created in the working
            // directory if it does not exist.
            if (mainForm.cbLogMessages.Checked)
                File.AppendAllText(filePath, s);
        }
        //
        //-------------------------------------------------------------------------
        //
        //
        public static void Monitor_Reception()
        {
            // Define Variables
            short       pStatus             = 4;
            UInt32      rx429word           = 0;
            AR_TIMETAG_TYPE rxTimeTag = new AR_TIMETAG_TYPE();
            // if we're in monitor only mode or a scheduled transmit message is running we will receive
            if (mainForm.monitorOnly.Checked || message.rate != 0)
                while (true)
                {
                    // Get_Next_XT fills rx429word and rxTimeTag in place. Only status 4 is treated
                    // as a received word, and any other status is printed as a number. The loop
                    // has no exit and no wait, so it runs until Terminate aborts the thread.
                    pStatus = API.Get_Next_XT(deviceNumber, gRxChannel, ref rx429word, rxTimeTag);
                    if (pStatus == 4)
                        OutputMessage(string.Format("Rx Channel {0} Received: " + rx429word.ToString("X8") + "  Time Stamp: {1} microseconds" + Environment.NewLine, gRxChannel, rxTimeTag.timeTag));
                    else
                        OutputMessage(string.Format("Rx Channel {0} Reception Status: {1}" + Environment.NewLine, gRxChannel, pStatus));
                };
        }

        ///
        /// ar_init( void )
        ///
        /// Prerequisite for all other calls!
        ///
        public static short Init(short device)
        {
            short pStatus;

            // ARINC7 573 is the default wrap type for which the next line should not impact anything
            // we will set 429 wrap type on a per channel basis later
            pStatus = API.Set_Preload_Config(device, 1, 2);

            //Open a session of the Device
            pStatus = API.Open_Session(device);
            // 1 is the success status throughout this file. Only after a successful open is the
            // session flag set and the firmware queried.
            if (pStatus == 1)
            {
                sessionOpened = true;

                // Query the device for it's firmware version number
                API.Get_Device_Config(device, 0, 20, ref fwVersion);
                // Get_Board_Name writes the name into boardName; what it returns as a pointer is
                // what gets displayed.
                managedBoardName = ar_get_boardname_as_managed_string((UInt32)(device), boardName);
                // The high nibble of fwVersion is the major number and the low nibble the minor.
                // For example, 0x23 gives major 2 and minor 3, shown as "2.3".
                fwVersionMajor = (fwVersion & 0xF0) >> 4;
                fwVersionMinor = (fwVersion & 0x0F);
                mainForm.tbFwVersion.Text = fwVersionMajor.ToString("X1") + "." + fwVersionMinor.ToString("X1");
            }

            // pStatus here holds the result of Open_Session.
            if (pStatus == 1)
            {
                deviceNumber = device;
                OutputMessage(string.Format("Successfully opened a session with Device {0}" + Environment.NewLine, device));
                OutputMessage(string.Format("Detected an {0} having {1} transmit channels and {2} receive channels" + Environment.NewLine, managedBoardName, API.Num_TX_Chans(device), API.Num_RX_Chans(device)));

            }
            else
            {
                OutputMessage(string.Format("Failed to open a session with Device {0}" + Environment.NewLine + "{1}" + Environment.NewLine, device, ar_get_error_as_managed_string(pStatus)));
            }
            return pStatus;
        }

        //Set up the hardware and start transmitting
        //
        public static short Activate(short device)
        {
            short busSpeedTx, busSpeedRx, rxParity, txParity;

            // Starts at 1 so the configuration block below runs unless a channel check sets 1003.
            short pStatus = 1;  // does not bear any standardized meaning, it will serve as a success flagwe need to pass when we break out
            // 1024 marks "no scheduled message defined yet". Terminate and the define/modify
            // branch below both test for messageIndex < 1024, so this reset makes Define_Msg_Block
            // run again on every Activate.
            message.messageIndex = 1024;    //provide some invalid default in the event that the scheduled message is not properly defined  

            //Get the Tx and  Rx channel number 
            gTxChannel = (short)mainForm.cbTxChannel.SelectedIndex;
            gRxChannel = (short)mainForm.cbRxChannel.SelectedIndex;

            // verify that the selected Tx channel exists on the selected device
            if (gTxChannel >= API.Num_TX_Chans(device))
            {
                OutputMessage(string.Format("The specified Tx Channel {0} exceeds the ARINC 429 transmit channel count available on this Device: {1}" + Environment.NewLine, gTxChannel, API.Num_TX_Chans(device)));
                pStatus = 1003;
            }
            // verify that the selected Rx channel exists on the selected device
            else if (gRxChannel >= API.Num_RX_Chans(device))
            {
                OutputMessage(string.Format("The specified Rx Channel {0} exceeds the ARINC 429 receive channel count available on this Device: {1}" + Environment.NewLine, gRxChannel, API.Num_RX_Chans(device)));
                pStatus = 1003;
            }

            // if we haven't encountered any errors yet with our Device or channel selections, time to configure
            if (pStatus == 1)
            {
                // Monitor-only and external wrap both select receive mode 1. Internal wrap selects
                // 0.
                gInternalExternalWrap = ((mainForm.monitorOnly.Checked == true) || (mainForm.wrapExtBus.Checked == true)) ? (short)1 : (short)0;
                busSpeedTx = (mainForm.cbTxBusSpeed.SelectedIndex == 0) ? (short)0 : (short)1;
                busSpeedRx = (mainForm.cbRxBusSpeed.SelectedIndex == 0) ? (short)0 : (short)1;
                // The receive parity takes code 7 or 8, while the transmit parity below takes 0 to
                // 2. The two sets of codes are not interchangeable.
                rxParity = (mainForm.cbRxParity.SelectedIndex == 0) ? (short)7 : (short)8;

                switch (mainForm.cbTxParity.SelectedIndex)
                {
                    case 0: txParity = 0; break;
                    case 1: txParity = 1; break;
                    default: txParity = 2; break;
                }

                // now actually configure our Tx and Rx channels
                pStatus = API.Set_Device_Config(device, gRxChannel, 5, gInternalExternalWrap);
                if (pStatus != 1)
                    OutputMessage(string.Format("Set_Device_Config(ARU_RECV_MODE) Failed for Device {0} Receive Channel {1}" + Environment.NewLine, device, gRxChannel));
                else
                {
                    pStatus = API.Set_Device_Config(device, gRxChannel, 1, busSpeedRx);
                    if (pStatus != 1)
                        OutputMessage(string.Format("Set_Device_Config(ARU_RX_BITRATE) Failed for Device {0} Receive Channel {1}" + Environment.NewLine, device, gRxChannel));
                    else
                    {
                        pStatus = API.Set_Device_Config(device, gRxChannel, 3, rxParity);
                        if (pStatus != 1)
                            OutputMessage(string.Format("Set_Device_Config(ARU_RX_PARITY) Failed for Device {0} Receive Channel {1}" + Environment.NewLine, device, gRxChannel));
                        else
                        {
                            pStatus = API.Set_Device_Config(device, gTxChannel, 2, busSpeedTx);
                            if (pStatus != 1)
                                OutputMessage(string.Format("Set_Device_Config(ARU_TX_BITRATE) Failed for Device {0} Transmit Channel {1}" + Environment.NewLine, device, gTxChannel));
                            else
                            {
                                pStatus = API.Set_Device_Config(device, gTxChannel, 4, txParity);
                                if (pStatus != 1)
                                    OutputMessage(string.Format("Set_Device_Config(ARU_TX_PARITY) Failed for Device {0} Transmit Channel {1}" + Environment.NewLine, device, gTxChannel));
                            }
                        }
                    }
                }

                // This call is made only when the external-bus wrap option is not checked.
                if ((pStatus == 1) && (!mainForm.wrapExtBus.Checked))
                {
                    pStatus = API.Set_Device_Config(device, gTxChannel, 10, 7);
                    if (pStatus != 1)
                        OutputMessage(string.Format("Set_Device_Config(ARU_TX_DISABLE) Failed for Device {0} Transmit Channel {1}" + Environment.NewLine, device, gTxChannel));
                }

                // This call is made only when the configuration above succeeded.
                if (pStatus == 1)
                {
                    pStatus = API.Set_573_Config(device, 17, 8);
                    if (pStatus != 1)
                        OutputMessage(string.Format("Set_573_Config(ARU_TX_FIFO_ENABLE) Failed for Device {0} ARINC7 17 Transmit Channel" + Environment.NewLine, device));
                }

                // When wrapping the bus, we need to set up the scheduled message
                if (pStatus == 1 && (mainForm.wrapExtBus.Checked || mainForm.wrapIntBus.Checked))
                {
                    // pull the device index
                    message.board = (uint)(device);
                    // pull the Tx channel
                    message.channel = (uint)(gTxChannel);
                    // pull the rate
                    message.rate = (uint)(mainForm.numTransmitMsgRate.Value);
                    // We want immediate scheduling every time
                    message.start = 0;
                    // pull the txCount
                    message.txCount = uint.MaxValue;
                    // pull the 429 word
                    message.data = (uint)(mainForm.numTransmitMessage.Value);

                    // if this message already exists (was defined previously in this application)
                    if (message.messageIndex < 1024)
                        pStatus = API.Modify_Msg_Block(1, message);
                    // the message is not already defined
                    else
                        pStatus = API.Define_Msg_Block(1, message);
                }

                // it is OK to start the channel
                if (pStatus == 1)
                {
                    // The time tag is reset to 0 just before Go, so received time stamps count
                    // from the start of the channel. Status from Set_Time is overwritten by Go.
                    AR_TIMETAG_TYPE timeTag = new AR_TIMETAG_TYPE();
                    timeTag.timeTag = 0;
                    timeTag.timeTagFormat = 1;
                    pStatus = API.Set_Time(device, timeTag);
                    pStatus = API.Go(device);

                    // A new thread is created on every successful Activate. The previous one must
                    // have been stopped through Terminate first.
                    monitorThread = new Thread(new ThreadStart(Monitor_Reception));
                    monitorThread.Start();
                }
            }

            return pStatus;
        }
        //
        //-------------------------------------------------------------------------
        //
        public static short Terminate(short device)
        {
            short pStatus = 1;
            
            // The message is only modified if Define_Msg_Block assigned an index below 1024.
            // Setting rate to 0 stops the scheduled transmission and also makes a later
            // Monitor_Reception skip its loop.
            if ( message.messageIndex < 1024 )    //in the event of an error that can occur if the tx schedule message was not properly initialized.
            {
                message.rate = 0;    //turn off the scheduled message
                pStatus = API.Modify_Msg_Block(1, message);
            }

            //Stop ARINC 429 reception listening
            if (monitorThread != null && monitorThread.IsAlive)
            {
                // The receive loop never exits on its own, so Abort is the only way it ends. Join
                // waits for the thread to finish before the channel is stopped.
                monitorThread.Abort();
                monitorThread.Join();
            }
            
            // The Stop status replaces the Modify_Msg_Block status.
            pStatus = API.Stop(device);

            return pStatus;
        }

        //
        //-------------------------------------------------------------------------
        //
        public static short Close(short device)
        {
            short pStatus;
            // Terminate runs only while the monitor thread is alive. Its status is discarded by
            // the Close_Session call.
            if (monitorThread != null && monitorThread.IsAlive)
            {
                pStatus = Terminate(device);
            }

            pStatus = API.Close_Session(device);
            if (pStatus != 1)
            {
                OutputMessage(string.Format("Failed to close the session with Device {0}" + Environment.NewLine + "{1}" + Environment.NewLine, device, ar_get_error_as_managed_string(pStatus)));
            }
            else
            {
                OutputMessage(string.Format("Successfully closed the session with Device {0}" + Environment.NewLine, device));
            }
            // The flag is cleared even when Close_Session fails.
            sessionOpened = false;
            return pStatus;
        }

        //============================================================================================================================================================
    } //class ArincFunctions  


    class AppCode
    {
        public AppCode()
        {
        }
    }
}//namespace
