/*
 * Shows one program entry as a fixed-height row and makes clicks on its label, icon or background
 * raise this control's own Click event.
 */
using System;

namespace Bra.Client.App.StartMenu.Forms
{
    public partial class OldProgramUserControl : System.Windows.Forms.UserControl
    {
        public string ProgramName
        {
            get { return lblProgramName.Text; }
            set { lblProgramName.Text = value; }
        }

        public OldProgramUserControl()
        {
            InitializeComponent();
        }

        private void lblProgramName_Click(object sender, System.EventArgs e)
        {
            // Child controls receive their own clicks, so each handler forwards them to OnClick.
            OnClick(e);
        }

        private void picProgramIcon_Click(object sender, System.EventArgs e)
        {
            OnClick(e);
        }

        private void picItemBackground_Click(object sender, System.EventArgs e)
        {
            OnClick(e);
        }
    }
}
