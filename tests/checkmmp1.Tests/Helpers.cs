using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Microsoft.Win32;
using Xunit;

// The registry values and windows these tests use are shared by the whole process: run one test at a time.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace checkmmp1.Tests
{
    internal static class Dialogs
    {
        /// <summary>Runs act while a timer closes each modal dialog it opens; returns the dialogs' texts in order.</summary>
        internal static List<string> Closing(Action act)
        {
            var texts = new List<string>();
            var timer = new Timer { Interval = 20 };
            timer.Tick += (s, e) =>
            {
                foreach (Form f in Application.OpenForms.Cast<Form>().Where(f => f.Modal).ToList())
                {
                    // Mono's message box keeps its text in this field; other dialogs give their caption.
                    FieldInfo text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
                    texts.Add(text != null ? (string)text.GetValue(f) : f.Text);
                    f.Close();
                }
            };
            timer.Start();
            try { act(); }
            finally { timer.Dispose(); }
            return texts;
        }
    }

    /// <summary>Takes a registry value out of the way for a test and puts it back afterwards.</summary>
    internal sealed class SavedRegistryValue : IDisposable
    {
        readonly RegistryKey root;
        readonly string path, name;
        readonly object saved;
        readonly bool keyExisted;

        internal SavedRegistryValue(RegistryKey root, string path, string name)
        {
            this.root = root; this.path = path; this.name = name;
            using (RegistryKey key = root.OpenSubKey(path, true))
            {
                keyExisted = key != null;
                saved = key?.GetValue(name);
                key?.DeleteValue(name, false);
            }
        }

        internal string Current
        {
            get { using (RegistryKey key = root.OpenSubKey(path)) return key?.GetValue(name) as string; }
        }

        public void Dispose()
        {
            if (!keyExisted)
            {
                root.DeleteSubKeyTree(path, false);
                return;
            }
            using (RegistryKey key = root.OpenSubKey(path, true))
            {
                if (saved != null) key.SetValue(name, saved);
                else key.DeleteValue(name, false);
            }
        }
    }
}
