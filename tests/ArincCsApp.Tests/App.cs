using System;
using System.Linq;
using System.Text.RegularExpressions;
using System.Threading;
using System.Windows.Forms;
using Xunit;

namespace ArincCsApp.Tests
{
    /// <summary>
    /// Form1 run as Program.Main runs it, on a UI thread of its own, and driven through its controls.
    /// Disposing closes the window, which closes an open session.
    /// </summary>
    sealed class App : IDisposable
    {
        public readonly Form1 Form;
        readonly Thread ui;

        public App()
        {
            var shown = new ManualResetEventSlim();
            Form1 form = null;
            ui = new Thread(() =>
            {
                form = new Form1();
                form.Shown += (s, e) => shown.Set();
                Application.Run(form);
            });
            ui.SetApartmentState(ApartmentState.STA);
            ui.Start();
            Assert.True(shown.Wait(30000));
            Form = form;
        }

        public void On(Action<Form1> action)
        {
            Form.Invoke(new Action(() => action(Form)));
        }

        public void Click(Func<Form1, Button> button)
        {
            On(f => button(f).PerformClick());
        }

        public string Output
        {
            get { return (string)Form.Invoke(new Func<string>(() => Form.tbOutput.Text)); }
        }

        /// <summary>The output lines that match the pattern, once at least count of them are there (or after 30 s).</summary>
        public Match[] WaitFor(string pattern, int count = 1)
        {
            var deadline = DateTime.Now.AddSeconds(30);
            Match[] found;
            while ((found = Regex.Matches(Output, pattern, RegexOptions.Multiline).Cast<Match>().ToArray()).Length < count && DateTime.Now < deadline)
                Thread.Sleep(100);
            Assert.True(found.Length >= count, "expected " + count + " lines like " + pattern + " in:\n" + Output);
            return found;
        }

        public void Dispose()
        {
            if (!Form.IsDisposed)
                On(f => f.Close());
            ui.Join();
        }
    }
}
