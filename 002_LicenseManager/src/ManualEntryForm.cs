/*
 * A modal dialog that asks for the vendor's unlock code. The caller reads SerialNumber after the
 * dialog closes with OK.
 */
using System.Drawing;
using System.Windows.Forms;

namespace LicenseManager
{
	/// <summary>
	/// Takes the unlock code that the vendor sent.
	/// </summary>
	internal class ManualEntryForm : System.Windows.Forms.Form
	{
		private TextBox unlockCodeTextBox;

		public ManualEntryForm()
		{
			Label label=new Label();
			label.Text="Type the unlock code you received from your vendor:";
			label.Location=new Point(12,12);
			label.Size=new Size(336,20);
			unlockCodeTextBox=new TextBox();
			unlockCodeTextBox.Location=new Point(12,36);
			unlockCodeTextBox.Size=new Size(336,20);
			Button cancelButton=new Button();
			cancelButton.Text="Cancel";
			cancelButton.DialogResult=DialogResult.Cancel;
			this.Controls.AddRange(new Control[] { label,unlockCodeTextBox,cancelButton });
			// Escape and the Cancel button both close the dialog with DialogResult.Cancel.
			this.CancelButton=cancelButton;
			Button okButton=Global.MakeDialog(this,"Manual Registration",new Size(360,102));
			// Cancel goes 81 pixels left of the OK button that MakeDialog returns, on the same
			// row, so it can only be placed after that call.
			cancelButton.Location=new Point(okButton.Left-81,okButton.Top);
		}

		/// <summary>
		/// The unlock code typed.
		/// </summary>
		public string SerialNumber
		{
			get { return unlockCodeTextBox.Text; }
		}
	}
}
