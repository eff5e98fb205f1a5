using System;
using System.Windows.Forms;

namespace WindowsApplication1
{
    public partial class Form1 : System.Windows.Forms.Form
    {

        private void Form1_FormClosed(System.Object sender, System.Windows.Forms.FormClosedEventArgs e)
        {
            // Form2 is hidden and has no control box, so closing this main window ends the program,
            // and on that exit the settings are saved.
            Application.Exit();
        }
    }
}
