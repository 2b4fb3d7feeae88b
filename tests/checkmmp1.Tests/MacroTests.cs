/*
 * Tests the macro program's trial counter under HKCU\Software\TORTERO and its recorder form. The
 * trial tests drive checkkey1.checkvalue1 and Program.trialcheck1, read the messages that
 * Dialogs.Closing collects, and compare the stored count before and after. The recorder test calls
 * Form1's event handlers directly, then plays the recording back and watches which list entries
 * are selected and when.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using macrotest1;
using Microsoft.Win32;
using Xunit;

namespace checkmmp1.Tests
{
    public class MacroTrialTests : IDisposable
    {
        readonly SavedRegistryValue count = new SavedRegistryValue(Registry.CurrentUser, @"Software\TORTERO", "test1");

        public void Dispose() { count.Dispose(); }

        /// <summary>
        /// Passed as the serial source while uses remain, so any request for a serial fails the
        /// test.
        /// </summary>
        static string NoSerial() { throw new InvalidOperationException("a serial was asked for during the trial"); }

        [Fact]
        public void FirstRunShowsTheTrialMessageAndGoesOn()
        {
            bool goesOn = false;
            var shown = Dialogs.Closing(() => goesOn = Program.trialcheck1(new checkkey1(), NoSerial));
            Assert.True(goesOn);
            Assert.Equal(new[] { "The trial version will run for 26times" }, shown);
        }

        [Fact]
        public void LaterRunsCountDownQuietlyUntilTheFloorOfFive()
        {
            var check = new checkkey1();
            // This first call stores 31 and shows the trial message, which stays out of the list
            // checked below.
            Dialogs.Closing(() => check.checkvalue1());
            int allowed = 0;
            List<string> shown = Dialogs.Closing(() => { while (allowed < 40 && check.checkvalue1() == 1) allowed++; });
            // 31 is stored on the first run; the runs that find 31 down to 5 are allowed, 4 is refused.
            Assert.Equal(27, allowed);
            Assert.Equal(new[] { "Key expired." }, shown);
        }

        [Fact]
        public void AnExpiredTrialWithoutAValidSerialEndsTheRun()
        {
            var check = new checkkey1();
            Dialogs.Closing(() => { for (int i = 0; i < 40 && check.checkvalue1() == 1; i++) { } });
            string expiredCount = count.Current;
            var answers = new List<string>();

            // Each pass checks that trialcheck1 asks the callback once for a serial and, given a
            // wrong or empty one, returns false after showing only the expiry message.
            foreach (string serial in new[] { "not a serial", "" })
            {
                bool goesOn = true;
                var shown = Dialogs.Closing(() => goesOn = Program.trialcheck1(check, () => { answers.Add(serial); return serial; }));
                Assert.False(goesOn);
                Assert.Equal(new[] { "Key expired." }, shown);
            }
            Assert.Equal(new[] { "not a serial", "" }, answers);
            // Neither refused serial changes the stored count.
            Assert.Equal(expiredCount, count.Current);
        }
    }

    public class MacroRecorderTests
    {
        [Fact]
        public void RecordsEventsWithTheirSpacingAndReplaysThemInOrder()
        {
            using (var form = new Form1())
            {
                form.Show();
                // The first click starts recording and the second, below, ends it, so only the
                // three events between them are kept.
                form.button1_Click(form.button1, EventArgs.Empty);
                form.panel1_MouseMove(form.panel1, new MouseEventArgs(MouseButtons.None, 0, 10, 10, 0));
                // The pauses set the least spacing recorded for the next event: 150 ms before the
                // MouseDown and 80 ms before the KeyDown.
                Thread.Sleep(150);
                form.panel1_MouseDown(form.panel1, new MouseEventArgs(MouseButtons.Left, 1, 40, 30, 0));
                Thread.Sleep(80);
                form.Form1_KeyDown(form, new KeyEventArgs(Keys.A));
                form.button1_Click(form.button1, EventArgs.Empty);
                form.panel1_MouseMove(form.panel1, new MouseEventArgs(MouseButtons.None, 0, 50, 50, 0));

                Assert.Equal("MouseMove MouseDown KeyDown", string.Join(" ", form.events1.Select(e => e.MacroEventType)));
                int[] spacing = form.events1.Select(e => e.TimeSinceLastEvent).ToArray();
                Assert.InRange(spacing[1], 150, 1000);
                Assert.InRange(spacing[2], 80, 1000);
                Assert.Equal(3, form.listBox1.Items.Count);

                var played = new List<int>();
                var at = new List<long>();
                var clock = Stopwatch.StartNew();
                form.listBox1.SelectedIndexChanged += (s, e) => { played.Add(form.listBox1.SelectedIndex); at.Add(clock.ElapsedMilliseconds); };
                form.button2_Click(form.button2, EventArgs.Empty);
                // Pumps the message queue so playback can advance, giving up after 10 seconds.
                while (played.Count < 3 && clock.ElapsedMilliseconds < 10000)
                {
                    Application.DoEvents();
                    Thread.Sleep(5);
                }

                Assert.Equal(new[] { 0, 1, 2 }, played);
                // A replay gap may come up to 20 ms short of the recorded spacing, or up to a
                // second longer.
                Assert.InRange(at[1] - at[0], spacing[1] - 20, spacing[1] + 1000);
                Assert.InRange(at[2] - at[1], spacing[2] - 20, spacing[2] + 1000);
                Assert.Equal("A ", form.label1.Text);
            }
        }
    }
}
