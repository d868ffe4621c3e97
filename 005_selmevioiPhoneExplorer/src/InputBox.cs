/*
 * A modal prompt for one line of text. Show puts the caller's title and prompt on a new form and
 * waits; OK (or Enter) hands back the typed text with DialogResult.OK, while Cancel, Escape or
 * closing the form hands back an empty string with DialogResult.Cancel.
 */
namespace selmevio.iPhoneExplorer
{
    using selmevio.brataNo;
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;

    /// <summary>
    /// Builds its controls in code; the borderless form shows the title through its own bold label.
    /// </summary>
    public class InputBox : GuiBaseForm
    {
        private Label lblTitle;
        private Label lblPrompt;
        private TextBox txtValue;
        private ndPictureButton btnOK;
        private ndPictureButton btnCancel;

        /// <summary>
        /// The constructor is private, so instances exist only inside Show, which disposes them
        /// after the dialog closes.
        /// </summary>
        private InputBox()
        {
            this.lblTitle = new Label();
            this.lblPrompt = new Label();
            this.txtValue = new TextBox();
            // Both buttons come from NewButton and differ only in position and the DialogResult
            // they close with.
            this.btnOK = NewButton(new Point(170, 104), DialogResult.OK);
            this.btnCancel = NewButton(new Point(254, 104), DialogResult.Cancel);
            base.SuspendLayout();
            this.lblTitle.AutoSize = true;
            this.lblTitle.BackColor = Color.Transparent;
            this.lblTitle.Font = new Font(this.Font, FontStyle.Bold);
            this.lblTitle.Location = new Point(12, 10);
            this.lblPrompt.AutoSize = true;
            this.lblPrompt.BackColor = Color.Transparent;
            this.lblPrompt.Location = new Point(20, 44);
            this.txtValue.Location = new Point(20, 66);
            this.txtValue.Size = new Size(300, 21);
            this.txtValue.KeyDown += new KeyEventHandler(this.txtValue_KeyDown);
            base.ClientSize = new Size(340, 146);
            base.Controls.Add(this.lblTitle);
            base.Controls.Add(this.lblPrompt);
            base.Controls.Add(this.txtValue);
            base.Controls.Add(this.btnOK);
            base.Controls.Add(this.btnCancel);
            base.FormBorderStyle = FormBorderStyle.None;
            base.ndGuiBackground = Properties.Resources.bgr_01;
            base.StartPosition = FormStartPosition.CenterParent;
            base.ResumeLayout(false);
            base.PerformLayout();
        }

        /// <summary>
        /// Builds a picture button with normal, hover and pressed images, with its property setup
        /// bracketed by BeginInit and EndInit.
        /// </summary>
        private ndPictureButton NewButton(Point location, DialogResult result)
        {
            ndPictureButton button = new ndPictureButton();
            ((ISupportInitialize)button).BeginInit();
            button.BackColor = Color.Transparent;
            button.Cursor = Cursors.Hand;
            button.Image = Properties.Resources.button2;
            button.LabelTextAlign = ContentAlignment.MiddleCenter;
            button.LabelTextColor = Color.White;
            button.Location = location;
            button.MouseDownImage = Properties.Resources.button2_d;
            button.MouseHoverImage = Properties.Resources.button2_h;
            button.MouseLeaveImage = Properties.Resources.button2;
            button.ndAutoSize = true;
            // The lambda captures result, so each button closes the form with its own
            // DialogResult.
            button.Click += (sender, e) => this.Finish(result);
            ((ISupportInitialize)button).EndInit();
            return button;
        }

        /// <summary>
        /// DialogResult is set before Close, so ShowDialog returns this value. Both buttons and the
        /// Enter and Escape keys finish through here.
        /// </summary>
        private void Finish(DialogResult result)
        {
            base.DialogResult = result;
            base.Close();
        }

        private void txtValue_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Enter)
            {
                this.Finish(DialogResult.OK);
            }
            else if (e.KeyCode == Keys.Escape)
            {
                this.Finish(DialogResult.Cancel);
            }
        }

        public static DialogResult Show(string title, string prompt, out string value)
        {
            using (InputBox box = new InputBox())
            {
                // Both the form caption and the bold label take the title.
                box.Text = box.lblTitle.Text = title;
                box.lblPrompt.Text = prompt;
                DialogResult result = box.ShowDialog();
                // Any result other than OK, including closing the form without a button, hands
                // back an empty string.
                value = (result == DialogResult.OK) ? box.txtValue.Text : string.Empty;
                // Every non-OK result collapses to Cancel, so callers only need to tell OK from
                // Cancel.
                return (result == DialogResult.OK) ? DialogResult.OK : DialogResult.Cancel;
            }
        }

        /// <summary>
        /// Button captions are read from the language resources under the InputBox.Btn keys.
        /// </summary>
        protected override void SetInterface()
        {
            base.SetInterface();
            this.btnOK.LabelText = PublicClass.iResource.GetString("InputBox.Btn.OK");
            this.btnCancel.LabelText = PublicClass.iResource.GetString("InputBox.Btn.Cancel");
        }
    }
}
