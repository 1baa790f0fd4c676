using BralaVia.Arinc;

namespace Arinc429Example
{
    public class ceix30_example
    {
        /// <summary>
        /// The statuses of firmware read, self test, message setup, configuration, go and stop are
        /// stored but never checked; only ar_open decides whether the rest runs.
        /// </summary>
        private static void Main(string[] args)
        {
            short
                board = 0,
                channel_tx = 0,
                channel_rx = 1;

            int
                data = 0;

            long
                timetag64 = 0;

            Arinc.AR_TIMETAG_TYPE
                timetag = new Arinc.AR_TIMETAG_TYPE();

            Arinc.AR_SCHEDULED_MSG_ENTRY_TYPE[]
                msg = new Arinc.AR_SCHEDULED_MSG_ENTRY_TYPE[] { new Arinc.AR_SCHEDULED_MSG_ENTRY_TYPE(),
                                                                new Arinc.AR_SCHEDULED_MSG_ENTRY_TYPE() };
            // The eight spaces give ar_version a string to fill by reference.
            string
                buf = new string(' ', 8);

            short
                fw_version = 0;

            int
                fw_version_major = 0,
                fw_version_minor = 0;

            short
                Status;

            int
                loop_i;

            int
                status;


            /* Get API version */
            Arinc.ar_version(ref buf);
            System.Console.WriteLine("CEI-x30 API Version " + buf);


            /* Open the board */
            Status = Arinc.ar_open(board);
            // ar_close below runs on both paths, including after a failed open.
            if (Status == Arinc.ARS_NORMAL)
            {
                /* Get and verify device firmware version. Board verison in upper */
                /* nibble of high byte of ARU_FW_VERSION.                         */
                /* Buid vesion in lower nibble.                                   */
                Status = Arinc.ar_get_device_config(board,
                                                     0,
                                                     Arinc.ARU_FW_VERSION,
                                                     ref fw_version);

                // Both parts start from the same byte; only the masks below differ, so their order
                // does not matter.
                fw_version_major = fw_version;
                fw_version_minor = fw_version;

                // The firmware byte splits into two hex digits: 0x35 prints as "3.5", the upper
                // nibble first and the lower nibble after the dot.
                fw_version_major = (fw_version_major & 0xF0) >> 4;
                fw_version_minor = fw_version_minor & 0x0F;

                System.Console.WriteLine("CEI-x30 Board " + board +
                                    " with f/w ver. " + fw_version_major.ToString("X1") + "." +
                                    fw_version_minor.ToString("X1") + " initialization successful.");


                /* Perform self test */
                Status = Arinc.ar_board_test(board, 1);
                // The self-test result is printed as a raw status number, not decoded.
                System.Console.WriteLine("SELF TEST: " + Status);


                /* Initialize the pcheduled message struture */
                for (loop_i = 0; loop_i < 2; loop_i++)
                {
                    msg[loop_i].board = board;
                    msg[loop_i].rate = 50;
                    msg[loop_i].start = 0;
                    // The same settings go on both entries; a txCount of ARU_SCHED_MSG_INFINITE is
                    // passed for each, and the channel and data words are set per entry below.
                    msg[loop_i].txCount = Arinc.ARU_SCHED_MSG_INFINITE;
                }


                // Entry 0 goes out on the transmit channel and entry 1 on the receive channel, so
                // each channel has its own word to read back.
                msg[0].channel = channel_tx;
                msg[0].data = 0x01111111;

                msg[1].channel = channel_rx;
                msg[1].data = 0x02222222;


                /* Define the messages */
                Status = Arinc.ar_define_msg_block(2, msg);


                /* Set wrap mode */
                Status = Arinc.ar_set_device_config(board,
                                                     channel_tx,
                                                     Arinc.ARU_RECV_MODE,
                                                     Arinc.AR_WRAP_ON);

                Status = Arinc.ar_set_device_config(board,
                                                     channel_rx,
                                                     Arinc.ARU_RECV_MODE,
                                                     Arinc.AR_WRAP_ON);


                /* Set time tag sysem reeolution */
                Status = Arinc.ar_set_device_config(board,
                                                     0,
                                                     Arinc.AR_CONFIG_SYSTEM_CONTROL,
                                                     (Arinc.AR_CONFIG_SYSTEM_CONTROL_TIME_TAG_RESOLUTION_MASK |
                                                      Arinc.AR_CONFIG_SYSTEM_CONTROL_CHANNEL_SELECT_MASK));


                /* Start playback */
                Status = Arinc.ar_go(board);


                /* Setup loop to get channel data */
                timetag.timeTagFormat = Arinc.AR_TIMETAG_INT_USEC_64BIT;

                // The loop runs exactly ten passes with no delay, so how many words appear depends
                // on how far the 50-rate schedule has advanced, not on the count here.
                for (loop_i = 0; loop_i < 10; loop_i++)
                {
                    /* Get FIFO message from channel_tx */
                    Status = Arinc.ar_getnext_xt(board,
                                                  channel_tx,
                                                  ref data,
                                                  ref timetag);


                    // Only a status of ARS_GOTDATA means a word was taken from the buffer; any
                    // other status leaves data and timetag from the previous pass, so nothing is
                    // printed.
                    if (Status == Arinc.ARS_GOTDATA)
                    {

                        System.Console.WriteLine("Channel " + channel_tx +
                                                " buffered message: $" +
                                                data.ToString("X8") +
                                                " time-stamp: " + timetag.timeTag +
                                                " microseconds");
                    }


                    /* Get SNAPSHOT message for channel_rx */
                    status = Arinc.ar_get_latest_t(board,
                                                      channel_rx,
                                                      Arinc.AR_TIMETAG_INT_USEC_64BIT,
                                                      ref data,
                                                      ref timetag64);


                    // A zero word is treated as no snapshot yet, so a genuine all-zero word on the
                    // receive channel is never printed.
                    if (status == Arinc.ARS_NORMAL && data != 0)
                    {
                        System.Console.WriteLine("Channel " + channel_rx +
                                                " snapshot message: $" +
                                                data.ToString("X8") +
                                                " time-stamp: " + timetag64 +
                                                " microseconds");
                    }
                }

                /* Stop playback */
                Status = Arinc.ar_stop(board);

            }

            else
            {
                System.Console.WriteLine("CEI-x30 Board " + board + " initialization failed with status code: " + Status);
            }


            /* Close board */
            Status = Arinc.ar_close(board);


            System.Console.WriteLine("Press any key to terminate.");
            // Waiting for a key keeps the console window open so the output can be read.
            System.Console.ReadKey(false);
        }
    }
}
