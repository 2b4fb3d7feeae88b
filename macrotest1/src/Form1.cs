using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;

namespace macrotest1
{
    /// <summary>
    /// Records the mouse and key events made over the window as MacroEvent items, lists them, and plays
    /// them back in order, each after its recorded TimeSinceLastEvent.
    /// </summary>
    public partial class Form1 : Form
    {
        internal List<MacroEvent> events1 = new List<MacroEvent>();
        bool recording1;
        Stopwatch clock1 = new Stopwatch();
        long last1;
        int playindex1;
        Bitmap canvas1;
        Point? lastpoint1;

        public Form1()
        {
            InitializeComponent();
            canvas1 = new Bitmap(panel1.Width, panel1.Height);
            clear1();
        }

        internal void button1_Click(object sender, EventArgs e)
        {
            if (recording1)
            {
                recording1 = false;
                button1.Text = "Record";
                return;
            }
            timer1.Stop();
            events1.Clear();
            listBox1.Items.Clear();
            clear1();
            clock1.Restart();
            last1 = 0;
            recording1 = true;
            button1.Text = "Stop";
        }

        internal void button2_Click(object sender, EventArgs e)
        {
            recording1 = false;
            button1.Text = "Record";
            if (events1.Count == 0)
            {
                return;
            }
            clear1();
            playindex1 = 0;
            timer1.Interval = Math.Max(1, events1[0].TimeSinceLastEvent);
            timer1.Start();
        }

        internal void timer1_Tick(object sender, EventArgs e)
        {
            timer1.Stop();
            MacroEvent macro1 = events1[playindex1];
            MouseEventArgs mouse1 = macro1.EventData.EventArgs as MouseEventArgs;
            if (mouse1 != null)
            {
                Cursor.Position = panel1.PointToScreen(mouse1.Location);
            }
            apply1(macro1);
            listBox1.SelectedIndex = playindex1;
            playindex1++;
            if (playindex1 < events1.Count)
            {
                timer1.Interval = Math.Max(1, events1[playindex1].TimeSinceLastEvent);
                timer1.Start();
            }
        }

        internal void panel1_MouseMove(object sender, MouseEventArgs e) { record1(MacroEventType.MouseMove, e); }
        internal void panel1_MouseDown(object sender, MouseEventArgs e) { record1(MacroEventType.MouseDown, e); }
        internal void panel1_MouseUp(object sender, MouseEventArgs e) { record1(MacroEventType.MouseUp, e); }
        internal void panel1_MouseWheel(object sender, MouseEventArgs e) { record1(MacroEventType.MouseWheel, e); }

        internal void Form1_KeyDown(object sender, KeyEventArgs e)
        {
            e.Handled = recording1;
            record1(MacroEventType.KeyDown, e);
        }

        internal void Form1_KeyUp(object sender, KeyEventArgs e)
        {
            e.Handled = recording1;
            record1(MacroEventType.KeyUp, e);
        }

        void record1(MacroEventType type1, EventArgs e)
        {
            if (recording1 == false)
            {
                return;
            }
            long now1 = clock1.ElapsedMilliseconds;
            MacroEvent macro1 = new MacroEvent(type1, e, (int)(now1 - last1));
            last1 = now1;
            events1.Add(macro1);
            MouseEventArgs mouse1 = e as MouseEventArgs;
            KeyEventArgs key1 = e as KeyEventArgs;
            string what1 = mouse1 != null ? mouse1.X + "," + mouse1.Y + " " + mouse1.Button : key1.KeyCode.ToString();
            listBox1.Items.Add(type1 + " " + what1 + " +" + macro1.TimeSinceLastEvent + " ms");
            listBox1.TopIndex = listBox1.Items.Count - 1;
            apply1(macro1);
        }

        // What an event does in the window: moves trace a line, a button press marks a dot, a key press
        // is written under the recording area.
        void apply1(MacroEvent macro1)
        {
            MouseEventArgs mouse1 = macro1.EventData.EventArgs as MouseEventArgs;
            if (mouse1 != null)
            {
                using (Graphics g = Graphics.FromImage(canvas1))
                {
                    if (macro1.MacroEventType == MacroEventType.MouseMove && lastpoint1.HasValue)
                    {
                        g.DrawLine(mouse1.Button == MouseButtons.None ? Pens.Silver : Pens.Black, lastpoint1.Value, mouse1.Location);
                    }
                    if (macro1.MacroEventType == MacroEventType.MouseDown)
                    {
                        g.FillEllipse(Brushes.Red, mouse1.X - 4, mouse1.Y - 4, 8, 8);
                    }
                }
                lastpoint1 = mouse1.Location;
                panel1.Invalidate();
            }
            else if (macro1.MacroEventType == MacroEventType.KeyDown)
            {
                keymapping1 key1 = new keymapping1();
                key1.keycode = ((KeyEventArgs)macro1.EventData.EventArgs).KeyCode.ToString();
                label1.Text += key1.keycode + " ";
            }
        }

        void clear1()
        {
            using (Graphics g = Graphics.FromImage(canvas1))
            {
                g.Clear(Color.White);
            }
            lastpoint1 = null;
            label1.Text = "";
            panel1.Invalidate();
        }

        void panel1_Paint(object sender, PaintEventArgs e)
        {
            e.Graphics.DrawImage(canvas1, 0, 0);
        }
    }
}
