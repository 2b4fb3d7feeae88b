/*
 * Runs a use-count trial and serial checks kept in one current-user registry key, with values
 * encrypted and decrypted by StringCipher under a single passphrase. checkvalue1 seeds the count
 * on first use, then refuses once it is below 5 and otherwise decrements it. createvalue1 replaces
 * the count with one taken from a decrypted serial. checkedition accepts a serial only if it
 * decrypts, contains a fixed marker and starts with an unexpired date.
 */
using System;
using System.Linq;
using Microsoft.Win32;
using System.Windows.Forms;

namespace macrotest1
{
    class checkkey1
    {
        public int checkvalue1()
        {
            int result = 0;
            cs4.StringCipher cipher = new cs4.StringCipher();
            // Opened writable, and created below if missing, so the later SetValue calls always
            // have a key to write to.
            RegistryKey rk = Registry.CurrentUser.OpenSubKey("SOFTWARE\\TORTERO", true);
            if (rk != null)
            {

            }
            else
            {
                rk = Registry.CurrentUser.CreateSubKey("Software\\TORTERO");
            }

            if (rk.GetValue("test1") != null)
            {
                string get_reg1 = rk.GetValue("test1").ToString();
                double value_reg1 = Convert.ToDouble(cipher.DecryptString128Bit(get_reg1, "CIPHER_PASSPHRASE_PLACEHOLDER"));
                // A stored 5 still passes and is saved as 4; the next call then finds 4, returns 0
                // and leaves the value unchanged.
                if (value_reg1 < 5)
                {
                    result = 0;
                    MessageBox.Show("Key expired.", "Information");

                }
                else
                {
                    result = 1;
                    value_reg1--;
                    rk.SetValue("test1", cipher.EncryptString128Bit(value_reg1.ToString(), "CIPHER_PASSPHRASE_PLACEHOLDER"));
                }

            }
            else
            {
                result = 1;
                // Seeds 31 and announces 31 - 5 = 26 runs, while this first call itself also
                // returns 1.
                double value_reg1 = 31;
                double actual_num = value_reg1 - 5;
                rk.SetValue("test1", cipher.EncryptString128Bit(value_reg1.ToString(), "CIPHER_PASSPHRASE_PLACEHOLDER"));
                MessageBox.Show("The trial version will run for " + actual_num.ToString() + "times");
            }

            return result;
        }
        public void createvalue1(string serial1)
        {
            cs4.StringCipher cipher = new cs4.StringCipher();
            RegistryKey rk = Registry.CurrentUser.OpenSubKey("SOFTWARE\\TORTERO", true);
            if (rk != null)
            {

            }
            else
            {
                rk = Registry.CurrentUser.CreateSubKey("Software\\TORTERO");
            }
            string decrypted_value1 = cipher.DecryptString128Bit(serial1, "CIPHER_PASSPHRASE_PLACEHOLDER");
            string[] words = decrypted_value1.Split('-');
            // The decrypted serial splits on dashes with the count second, so a count of 40 is
            // checked against 5 and saved as 39; nothing here catches errors, so a missing part or
            // a non-number throws to the caller.
            double total_num = Convert.ToDouble(words[1]);
            if (total_num < 5)
            {
                MessageBox.Show("Key expired.", "Information");
            }
            else
            {
                total_num--;
                rk.SetValue("test1", cipher.EncryptString128Bit(total_num.ToString(), "CIPHER_PASSPHRASE_PLACEHOLDER"));
            }
        }
        public bool checkedition(string serial1)
        {
            bool condition1 = true;
            cs4.StringCipher cipher = new cs4.StringCipher();
            try
            {
                string decrypted_value1 = cipher.DecryptString128Bit(serial1, "CIPHER_PASSPHRASE_PLACEHOLDER");
                condition1 = decrypted_value1.Contains("JustMimic");
                string[] words = decrypted_value1.Split('-');
                // Only the text before the first dash must parse as a date, and a date already
                // past fails the serial even when the marker is present.
                if (Convert.ToDateTime(words[0]) < DateTime.Now)
                {
                    condition1 = false;
                }
            }
            catch (Exception)
            {
                // Any failure in decryption, splitting or date parsing yields false instead of
                // throwing.
                condition1 = false;
            }

            return condition1;
        }
    }
}
