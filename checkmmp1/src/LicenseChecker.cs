/*
 * Keeps a per-product usage counter in HKEY_LOCAL_MACHINE\SOFTWARE, stored as text passed through
 * cs4.StringCipher with a fixed passphrase. ProductKind, set in the constructor, chooses the
 * location for both methods: 0 uses TORTERO/test1, 1 uses KAHANTECH/bcmtest1 and 2 uses
 * KAHANTECH/jmtest1. checkkey1 seeds the counter on first use and then lowers it by one per call
 * until it falls below 5. checkkeyall11 takes an encrypted "date-count" string and, if it passes
 * its checks, stores count minus one.
 */
using System;
using Microsoft.VisualBasic;
using Microsoft.Win32;

namespace checkmmp1
{
    public class LicenseChecker
    {
        /// <summary>
        /// Values other than 0, 1 or 2 match no read or write branch.
        /// </summary>
        public int ProductKind;
        public string help;

        public LicenseChecker(int i)
        {
            ProductKind = i;
            help = "0 for mmp, 1 for BCM, 2 for JM";
        }

        /// <summary>
        /// Returns true while uses remain, showing the count in a message box, and false once the
        /// stored count is below 5.
        /// </summary>
        public bool checkkey1()
        {
            string getv = "";
            object str1;
            cs4.StringCipher bcal = new cs4.StringCipher();

            // A missing key makes OpenSubKey return null, so the chained call throws. The empty
            // catch leaves getv empty, and the code treats that as first use.
            try
            {
                if (ProductKind == 0)
                    getv = Convert.ToString(Registry.LocalMachine.OpenSubKey("SOFTWARE", true).OpenSubKey("TORTERO", true).GetValue("test1"));
                else if (ProductKind == 1)
                    getv = Convert.ToString(Registry.LocalMachine.OpenSubKey("SOFTWARE", true).OpenSubKey("KAHANTECH", true).GetValue("bcmtest1"));
                else if (ProductKind == 2)
                    getv = Convert.ToString(Registry.LocalMachine.OpenSubKey("SOFTWARE", true).OpenSubKey("KAHANTECH", true).GetValue("jmtest1"));
            }
            catch (Exception)
            {
            }

            // If ProductKind is outside 0 to 2, only the KAHANTECH key is created and nothing is
            // stored. The message still reports 31 and the method returns true.
            if (string.IsNullOrEmpty(getv))
            {
                if (ProductKind == 0)
                    Registry.LocalMachine.OpenSubKey("SOFTWARE", true).CreateSubKey("TORTERO");
                else
                    Registry.LocalMachine.OpenSubKey("SOFTWARE", true).CreateSubKey("KAHANTECH");

                // On this first call the seeded count is shown as it is, without being lowered.
                int ii = 31;
                str1 = ii;
                if (ProductKind == 0)
                    Registry.LocalMachine.OpenSubKey("SOFTWARE", true).OpenSubKey("TORTERO", true).SetValue("test1", bcal.EncryptString128Bit(ii.ToString(), "PASSPHRASE_PLACEHOLDER"));
                else if (ProductKind == 1)
                    Registry.LocalMachine.OpenSubKey("SOFTWARE", true).OpenSubKey("KAHANTECH", true).SetValue("bcmtest1", bcal.EncryptString128Bit(ii.ToString(), "PASSPHRASE_PLACEHOLDER"));
                else if (ProductKind == 2)
                    Registry.LocalMachine.OpenSubKey("SOFTWARE", true).OpenSubKey("KAHANTECH", true).SetValue("jmtest1", bcal.EncryptString128Bit(ii.ToString(), "PASSPHRASE_PLACEHOLDER"));
                Interaction.MsgBox("You have " + Convert.ToString(str1) + " number of use(s) left in this computer.", MsgBoxStyle.Exclamation, "Alert");
                return true;
            }

            // Failures in decryption or number parsing here are not caught, so they reach the
            // caller.
            if (Convert.ToDouble(bcal.DecryptString128Bit(getv, "PASSPHRASE_PLACEHOLDER")) < 5)
            {
                return false;
            }
            else
            {
                // Example: a stored 31 becomes 30 and the box shows 30. A stored 5 becomes 4 and
                // the call returns true, so the next call reads 4 and returns false.
                double i = Convert.ToDouble(bcal.DecryptString128Bit(getv, "PASSPHRASE_PLACEHOLDER")) - 1;
                str1 = i;
                if (ProductKind == 0)
                    Registry.LocalMachine.OpenSubKey("SOFTWARE", true).OpenSubKey("TORTERO", true).SetValue("test1", bcal.EncryptString128Bit(i.ToString(), "PASSPHRASE_PLACEHOLDER"));
                else if (ProductKind == 1)
                    Registry.LocalMachine.OpenSubKey("SOFTWARE", true).OpenSubKey("KAHANTECH", true).SetValue("bcmtest1", bcal.EncryptString128Bit(i.ToString(), "PASSPHRASE_PLACEHOLDER"));
                else if (ProductKind == 2)
                    Registry.LocalMachine.OpenSubKey("SOFTWARE", true).OpenSubKey("KAHANTECH", true).SetValue("jmtest1", bcal.EncryptString128Bit(i.ToString(), "PASSPHRASE_PLACEHOLDER"));

                Interaction.MsgBox("You have " + Convert.ToString(str1) + " number of use(s) left in this computer.", MsgBoxStyle.Exclamation, "Alert");
                return true;
            }
        }

        /// <summary>
        /// str1 must decrypt to text whose first '-'-separated part parses as a date and whose
        /// second part parses as an integer.
        /// </summary>
        public void checkkeyall11(string str1)
        {
            bool checkC = false;

            cs4.StringCipher bcal = new cs4.StringCipher();

            try
            {
                string decstr = bcal.DecryptString128Bit(str1, "PASSPHRASE_PLACEHOLDER");
                string[] strarray = decstr.Split('-');
                checkC = true;
                // The string is rejected if its date is earlier than now, or if its count is below
                // 5 (checked at 93). A rejected string causes no registry write.
                if (DateTime.Compare(Convert.ToDateTime(strarray[0]), DateAndTime.Now) < 0)
                {
                    checkC = false;
                }
                int i1 = Convert.ToInt32(strarray[1]);
                if (i1 < 5)
                {
                    checkC = false;
                }
                if (!checkC)
                {
                    return;
                }
                // Example: a count of 20 with a future date stores 19, and no message is shown.
                i1 = checked(i1 - 1);
                if (ProductKind == 0)
                    Registry.LocalMachine.OpenSubKey("SOFTWARE", true).OpenSubKey("TORTERO", true).SetValue("test1", bcal.EncryptString128Bit(i1.ToString(), "PASSPHRASE_PLACEHOLDER"));
                else if (ProductKind == 1)
                    Registry.LocalMachine.OpenSubKey("SOFTWARE", true).OpenSubKey("KAHANTECH", true).SetValue("bcmtest1", bcal.EncryptString128Bit(i1.ToString(), "PASSPHRASE_PLACEHOLDER"));
                else if (ProductKind == 2)
                    Registry.LocalMachine.OpenSubKey("SOFTWARE", true).OpenSubKey("KAHANTECH", true).SetValue("jmtest1", bcal.EncryptString128Bit(i1.ToString(), "PASSPHRASE_PLACEHOLDER"));
            }
            catch (Exception)
            {
                // Any failure while decrypting, parsing or writing ends the call silently.
                checkC = false;
            }
        }
    }
}
