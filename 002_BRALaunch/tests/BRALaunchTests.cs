/*
 * Tests the launcher window, the tray update check and the launcher's /LAUNCH start-up against a
 * per-run registry folder under Mono. The static constructor points Mono's registry at a new temp
 * folder before any test touches it, and the tests share that store. WaitFor pumps form messages
 * while polling, so UI work and child processes can finish before the asserts. The /LAUNCH test
 * starts a separate process because the settings folder depends on HOME at process start.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using System.Xml;
using Bra.Client.License;
using Bra.Client.Utility;
using Microsoft.Win32;
using Xunit;

namespace BRALaunch.Tests
{
    // Mono keeps HKLM under $MONO_REGISTRY_PATH/LocalMachine; each run gets its own folder.
    // One class, so the tests that share the registry run one after another.
    public class BRALaunchTests
    {
        private const string SubKey = @"SOFTWARE\BlueReturnA";

        static BRALaunchTests()
        {
            Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", NewFolder());
        }

        /// <summary>
        /// Creates a uniquely named folder under the temp path and returns its full path; it is
        /// used for the registry root and for per-test files.
        /// </summary>
        private static string NewFolder()
        {
            return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "bra002-" + Guid.NewGuid().ToString("N"))).FullName;
        }

        private static void WaitFor(Func<bool> done)
        {
            // Polls at most 200 times with 100 ms sleeps, about 20 seconds in all; on timeout it
            // returns quietly, and the following assert reports the failure.
            for (int i = 0; i < 200 && !done(); i++)
            {
                Application.DoEvents();
                Thread.Sleep(100);
            }
        }

        [Fact]
        public void FrameListsTheInstalledYearAndStartsIt()
        {
            string dir = NewFolder();
            string program = Path.Combine(dir, "BRA2014.sh");
            // The script writes its working directory into a file named started in that directory,
            // which is how the test sees where the program ran.
            File.WriteAllText(program, "#!/bin/sh\npwd > started\n");
            // Without the execute bit, Process.Start could not run the script directly.
            Process.Start("chmod", "+x " + program).WaitForExit();
            using (RegistryKey key = Registry.LocalMachine.CreateSubKey(SubKey))
            {
                key.SetValue("2014Path", program);
                // This path points at a file that is never created, so only 2014 should be listed.
                key.SetValue("2013Path", Path.Combine(dir, "BRA2013.exe"));
            }

            using (Frame frame = new Frame())
            {
                frame.Show();
                Assert.Equal("ブルーリターンA2014以前", frame.Text);
                ListBox list = (ListBox)frame.Controls["lstProgram"];
                Assert.Equal(new[] { "ブルーリターンＡ(2014年分版)" }, list.Items.Cast<object>().Select(i => i.ToString()));

                ((Button)frame.Controls["btnStart"]).PerformClick();
                string started = Path.Combine(dir, "started");
                // The file can exist before pwd's output is written, so the wait also requires
                // non-empty content.
                WaitFor(() => File.Exists(started) && File.ReadAllText(started).Length > 0);
                Assert.Equal(dir, File.ReadAllText(started).Trim());
                Assert.False(frame.Visible);
            }
        }

        [Fact]
        public void TrayCheckAsksTheServiceOnlyWithAKeyAndReportsNoUpdate()
        {
            // Passing false means the call does not throw when the value is already missing.
            using (RegistryKey key = Registry.LocalMachine.CreateSubKey(SubKey))
                key.DeleteValue("BraLicenseKey", false);
            // UpdateChecker holds the service in a static field, so its Initialized flag shows
            // whether any check reached the service.
            BcapLicenseAuthentication service = (BcapLicenseAuthentication)typeof(UpdateChecker)
                .GetField("braManage", BindingFlags.NonPublic | BindingFlags.Static).GetValue(null);
            MethodInfo tick = typeof(TaskTray).GetMethod("checkTimer_Tick", BindingFlags.NonPublic | BindingFlags.Instance);

            using (TaskTray tray = new TaskTray())
            {
                NotifyIcon icon = (NotifyIcon)typeof(TaskTray).GetField("notifyIcon", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(tray);
                // The tick handler is invoked directly instead of waiting for the timer.
                tick.Invoke(tray, new object[] { null, EventArgs.Empty });
                Assert.False(service.Initialized);

                using (RegistryKey key = Registry.LocalMachine.CreateSubKey(SubKey))
                    key.SetValue("BraLicenseKey", "1234-5678-9ABC-DEF0");
                tick.Invoke(tray, new object[] { null, EventArgs.Empty });
                Assert.True(service.Initialized);
                // An empty balloon text means no update was reported.
                Assert.Equal("", icon.BalloonTipText);
            }
        }

        [Fact]
        public void LauncherClearsThe2014OpenPathThatThe2015FileRepeats()
        {
            string home = NewFolder();
            string conf = Directory.CreateDirectory(Path.Combine(home, "BlueReturnA/Product/SYS/CONF")).FullName;
            const string xml = "<?xml version=\"1.0\" encoding=\"utf-8\"?><UserXmlList xmlns:i=\"http://www.w3.org/2001/XMLSchema-instance\" xmlns=\"http://schemas.datacontract.org/2004/07/Cylelix.BRA.Nichijou.Common\"><SdffileOpenPath>C:\\BRA\\data.sdf</SdffileOpenPath></UserXmlList>";
            string file2014 = Path.Combine(conf, "user_2014.xml");
            string file2015 = Path.Combine(conf, "user_2015.xml");
            File.WriteAllText(file2014, xml);
            File.WriteAllText(file2015, xml);

            // Documents is the home folder under Mono, and it is fixed when a process starts.
            ProcessStartInfo psi = new ProcessStartInfo("mono", "\"" + typeof(Frame).Assembly.Location + "\" /LAUNCH");
            // UseShellExecute must be false for the HOME override in EnvironmentVariables to reach
            // the child.
            psi.UseShellExecute = false;
            psi.EnvironmentVariables["HOME"] = home;
            Func<string> openPath = () =>
            {
                XmlDocument doc = new XmlDocument();
                // The launcher may be rewriting the file during the read; a read error returns
                // null, so polling continues.
                try { doc.Load(file2014); } catch (IOException) { return null; } catch (XmlException) { return null; }
                return doc.DocumentElement.FirstChild.InnerText;
            };
            using (Process launcher = Process.Start(psi))
            {
                WaitFor(() => openPath() == "");
                launcher.Kill();
            }

            Assert.Equal("", openPath());
            // The 2015 file must stay exactly as written.
            Assert.Equal(xml, File.ReadAllText(file2015));
        }
    }
}
