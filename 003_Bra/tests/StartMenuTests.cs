/*
 * Drives the start-menu app's WinForms windows end to end under Mono, with xUnit. Each test first
 * sets registry and config state, then runs one of three things inside Drive: Program.Main, the
 * main window D00010, or a settings dialog. Drive polls the open forms on a WinForms timer: it
 * answers message boxes with OK and records their text, and hands any other visible form to a
 * per-test callback. That callback clicks controls, which Get fetches by private field name. The
 * tests then check the recorded texts, the registry and the shared AppDataModel; InstallYear
 * builds tiny programs whose ran.txt proves which one was started.
 */
using System;
using System.CodeDom.Compiler;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Bra.Client.App.StartMenu;
using Bra.Client.App.StartMenu.Config;
using Bra.Client.App.StartMenu.Forms;
using Bra.Client.Installer;
using Microsoft.Win32;
using Xunit;

namespace Bra.Client.App.StartMenu.Tests
{
    // Mono keeps HKLM under $MONO_REGISTRY_PATH/LocalMachine and the licence stand-in its local
    // settings under $XDG_DATA_HOME; each run gets its own folders. Each test starts with no licence
    // key, no installed program and a fresh operation config. The licence service refuses to name
    // the download server, so every start's update check ends with the error message.
    public class StartMenuTests
    {
        /// <summary>
        /// Compared exactly with the text Drive reads from the message box, so the \r\n between its
        /// two lines must match too.
        /// </summary>
        private const string UpdateError = "処理中にエラーが発生しました。\r\n詳細はログファイルを確認してください。";

        /// <summary>
        /// A new GUID each time the class is loaded keeps separate runs from sharing registry, data
        /// or program folders; InstallYear also puts its programs under this folder.
        /// </summary>
        private static readonly string Root = Path.Combine(Path.GetTempPath(), "bra003-" + Guid.NewGuid().ToString("N"));

        /// <summary>
        /// Root's initializer runs before this body, and this body runs before any test instance
        /// exists, so the variables are set before any test touches Registry or AppDataModel.
        /// </summary>
        static StartMenuTests()
        {
            Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(Root, "registry"));
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(Root, "data"));
        }

        /// <summary>
        /// xUnit creates a new instance for each test, so this runs before every test; the false
        /// argument makes a missing BlueReturnA key no error.
        /// </summary>
        public StartMenuTests()
        {
            Registry.LocalMachine.DeleteSubKeyTree(@"SOFTWARE\BlueReturnA", false);
            File.Delete(Path.Combine(AppDataModel.Instance.ProgramFolder, "BRAStartMenuOperation.config"));
        }

        [Fact]
        public void FirstStart_AsksForTheLicence_RefusesAMadeUpKey_ThenShowsTheMainWindow()
        {
            // Each branch fires only at its own step, because Drive hands over the same visible
            // forms again on every tick; reaching 3 proves the three screens came in this order.
            int step = 0;
            // Program is not public, so Main is found by reflection and run on this thread;
            // Drive's timer keeps ticking inside the modal loops it starts.
            List<string> shown = Drive(() => typeof(AppDataModel).Assembly.GetType("Bra.Client.App.StartMenu.Program")
                .GetMethod("Main", BindingFlags.NonPublic | BindingFlags.Static).Invoke(null, null), f =>
            {
                // The first licence dialog gets a key that the licence service does not know.
                if (f is D00100 && step == 0)
                {
                    step = 1;
                    Get<TextBox>(f, "txtLicenseKey").Text = "127039A0E374CDE1";
                    Get<Button>(f, "btnOK").PerformClick();
                }
                else if (f is D00100 && step == 1)
                {
                    step = 2;
                    Get<Button>(f, "btnCancel").PerformClick();
                }
                else if (f is D00010 && step == 2)
                {
                    step = 3;
                    // Closing the main window ends the scripted path.
                    f.Close();
                }
            });

            Assert.Equal(3, step);
            // The update error comes first, then the refusal of the typed key, and no other box
            // appears.
            Assert.Equal(new[] { UpdateError, "入力されたライセンスキーは登録されていません。\r\nライセンスキーを確認してください。" }, shown);
            // The refused key was never stored.
            Assert.Equal("", AppRegistry.GetBRALicenseKey());
            // Cancelled, so the licence dialog comes again at the next start.
            Assert.False(new OperationConfig(AppDataModel.Instance.ProgramFolder).Started);
        }

        [Fact]
        public void LaunchTab_ListsTheInstalledYears_AndStartsThePickedOne()
        {
            // The path is kept so the test can find ran.txt beside this program.
            string year2020 = InstallYear(2020);
            InstallYear(2021);
            // A year whose program file does not exist; the expected list below leaves it out.
            using (RegistryKey key = Registry.LocalMachine.CreateSubKey(@"SOFTWARE\BlueReturnA"))
                key.SetValue("2019Path", Path.Combine(Root, "missing", "BRA2019.exe"));

            var names = new List<string>();
            List<string> shown = ShowMainWindow(f =>
            {
                // Cast throws if the panel holds any control that is not an OldProgramUserControl.
                var items = Get<FlowLayoutPanel>(f, "flpLaunch").Controls.Cast<OldProgramUserControl>().ToList();
                names.AddRange(items.Select(i => i.ProgramName));
                // OnClick is protected, so it is invoked by reflection to raise Click as a user's
                // click would.
                typeof(Control).GetMethod("OnClick", BindingFlags.NonPublic | BindingFlags.Instance)
                    .Invoke(items.First(i => i.ProgramName.Contains("2020")), new object[] { EventArgs.Empty });
            });

            Assert.Equal(new[] { UpdateError }, shown);
            // Newest year first, and 2019 is not listed.
            Assert.Equal(new[] { "ブルーリターンＡ(2021年分版)", "ブルーリターンＡ(2020年分版)" }, names);
            // The program runs in its own process, so WaitForFile polls for its output for about
            // ten seconds.
            Assert.True(WaitForFile(Path.Combine(Path.GetDirectoryName(year2020), "ran.txt")));
            // Only the picked year was started.
            Assert.False(File.Exists(Path.Combine(Root, "BRA2021", "ran.txt")));
        }

        [Fact]
        public void NewsPane_ShowsTheLocalErrorPage_WhenTheServiceRefusesTheStoredKey()
        {
            // Stores a dashed key as though registered earlier, so the start-up in ShowMainWindow
            // asks the service about it and is refused.
            using (RegistryKey key = Registry.LocalMachine.CreateSubKey(@"SOFTWARE\BlueReturnA"))
                key.SetValue("BraLicenseKey", "1234-ABCD-5678-EF90");

            // Only the start-up work matters here, so the window is closed at once.
            ShowMainWindow(f => { });

            AppDataModel model = AppDataModel.Instance;
            Assert.Equal(LicenseStatusType.InvalidLicense, model.LicenseStatus);
            // With an invalid licence the news pane uses a local HTML file in the program folder,
            // so there is no post data.
            Assert.Equal(Path.Combine(model.ProgramFolder, "InformationErr_LicenseInvalid.html"), model.TopicsPageInfo.Url);
            Assert.True(File.Exists(model.TopicsPageInfo.Url));
            Assert.Null(model.TopicsPageInfo.PostData);
        }

        [Fact]
        public void SettingsDialogs_RefuseAnEmptyRequiredField_AndSave()
        {
            List<string> shown;
            using (var dlg = new D00120())
            {
                dlg.Show();
                // PerformClick runs the OK handler on this thread. When the handler shows a
                // message box, the box's modal loop lets the timer record its text and close it,
                // so PerformClick returns.
                shown = Drive(() =>
                {
                    // Proxy turned on with no server name: OK is refused and DialogResult stays
                    // None.
                    Get<CheckBox>(dlg, "chkEnableProxy").Checked = true;
                    Get<Button>(dlg, "btnOK").PerformClick();
                    Assert.Equal(DialogResult.None, dlg.DialogResult);
                    Get<TextBox>(dlg, "txtServerName").Text = "proxy.example";
                    Get<TextBox>(dlg, "txtPortNo").Text = "8080";
                    Get<TextBox>(dlg, "txtTransferSize").Text = "1024";
                    // With all three fields filled, OK saves and sets DialogResult.OK.
                    Get<Button>(dlg, "btnOK").PerformClick();
                }, f => { });
                Assert.Equal(DialogResult.OK, dlg.DialogResult);
            }
            Assert.Equal(new[] { "プロキシサーバのアドレスを正しく入力してください。" }, shown);
            // Read after the dialog is disposed, so the check does not rely on the dialog's own
            // fields.
            NetworkConfig saved = AppDataModel.Instance.GetNetworkSetting();
            Assert.True(saved.EnableProxy);
            Assert.Equal("proxy.example:8080", saved.ProxyServerAddress);
            Assert.Equal(1024, saved.TransferSize);

            // The notice settings of a new registration: no address is refused, then the
            // activation with an address is refused by the licence service and the dialog stays.
            using (var dlg = new D00110(D00110.Mode.D00100, "1234-ABCD-5678-EF90", 0))
            {
                // Shown modeless, as above, so that this thread can go on to Drive.
                dlg.Show();
                shown = Drive(() =>
                {
                    Get<Button>(dlg, "btnOK").PerformClick();
                    Get<TextBox>(dlg, "txtEmail1").Text = "user@example.com";
                    // This click reaches activation, which the licence service refuses while the
                    // dialog stays open.
                    Get<Button>(dlg, "btnOK").PerformClick();
                }, f => { });
                Assert.Equal(DialogResult.None, dlg.DialogResult);
            }
            // Exactly two boxes: the missing-address message, then the activation failure.
            Assert.Equal(2, shown.Count);
            Assert.Equal("e-Mailアドレスを入力してください。", shown[0]);
            // StartsWith, because the failure text can carry more after its first line.
            Assert.StartsWith("BRAライセンスの確認に失敗しました。", shown[1]);
        }

        [Fact]
        public void SelfUpdate_EndsAtTheLicenceServiceRefusal_SaysSoAndShowsTheMainWindow()
        {
            bool mainShown = false;
            // The callback only notes that the main window came up with its view filled.
            List<string> shown = ShowMainWindow(f => mainShown = true);

            Assert.True(mainShown);
            // Started is set by ShowMainWindow, so no licence dialog comes first and the update
            // error is the only box.
            Assert.Equal(new[] { UpdateError }, shown);
        }

        #region helpers
        /// <summary>
        /// Runs action while a timer answers every message box with OK (recording its text) and
        /// hands each other visible form to onForm.
        /// </summary>
        private static List<string> Drive(Action action, Action<Form> onForm)
        {
            // Filled only by timer ticks on this thread, the same thread that runs action, so no
            // locking is needed.
            var shown = new List<string>();
            // Keeps only the first exception from onForm, to be rethrown once action has returned.
            Exception failure = null;
            // A WinForms timer ticks on the thread of whatever message loop is running, including
            // the modal loops of ShowDialog and MessageBox.Show inside action.
            var timer = new System.Windows.Forms.Timer { Interval = 100 };
            timer.Tick += (s, e) =>
            {
                // A snapshot, because OpenForms changes as forms close.
                Form[] forms = Application.OpenForms.Cast<Form>().Where(f => f.Visible).ToArray();
                foreach (Form f in forms)
                {
                    // Mono's message box draws its text itself and keeps it in a private field.
                    FieldInfo text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
                    // Forms without this field are the app's own windows, which the loop below
                    // handles.
                    if (text == null) continue;
                    shown.Add((string)text.GetValue(f));
                    // Setting DialogResult ends the box's modal loop, so the call that showed it
                    // gets OK. Only one box is handled per tick, and no form is handed to onForm
                    // on that tick.
                    f.DialogResult = DialogResult.OK;
                    return;
                }
                // Posted, so that a step that opens a modal window does not hold up the timer.
                foreach (Form f in forms)
                {
                    // Posted again on every tick for each visible form, so callbacks must guard
                    // against repeats, as step and done do.
                    f.BeginInvoke((Action)(() =>
                    {
                        try
                        {
                            // The form may have closed between being posted and this running.
                            if (!f.IsDisposed && f.Visible) onForm(f);
                        }
                        catch (Exception ex)
                        {
                            // Fails the test instead of leaving the window open.
                            failure = failure ?? ex;
                            f.Close();
                        }
                    }));
                }
            };
            timer.Start();
            try
            {
                // Runs on this thread and returns once the windows it showed have closed.
                action();
            }
            finally
            {
                // Stopped even when action throws, so the timer does not keep ticking into the
                // next test.
                timer.Stop();
                timer.Dispose();
            }
            // Wrapped so the failing step's exception stays as InnerException.
            if (failure != null) throw new Exception("a step on a form failed", failure);
            return shown;
        }

        /// <summary>
        /// Starts the model as Program.Main does and shows the main window; once it is shown,
        /// onMain runs on it and the window is closed.
        /// </summary>
        private static List<string> ShowMainWindow(Action<Form> onMain)
        {
            // Saving Started = true makes this a later start, so the first-start licence dialog is
            // skipped.
            var config = new OperationConfig(AppDataModel.Instance.ProgramFolder) { Started = true };
            config.Save();
            // AppDataModel is a single instance shared by all tests in the process, so each call
            // runs again on that same instance.
            AppDataModel.Instance.Initialize();
            using (var main = new D00010())
            {
                // Added after the window's own Shown handler, so the view is filled when it runs.
                bool ready = false, done = false;
                // Marks the point after Shown, when the view has been filled.
                main.Shown += (s, e) => ready = true;
                return Drive(() => main.ShowDialog(), f =>
                {
                    // Skips other windows and the ticks before Shown; done makes onMain run once,
                    // because Drive hands the window over on every tick until it closes.
                    if (f != main || !ready || done) return;
                    done = true;
                    onMain(f);
                    // Closing ends ShowDialog, and so ends Drive's action.
                    f.Close();
                });
            }
        }

        private static T Get<T>(object form, string name)
        {
            // Reads a private designer field by name; a misspelt name makes GetField return null,
            // so GetValue throws NullReferenceException.
            return (T)form.GetType().GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(form);
        }

        /// <summary>
        /// Registers a program for the year that writes its arguments to ran.txt beside itself.
        /// </summary>
        private static string InstallYear(int year)
        {
            // For example, year 2020 gives Root/BRA2020/BRA2020.exe, stored under the value
            // 2020Path.
            string path = Path.Combine(Root, "BRA" + year, "BRA" + year + ".exe");
            MakeProgram(path);
            using (RegistryKey key = Registry.LocalMachine.CreateSubKey(@"SOFTWARE\BlueReturnA"))
                key.SetValue(year + "Path", path);
            return path;
        }

        private static void MakeProgram(string path)
        {
            Directory.CreateDirectory(Path.GetDirectoryName(path));
            // The compiled program writes its arguments, joined by spaces, to ran.txt in its own
            // folder, so that file appearing proves the program was started.
            CompilerResults result = new Microsoft.CSharp.CSharpCodeProvider().CompileAssemblyFromSource(
                new CompilerParameters { GenerateExecutable = true, OutputAssembly = path },
                "class P { static void Main(string[] a) { System.IO.File.WriteAllText(System.IO.Path.Combine("
                + "System.AppDomain.CurrentDomain.BaseDirectory, \"ran.txt\"), string.Join(\" \", a)); } }");
            // Result.Errors also holds warnings, so a warning fails the test as well.
            Assert.Empty(result.Errors);
        }

        private static bool WaitForFile(string path)
        {
            // Polls every 100 ms, at most 100 times, which is about ten seconds.
            for (int i = 0; i < 100 && !File.Exists(path); i++) Thread.Sleep(100);
            // A short extra wait after the file appears gives the program time to finish writing
            // it before the final check.
            Thread.Sleep(200);
            return File.Exists(path);
        }
        #endregion
    }
}
