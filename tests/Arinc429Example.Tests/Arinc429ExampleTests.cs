/*
 * Runs the built Arinc429Example.exe under mono as a child process and checks its printed
 * transcript. The transcript must show the API version, the board's init line, the self-test
 * result, channel 0 words with strictly rising time stamps, a channel 1 snapshot word, and the
 * closing prompt.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using Xunit;

namespace Arinc429Example.Tests
{
    public class Arinc429ExampleTests
    {
        [Fact]
        public void RunPrintsTheBoardTheSelfTestAndTheWordsOfBothChannels()
        {
            var exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Arinc429Example.exe");
            var start = new ProcessStartInfo("mono", "\"" + exe + "\"") { UseShellExecute = false, RedirectStandardInput = true, RedirectStandardOutput = true };
            using (var program = Process.Start(start))
            {
                // The line is written before any output is read, because ReadToEnd returns only
                // once the program has closed its output.
                program.StandardInput.WriteLine("x");
                var output = program.StandardOutput.ReadToEnd();
                Assert.True(program.WaitForExit(30000));

                Assert.Matches(@"API Version \S+", output);
                Assert.Contains("Board 0 with f/w ver. 2.3 initialization successful.", output);
                Assert.Contains("SELF TEST: 1" + Environment.NewLine, output);
                // Group 1 captures only the stamp, so "time-stamp: 1500 microseconds" yields 1500.
                var stamps = Regex.Matches(output, @"Channel 0 buffered message: \$01111111 time-stamp: (\d+) microseconds")
                    .Cast<Match>().Select(m => long.Parse(m.Groups[1].Value)).ToArray();
                // At least two stamps are needed, or the rising-order loop would compare nothing.
                Assert.True(stamps.Length > 1, output);
                for (int i = 1; i < stamps.Length; i++)
                    Assert.True(stamps[i] > stamps[i - 1], output);
                Assert.Matches(@"Channel 1 snapshot message: \$02222222 time-stamp: \d+ microseconds", output);
                Assert.EndsWith("Press any key to terminate." + Environment.NewLine, output);
            }
        }
    }
}
