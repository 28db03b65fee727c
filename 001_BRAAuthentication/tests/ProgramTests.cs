/*
 * Runs the program's entry point under Mono against a throwaway registry and checks what its
 * delete-confirmation dialog does to the stored license value. A timer polls the open forms,
 * records the text of each confirmation box and closes it with the next queued answer, so Main
 * runs to the end without a person. The single test makes three passes in order on the shared
 * registry: No keeps the value, Yes then OK blanks it, and Yes with the key removed still reports
 * completion without creating the key.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using Microsoft.Win32;
using Xunit;

namespace BRAAuthentication.Tests
{
    // Mono keeps HKLM under $MONO_REGISTRY_PATH/LocalMachine; each run gets its own folder.
    public class ProgramTests
    {
        /// <summary>
        /// Runs before this class touches the registry, so every Registry call lands in a fresh
        /// temp folder and sees nothing from earlier runs.
        /// </summary>
        static ProgramTests()
        {
            Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH",
                Path.Combine(Path.GetTempPath(), "bra001-" + Guid.NewGuid().ToString("N")));
        }

        // Runs Program.Main, answering each message box with the given results; returns the texts shown.
        private static List<string> RunMain(params DialogResult[] answers)
        {
            var shown = new List<string>();
            var queue = new Queue<DialogResult>(answers);
            var timer = new Timer { Interval = 100 };
            // Each tick handles at most one visible confirmation box, and the return after it
            // leaves any next box for a later tick, so the answers are used in queue order.
            timer.Tick += (s, e) =>
            {
                foreach (Form f in Application.OpenForms)
                {
                    if (f.Text != "オンライン認証情報の削除確認" || !f.Visible) continue;
                    // Mono's message box draws its text itself and keeps it in a private field.
                    FieldInfo text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
                    shown.Add(text == null ? "" : (string)text.GetValue(f));
                    // Setting DialogResult closes the modal box; once the queue is empty, any
                    // further box gets OK.
                    f.DialogResult = queue.Count > 0 ? queue.Dequeue() : DialogResult.OK;
                    return;
                }
            };
            timer.Start();
            Type program = Assembly.Load("BRAAuthentication").GetType("BRAAuthentication.Program");
            program.GetMethod("Main", BindingFlags.NonPublic | BindingFlags.Static).Invoke(null, new object[] { new string[0] });
            timer.Stop();
            return shown;
        }

        [Fact]
        public void YesBlanksTheStoredKey_NoKeepsIt_MissingKeyCreatesNothing()
        {
            using (RegistryKey key = Registry.LocalMachine.CreateSubKey(@"SOFTWARE\BlueReturnA"))
                key.SetValue("BraLicenseKey", "1234-5678-9ABC-DEF0");

            RunMain(DialogResult.No);
            using (RegistryKey key = Registry.LocalMachine.OpenSubKey(@"SOFTWARE\BlueReturnA"))
                Assert.Equal("1234-5678-9ABC-DEF0", key.GetValue("BraLicenseKey"));

            List<string> shown = RunMain(DialogResult.Yes, DialogResult.OK);
            using (RegistryKey key = Registry.LocalMachine.OpenSubKey(@"SOFTWARE\BlueReturnA"))
                Assert.Equal("", key.GetValue("BraLicenseKey"));
            Assert.Contains(shown, t => t.Contains("処理が完了しました。"));

            Registry.LocalMachine.DeleteSubKeyTree(@"SOFTWARE\BlueReturnA");
            shown = RunMain(DialogResult.Yes, DialogResult.OK);
            Assert.Contains(shown, t => t.Contains("処理が完了しました。"));
            Assert.Null(Registry.LocalMachine.OpenSubKey(@"SOFTWARE\BlueReturnA"));
        }
    }
}
