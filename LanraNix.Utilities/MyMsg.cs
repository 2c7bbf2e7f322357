using System;
using System.Drawing;
using System.Windows.Forms;

namespace LanraNix.Utilities
{
    /// <summary>
    /// Message box with custom button captions, plus a memory helper.
    /// </summary>
    public static class MyMsg
    {
        /// <summary>
        /// Style flags with VB MsgBoxStyle values. Only the icon bits (16-64) change the dialog;
        /// the buttons come from the captions passed to XMsgBox.
        /// </summary>
        public enum FlagType
        {
            vbOKOnly = 0,
            vbOKCancel = 1,
            vbAbortRetryIgnore = 2,
            vbYesNoCancel = 3,
            vbYesNo = 4,
            vbRetryCancel = 5,
            vbCritical = 16,
            vbQuestion = 32,
            vbExclamation = 48,
            vbInformation = 64,
            mbOKOnly = vbOKOnly,
            mbOKCancel = vbOKCancel,
            mbAbortRetryIgnore = vbAbortRetryIgnore,
            mbYesNoCancel = vbYesNoCancel,
            mbYesNo = vbYesNo,
            mbRetryCancel = vbRetryCancel,
            mbCritical = vbCritical,
            mbQuestion = vbQuestion,
            mbExclamation = vbExclamation,
            mbInformation = vbInformation,
            /// <summary>Same value as VB's vbCancel constant (2); it only selects buttons, which are ignored.</summary>
            vbCancel = 2,
            MB_ICONQUESTION = vbQuestion,
            Question = vbQuestion
        }

        /// <summary>
        /// Which button has focus, with VB MsgBoxStyle values.
        /// </summary>
        public enum DefaultButton
        {
            Button1 = 0,
            Button2 = 256,
            Button3 = 512,
            vbDefaultButton1 = Button1,
            vbDefaultButton2 = Button2,
            vbDefaultButton3 = Button3,
            DefaultButton2 = Button2,
            DefaultButton3 = Button3,
            MB_DEFBUTTON2 = Button2,
            MB_DEFBUTTON3 = Button3,
            DefaultNo = Button2,
            DefaultCancel = Button3
        }

        private const int ResultYes = 6;
        private const int ResultNo = 7;
        private const int ResultCancel = 2;

        /// <summary>
        /// Test hook: when set, XMsgBox calls it with (prompt, title) and returns its result
        /// instead of showing the dialog.
        /// </summary>
        public static Func<string, string, int> AutoAnswer;

        /// <summary>
        /// Shows a modal dialog with up to three buttons (a null caption hides that button).
        /// Returns the VB MsgBoxResult of the button pressed: first = Yes (6), second = No (7),
        /// third or closing the dialog = Cancel (2). x and y place the dialog when either is
        /// non-zero; icon may be an Icon or Image; timeout is in milliseconds (0 = none) and
        /// returns Cancel when it expires.
        /// </summary>
        public static int XMsgBox(string prompt, string title, FlagType flags, DefaultButton defButton,
            int x = 0, int y = 0, string button1Text = null, string button2Text = null, string button3Text = null,
            object icon = null, int timeout = 0)
        {
            if (AutoAnswer != null)
            {
                return AutoAnswer(prompt, title);
            }
            if (button1Text == null && button2Text == null && button3Text == null)
            {
                button1Text = "OK";
            }

            using (var form = new Form())
            {
                form.Text = title ?? string.Empty;
                form.FormBorderStyle = FormBorderStyle.FixedDialog;
                form.MinimizeBox = false;
                form.MaximizeBox = false;
                form.ShowInTaskbar = false;
                form.AutoSize = true;
                form.AutoSizeMode = AutoSizeMode.GrowAndShrink;
                form.Padding = new Padding(12);
                form.StartPosition = x != 0 || y != 0 ? FormStartPosition.Manual : FormStartPosition.CenterParent;
                form.Location = new Point(x, y);

                var layout = new TableLayoutPanel { AutoSize = true, ColumnCount = 2, RowCount = 2 };
                var image = GetImage(flags, icon);
                if (image != null)
                {
                    layout.Controls.Add(new PictureBox { Image = image, SizeMode = PictureBoxSizeMode.AutoSize, Margin = new Padding(0, 0, 12, 0) }, 0, 0);
                }
                layout.Controls.Add(new Label { Text = prompt ?? string.Empty, AutoSize = true, MaximumSize = new Size(420, 0) }, 1, 0);

                var buttons = new FlowLayoutPanel { AutoSize = true, FlowDirection = FlowDirection.LeftToRight, Anchor = AnchorStyles.Right, Margin = new Padding(0, 12, 0, 0) };
                var texts = new[] { button1Text, button2Text, button3Text };
                var results = new[] { DialogResult.Yes, DialogResult.No, DialogResult.Cancel };
                var focusIndex = defButton == DefaultButton.Button3 ? 2 : defButton == DefaultButton.Button2 ? 1 : 0;
                Button focus = null;
                for (var i = 0; i < texts.Length; i++)
                {
                    if (texts[i] == null)
                    {
                        continue;
                    }
                    var button = new Button { Text = texts[i], DialogResult = results[i], AutoSize = true, MinimumSize = new Size(90, 0) };
                    buttons.Controls.Add(button);
                    // Falls back to the first visible button when the default one is hidden.
                    if (focus == null || i == focusIndex)
                    {
                        focus = button;
                    }
                }
                layout.Controls.Add(buttons, 1, 1);
                form.Controls.Add(layout);
                form.AcceptButton = focus;
                form.Shown += (s, e) => focus?.Focus();
                // Escape behaves like closing the dialog.
                form.KeyPreview = true;
                form.KeyDown += (s, e) => { if (e.KeyCode == Keys.Escape) form.DialogResult = DialogResult.Cancel; };

                Timer timer = null;
                if (timeout > 0)
                {
                    timer = new Timer { Interval = timeout };
                    timer.Tick += (s, e) => { timer.Stop(); form.DialogResult = DialogResult.Cancel; };
                    timer.Start();
                }
                try
                {
                    var result = form.ShowDialog(Form.ActiveForm);
                    return result == DialogResult.Yes ? ResultYes : result == DialogResult.No ? ResultNo : ResultCancel;
                }
                finally
                {
                    timer?.Dispose();
                }
            }
        }

        /// <summary>
        /// Forces a full garbage collection.
        /// </summary>
        public static void FlushMemory()
        {
            GC.Collect();
            GC.WaitForPendingFinalizers();
            GC.Collect();
        }

        private static Image GetImage(FlagType flags, object icon)
        {
            if (icon is Icon customIcon)
            {
                return customIcon.ToBitmap();
            }
            if (icon is Image customImage)
            {
                return customImage;
            }
            switch ((FlagType)((int)flags & 0x70))
            {
                case FlagType.vbCritical: return SystemIcons.Error.ToBitmap();
                case FlagType.vbQuestion: return SystemIcons.Question.ToBitmap();
                case FlagType.vbExclamation: return SystemIcons.Warning.ToBitmap();
                case FlagType.vbInformation: return SystemIcons.Information.ToBitmap();
                default: return null;
            }
        }
    }
}
