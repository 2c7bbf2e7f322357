using System.Drawing;
using System.Windows.Forms;

namespace LanraNix.Utilities.View.WinForms
{
    /// <summary>
    /// Applies the program's plain colour scheme.
    /// </summary>
    public static class Style
    {
        /// <summary>
        /// Gives the form or user control the standard control colours.
        /// </summary>
        public static void ChangeFormColors(Control form)
        {
            if (form == null)
            {
                return;
            }
            form.BackColor = SystemColors.Control;
            form.ForeColor = SystemColors.ControlText;
        }

        /// <summary>
        /// Gives every container under the control the standard background. Inputs and labels
        /// are left alone; labels inherit their parent's colour unless set explicitly.
        /// </summary>
        public static void ChangeControlColors(Control control)
        {
            if (control == null)
            {
                return;
            }
            foreach (Control child in control.Controls)
            {
                if (child is Panel || child is GroupBox || child is TabPage || child is UserControl || child is SplitContainer)
                {
                    child.BackColor = SystemColors.Control;
                }
                ChangeControlColors(child);
            }
        }
    }
}
