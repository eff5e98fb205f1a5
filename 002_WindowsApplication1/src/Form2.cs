/*
 * Collects the path to an executable before showing Form1. The path lives in TextBox1, which is
 * bound to the user setting Setting1, so a saved path is restored on start. Browse fills it from a
 * file dialog, and Ok moves on only when it is not empty.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;

namespace WindowsApplication1
{
    public partial class Form2 : System.Windows.Forms.Form
    {

        private void Button1_Click(System.Object sender, System.EventArgs e)
        {
            if (TextBox1.Text == "")
            {
                Interaction.MsgBox("Choose your Game Exe", Microsoft.VisualBasic.MsgBoxStyle.Critical, "Error");
            }
            else
            {
                this.Hide();
                My.MyProject.Forms.Form1.Show();
            }
        }

        private void Button2_Click(System.Object sender, System.EventArgs e)
        {
            if (OFD.ShowDialog() == DialogResult.OK)
            {
                // The binding updates Setting1 as soon as the text changes.
                TextBox1.Text = OFD.FileName;
            }
        }

        private void Button3_Click(System.Object sender, System.EventArgs e)
        {
        }

        private void Form2_Load(System.Object sender, System.EventArgs e)
        {
            if (TextBox1.Text == "")
            {
            }
            else
            {
                // Form2 stays visible here; only Ok hides it.
                My.MyProject.Forms.Form1.Show();
            }
        }
    }
}
