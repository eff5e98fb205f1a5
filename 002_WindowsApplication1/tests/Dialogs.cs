using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.ExceptionServices;
using System.Windows.Forms;
using Xunit;

namespace WindowsApplication1.Tests
{
    // Answers the windows that an action opens. Under Mono a MessageBox or a file dialog is a Form in
    // Application.OpenForms while it is open, and a Timer started before the action runs inside its loop.
    internal static class Dialogs
    {
        // Hands each form that opens during action, in turn, to the next answer. On a failed answer, or
        // after ten seconds, every form that opened is closed, so a broken test fails instead of hanging.
        internal static void Answer(Action action, params Action<Form>[] answers)
        {
            var before = Application.OpenForms.Cast<Form>().ToList();
            var seen = new List<Form>();
            var answered = 0;
            Exception fault = null;
            var watch = Stopwatch.StartNew();
            using (var timer = new Timer { Interval = 50 })
            {
                timer.Tick += (sender, e) =>
                {
                    if (fault == null && watch.Elapsed.TotalSeconds > 10)
                        fault = new TimeoutException("still running after ten seconds, with " + answered + " windows answered");
                    foreach (var f in Application.OpenForms.Cast<Form>().ToList())
                    {
                        if (before.Contains(f)) continue;
                        if (fault != null)
                        {
                            if (f.Modal) f.DialogResult = DialogResult.Cancel;
                            else f.Dispose();
                        }
                        else if (f.Visible && !seen.Contains(f))
                        {
                            seen.Add(f);
                            if (answered == answers.Length)
                            {
                                fault = new InvalidOperationException("unexpected window " + f.Text);
                                continue;
                            }
                            // Posted, so that a window the answer opens gets the Timer too.
                            var answer = answers[answered++];
                            f.BeginInvoke(new MethodInvoker(() =>
                            {
                                try
                                {
                                    answer(f);
                                }
                                catch (Exception ex)
                                {
                                    fault = ex;
                                }
                            }));
                        }
                    }
                };
                timer.Start();
                action();
            }
            if (fault != null) ExceptionDispatchInfo.Capture(fault).Throw();
            Assert.Equal(answers.Length, answered);
        }

        internal static string MessageText(Form box)
        {
            return (string)box.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(box);
        }

        internal static void Click(Form box, string button)
        {
            box.Controls.OfType<Button>().Single(b => b.Text == button).PerformClick();
        }

        // Types the path into the file dialog's name box and presses its Open button. Mono's dialog starts
        // on the Desktop when its last folder is gone, and opens no typed path while that folder is missing.
        internal static void ChooseFile(Form dialog, string path)
        {
            Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop, Environment.SpecialFolderOption.DoNotVerify));
            Descendants(dialog).OfType<ComboBox>().Single(c => c.DropDownStyle == ComboBoxStyle.DropDown).Text = path;
            dialog.AcceptButton.PerformClick();
        }

        internal static IEnumerable<Control> Descendants(Control parent)
        {
            return parent.Controls.Cast<Control>().SelectMany(c => new[] { c }.Concat(Descendants(c)));
        }
    }
}
