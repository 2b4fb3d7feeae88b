/*
 * Checks the trial counter of product 2 through LicenseChecker. The first checkkey1 call must
 * allow the run, show one message with 31 uses and write a count to the registry. Once the uses
 * run out, later calls must not allow a run, show a message or change the stored count, even after
 * a failed checkkeyall11 call.
 */
using System;
using Microsoft.Win32;
using Xunit;

namespace checkmmp1.Tests
{
    // Product 2 (JM) keeps its count in HKLM\SOFTWARE\KAHANTECH\jmtest1, apart from calnevel's TORTERO key.
    public class LicenseCheckerTests : IDisposable
    {
        readonly SavedRegistryValue count = new SavedRegistryValue(Registry.LocalMachine, @"SOFTWARE\KAHANTECH", "jmtest1");

        /// <summary>
        /// xUnit builds a new instance for each test and disposes it afterward, so each test hands
        /// the watched value back to SavedRegistryValue when it ends.
        /// </summary>
        public void Dispose() { count.Dispose(); }

        [Fact]
        public void FirstRunStartsTheTrialWith31Uses()
        {
            var checker = new LicenseChecker(2);
            bool allowed = false;
            var shown = Dialogs.Closing(() => allowed = checker.checkkey1());
            Assert.True(allowed);
            Assert.Equal(new[] { "You have 31 number of use(s) left in this computer." }, shown);
            Assert.NotNull(count.Current);
        }

        [Fact]
        public void UsesRunOutAtFiveAndAWrongKeyUnlocksNothing()
        {
            var checker = new LicenseChecker(2);
            int allowed = 0;
            // The cap of 40 ends the loop even if checkkey1 never refuses.
            var shown = Dialogs.Closing(() => { while (allowed < 40 && checker.checkkey1()) allowed++; });
            // The first run stores 31; each later run lowers it, and a count of 5 is the last one allowed.
            Assert.Equal(28, allowed);
            Assert.Equal("You have 4 number of use(s) left in this computer.", shown[shown.Count - 1]);
            string refusedCount = count.Current;

            bool refused = true;
            var later = Dialogs.Closing(() => { checker.checkkeyall11("not a key"); refused = !checker.checkkey1(); });
            Assert.True(refused);
            Assert.Empty(later);
            Assert.Equal(refusedCount, count.Current);
        }
    }
}
