using System;
using System.Windows.Forms;

namespace macrotest1
{
    static class Program
    {
        [STAThread]
        static void Main()
        {
            Application.EnableVisualStyles();
            if (trialcheck1(new checkkey1(), askserial1) == false)
            {
                return;
            }
            Application.Run(new Form1());
        }

        /// <summary>
        /// The trial check before the window opens. A run goes on only when checkvalue1 allows it. An expired
        /// trial asks for a serial: one that checkedition accepts is stored by createvalue1 and then checked
        /// again by checkvalue1. Any other answer ends the run.
        /// </summary>
        internal static bool trialcheck1(checkkey1 check1, Func<string> askserial)
        {
            if (check1.checkvalue1() == 1)
            {
                return true;
            }
            string serial1 = askserial();
            if (string.IsNullOrEmpty(serial1) || check1.checkedition(serial1) == false)
            {
                return false;
            }
            try
            {
                check1.createvalue1(serial1);
            }
            catch (Exception)
            {
                return false;
            }
            return check1.checkvalue1() == 1;
        }

        static string askserial1()
        {
            return Microsoft.VisualBasic.Interaction.InputBox("The trial has ended. Enter your serial:", "JustMimic", "");
        }
    }
}
