/*
 * Each test gets a fresh temporary folder with an empty PES2011.exe and an unrelated text file,
 * and starts with the shared settings reset. Afterwards it disposes every open form and deletes
 * the folder. Parallel runs are off because all tests share Application.OpenForms,
 * MySettings.Default and the default forms in MyProject. A test that starts the program or opens a
 * dialog does so through Answer, which handles each window from inside the blocking call.
 */
using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using WindowsApplication1.My;
using Xunit;
using static WindowsApplication1.Tests.Dialogs;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace WindowsApplication1.Tests
{
    // Drives OF Manager through its forms as MyProject joins them, from a first start with no saved path.
    public class OfManagerTests : IDisposable
    {
        /// <summary>
        /// xUnit builds a new instance per test, so each test gets its own random folder.
        /// </summary>
        private readonly string folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
        private readonly string game;

        public OfManagerTests()
        {
            MySettings.Default.Reset();
            Directory.CreateDirectory(folder);
            game = Path.Combine(folder, "PES2011.exe");
            File.WriteAllText(game, "");
            // The text file gives the browse dialog something to leave out, so the test can check
            // the filter.
            File.WriteAllText(Path.Combine(folder, "other.txt"), "");
        }

        public void Dispose()
        {
            // Disposing lets MyProject.Forms build a new Form1 and Form2 on the next test's first
            // access.
            foreach (var f in Application.OpenForms.Cast<Form>().ToList()) f.Dispose();
            Directory.Delete(folder, true);
        }

        private static void RunProgram()
        {
            // Main blocks in the message loop until the run ends, so tests call it only inside
            // Answer.
            MyApplication.Main(new string[0]);
        }

        [Fact]
        public void Start_ShowsOfManager()
        {
            Answer(RunProgram, f =>
            {
                var form2 = Assert.IsType<Form2>(f);
                Assert.Equal("OF Manager", form2.Text);
                Assert.Equal("Game EXE", form2.GroupBox1.Text);
                Assert.Equal("", form2.TextBox1.Text);
                Assert.Equal("Browse", form2.Button2.Text);
                Assert.Equal("Ok", form2.Button1.Text);
                f.Close();
            });
        }

        [Fact]
        public void Ok_WithTheBoxEmpty_ShowsTheError_AndTheWindowStays()
        {
            var form2 = MyProject.Forms.Form2;
            form2.Show();
            // Exactly one window, the message box, must open; any further window fails Answer.
            Answer(form2.Button1.PerformClick, box =>
            {
                Assert.Equal("Error", box.Text);
                Assert.Equal("Choose your Game Exe", MessageText(box));
                Click(box, "OK");
            });
            Assert.True(form2.Visible);
            Assert.DoesNotContain(Application.OpenForms.Cast<Form>(), f => f is Form1);
        }

        [Fact]
        public void Browse_OffersOnlyTheGameExe_PutsThePathIntoSetting1_AndCancelKeepsIt()
        {
            var form2 = MyProject.Forms.Form2;
            form2.Show();
            Answer(form2.Button2.PerformClick, dialog =>
            {
                ChooseFile(dialog, folder);
                var files = Descendants(dialog).OfType<ListView>().Single().Items;
                // Polls for up to 40 × 50 ms, two seconds, pumping messages, until the list shows
                // the folder's files.
                for (var wait = 0; wait < 40 && files.Count == 0; wait++)
                {
                    Application.DoEvents();
                    System.Threading.Thread.Sleep(50);
                }
                Assert.Equal(new[] { "PES2011.exe" }, files.Cast<ListViewItem>().Select(i => i.Text));
                ChooseFile(dialog, game);
            });
            Assert.Equal(game, form2.TextBox1.Text);
            Assert.Equal(game, MySettings.Default.Setting1);
            Answer(form2.Button2.PerformClick, dialog => dialog.CancelButton.PerformClick());
            Assert.Equal(game, form2.TextBox1.Text);
        }

        [Fact]
        public void Ok_WithAPath_HidesOfManager_AndOpensForm1()
        {
            var form2 = MyProject.Forms.Form2;
            form2.Show();
            form2.TextBox1.Text = game;
            // No dialog is expected, so the click is made directly instead of through Answer.
            form2.Button1.PerformClick();
            Assert.False(form2.Visible);
            Assert.True(MyProject.Forms.Form1.Visible);
        }

        [Fact]
        public void ClosingForm1_EndsTheProgram_WithThePathSaved_AndTheNextStartOpensForm1()
        {
            // The answers follow the windows in order: Form2 gets the path and Ok, then closing
            // the Form1 it opened ends the run through Application.Exit.
            Answer(RunProgram,
                f =>
                {
                    var form2 = Assert.IsType<Form2>(f);
                    form2.TextBox1.Text = game;
                    form2.Button1.PerformClick();
                },
                f => Assert.IsType<Form1>(f).Close());

            // What the next start reads: the settings as saved on exit.
            MySettings.Default.Reload();
            Assert.Equal(game, MySettings.Default.Setting1);
            Action<Form> closeForm1 = f =>
            {
                if (f is Form1) f.Close();
            };
            // Two windows must become visible on this start; each answer closes only a Form1,
            // which ends the run.
            Answer(RunProgram, closeForm1, closeForm1);
        }
    }
}
