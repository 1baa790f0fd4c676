/*
 * Drives ArincCsApp end to end. One test launches the built executable under mono. The others
 * build Form1 through App, set controls, click buttons and match lines in tbOutput or in the log
 * file. Disposing App closes the window, which closes any open session, so each test ends without
 * one. ArincFunctions' static fields sessionOpened, monitorThread and boardName are read directly
 * to check what the buttons left behind.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Threading;
using Xunit;

namespace ArincCsApp.Tests
{
    /// <summary>
    /// ArincCsApp's jobs, driven through Form1's controls against the driver stand-in. They share
    /// ArincFunctions' static state and the one simulated board, so they stay in this one class and run in turn.
    /// </summary>
    public class ArincCsAppTests
    {
        /// <summary>
        /// Group 1 is the eight-character word and group 2 the stamp. Two spaces come before "Time
        /// Stamp".
        /// </summary>
        const string Received = @"^Rx Channel 0 Received: (\w{8})  Time Stamp: (\d+) microseconds";

        /// <summary>
        /// monitorThread is null until a Start has created it, so both checks are needed.
        /// </summary>
        static bool Running
        {
            get { return ArincFunctions.monitorThread != null && ArincFunctions.monitorThread.IsAlive; }
        }

        [Fact]
        public void StartOpensTheWindowAndKeepsRunning()
        {
            var exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ArincCsApp.exe");
            using (var program = Process.Start(new ProcessStartInfo("mono", "\"" + exe + "\"") { UseShellExecute = false }))
            {
                try
                {
                    // A false result means the process was still alive after 5 s. Kill runs in
                    // finally, so the window never outlives the test, even when the assertion
                    // fails.
                    Assert.False(program.WaitForExit(5000));
                }
                finally
                {
                    program.Kill();
                }
            }
        }

        [Fact]
        public void OpenShowsTheBoardOrTheDriversError()
        {
            using (var app = new App())
            {
                app.On(f => f.numDevice.Value = 1);
                app.Click(f => f.btnOpen);
                // The failure shows as two lines: the app's own message, then the driver's
                // "Invalid board number".
                app.WaitFor("^Failed to open a session with Device 1");
                app.WaitFor("^Invalid board number");
                Assert.False(ArincFunctions.sessionOpened);

                app.On(f => f.numDevice.Value = 0);
                app.Click(f => f.btnOpen);
                app.WaitFor("^Successfully opened a session with Device 0");
                app.WaitFor("^Detected an ARINC 429 simulated board having 8 transmit channels and 8 receive channels");
                app.On(f => Assert.Equal("2.3", f.tbFwVersion.Text));
                Assert.Equal("ARINC 429 simulated board", ArincFunctions.boardName.ToString());

                // Reopening after Close must show the firmware version again.
                app.Click(f => f.btnClose);
                app.Click(f => f.btnOpen);
                app.On(f => Assert.Equal("2.3", f.tbFwVersion.Text));
            }
        }

        [Theory]
        [InlineData(false, 0, 0, 0, "12345678")] // internal wrap, Tx parity odd, Rx parity check on, high speed
        [InlineData(true, 1, 1, 1, "92345678")]  // external wrap, Tx parity even sets bit 32, check off, low speed
        public void StartSendsTheWordAtItsRateAndTheReceiveThreadShowsIt(bool external, int txParity, int rxParity, int speed, string word)
        {
            using (var app = new App())
            {
                app.Click(f => f.btnOpen);
                app.On(f =>
                {
                    (external ? f.wrapExtBus : f.wrapIntBus).Checked = true;
                    f.cbTxParity.SelectedIndex = txParity;
                    f.cbRxParity.SelectedIndex = rxParity;
                    // Both speeds take the same index, so Tx and Rx always agree.
                    f.cbTxBusSpeed.SelectedIndex = f.cbRxBusSpeed.SelectedIndex = speed;
                    f.numTransmitMsgRate.Value = 50;
                    f.numTransmitMessage.Value = 0x12345678;
                });
                app.Click(f => f.btnStart);

                // At a 50 ms rate, consecutive stamps must differ by exactly 50000 microseconds.
                // The first word may arrive anywhere inside the first period.
                var lines = app.WaitFor(Received, 4);
                Assert.All(lines, line => Assert.Equal(word, line.Groups[1].Value));
                var stamps = lines.Select(line => long.Parse(line.Groups[2].Value)).ToArray();
                Assert.InRange(stamps[0], 0, 49999);
                for (int i = 1; i < stamps.Length; i++)
                    Assert.Equal(50000, stamps[i] - stamps[i - 1]);
            }
        }

        [Fact]
        public void MonitorOnlySendsNothingAndReportsTheReceptionStatus()
        {
            using (var app = new App())
            {
                app.Click(f => f.btnOpen);
                app.On(f => f.monitorOnly.Checked = true);
                app.Click(f => f.btnStart);
                // Two status lines are awaited, to show the thread keeps polling, and no
                // "Received" line may appear.
                app.WaitFor("^Rx Channel 0 Reception Status: 0", 2);
                Assert.DoesNotContain("Received", app.Output);
            }
        }

        [Fact]
        public void StartIsRefusedWithoutASessionOrBeyondTheChannelCount()
        {
            using (var app = new App())
            {
                // Without a session, Start fails at the receive configuration and must stop before
                // the Tx setup and before starting a thread.
                app.Click(f => f.btnStart);
                app.WaitFor(@"^Set_Device_Config\(ARU_RECV_MODE\) Failed for Device 0 Receive Channel 0");
                Assert.DoesNotContain("Set_573_Config", app.Output);
                Assert.False(Running);

                app.Click(f => f.btnOpen);
                // Index 8 is channel 8, one past the last of the board's eight channels, 0 to 7.
                app.On(f => f.cbTxChannel.SelectedIndex = 8);
                app.Click(f => f.btnStart);
                app.WaitFor("^The specified Tx Channel 8 exceeds the ARINC 429 transmit channel count available on this Device: 8");
                app.On(f =>
                {
                    f.cbTxChannel.SelectedIndex = 0;
                    f.cbRxChannel.SelectedIndex = 31;
                });
                app.Click(f => f.btnStart);
                app.WaitFor("^The specified Rx Channel 31 exceeds the ARINC 429 receive channel count available on this Device: 8");
                Assert.False(Running);
            }
        }

        [Fact]
        public void StopEndsTheWordsAndTheReceiveThreadAndStartWorksAgain()
        {
            using (var app = new App())
            {
                app.Click(f => f.btnOpen);
                app.Click(f => f.btnStart);
                app.WaitFor(Received, 2);
                app.Click(f => f.btnStop);
                // Click runs through Invoke, so the thread must already be gone when the Stop
                // handler returns.
                Assert.False(Running);

                // After Stop the count must not grow. One second would otherwise bring about ten
                // new words at the default 100 ms rate.
                int count = app.WaitFor(Received).Length;
                Thread.Sleep(1000);
                Assert.Equal(count, app.WaitFor(Received).Length);

                app.Click(f => f.btnStart);
                // After a restart, two more words than before must arrive.
                app.WaitFor(Received, count + 2);
            }
        }

        [Fact]
        public void CloseStopsAndEndsTheSessionOrShowsTheDriversError()
        {
            using (var app = new App())
            {
                app.Click(f => f.btnOpen);
                app.Click(f => f.btnStart);
                app.WaitFor(Received);
                app.Click(f => f.btnClose);
                Assert.False(Running);
                Assert.False(ArincFunctions.sessionOpened);
                app.WaitFor("^Successfully closed the session with Device 0");

                // A second Close finds no session and shows the driver's "Board not opened".
                app.Click(f => f.btnClose);
                app.WaitFor("^Failed to close the session with Device 0");
                app.WaitFor("^Board not opened");
            }
        }

        [Fact]
        public void ClosingTheWindowWhileWordsArriveEndsTheReceiveThreadAndTheSession()
        {
            // The thread is kept so it can be checked after Dispose has closed the window.
            Thread receiver;
            using (var app = new App())
            {
                app.Click(f => f.btnOpen);
                app.Click(f => f.btnStart);
                app.WaitFor(Received);
                receiver = ArincFunctions.monitorThread;
            }
            Assert.False(receiver.IsAlive);
            Assert.False(ArincFunctions.sessionOpened);
        }

        [Fact]
        public void LogMessagesAppendsEachOutputLineToTheLogFile()
        {
            // Deleting the file first means the log holds only this run's lines.
            File.Delete("ArincCsApp.log");
            using (var app = new App())
            {
                // This failed open happens before logging is turned on, so nothing about Device 1
                // may reach the log.
                app.On(f => f.numDevice.Value = 1);
                app.Click(f => f.btnOpen);
                app.On(f =>
                {
                    f.numDevice.Value = 0;
                    f.cbLogMessages.Checked = true;
                });
                app.Click(f => f.btnOpen);
                app.Click(f => f.btnStart);
                app.WaitFor(Received);
            }
            var log = File.ReadAllText("ArincCsApp.log");
            Assert.DoesNotContain("Device 1", log);
            // The first logged line is the successful open made after the box was checked. The
            // last is the close that happens when the window shuts.
            Assert.StartsWith("Successfully opened a session with Device 0" + Environment.NewLine, log);
            Assert.Matches("(?m)" + Received, log);
            Assert.EndsWith("Successfully closed the session with Device 0" + Environment.NewLine, log);
        }
    }
}
