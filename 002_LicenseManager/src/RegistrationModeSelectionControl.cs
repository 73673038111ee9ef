/*
 * A wizard step control lets the user choose manual or online registration and enter a serial
 * number. InitComponents binds the controls to the host form m_form, so m_form must be set before
 * it runs. The manual radio button writes ManualActivation, the online radio button is enabled
 * from the selected product's license info, and the text box edits LicenseInfo.SerialNumber. Each
 * text change, and each UpdateComponents call, re-runs the serial check. The check enables the
 * host form's Next button only for a valid serial and shows an error icon otherwise.
 */
#region Using

using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

#endregion

namespace LicenseManager
{
	/// <summary>
	/// License code page.
	/// </summary>
	public class RegistrationModeSelectionControl : StepControl
	{
        /// <summary>
        /// Owns errorProvider1, so disposing it in Dispose also releases the error provider.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.GroupBox gbRegistrationMode;
        private System.Windows.Forms.RadioButton rbOnline;
        private System.Windows.Forms.RadioButton rbManual;
        private System.Windows.Forms.Label lblLicence;
        private System.Windows.Forms.TextBox txtLicense;
        private System.Windows.Forms.ErrorProvider errorProvider1;

		#region Constructors

		/// <summary>
		/// The Default Constructor.
		/// </summary>
        public RegistrationModeSelectionControl(): base()
		{
			// Must run before setText, which writes into the controls InitializeComponent creates.
			InitializeComponent ();
			setText ();
		}

		#endregion

		#region Initialization

		/// <summary>
		/// Set display strings.
		/// </summary>
		private void setText ()
		{
            gbRegistrationMode.Text = Localization.Resources.lblRegistrationMode;
            rbManual.Text = Localization.Resources.lblManual;
            rbOnline.Text = Localization.Resources.lblOnline;
            lblLicence.Text = string.Format("{0}:", Localization.Resources.lblLicense);
		}

		/// <summary>
		/// Initialize components
		/// </summary>
		protected override void InitComponents()
		{
            // OnPropertyChanged pushes each change of Checked to the form at once rather than on
            // validation.
            rbManual.DataBindings.Add("Checked", m_form, "ManualActivation", false, DataSourceUpdateMode.OnPropertyChanged);
            // Never makes this binding read-only, so Enabled follows the nested product path and
            // nothing is written back.
            rbOnline.DataBindings.Add("Enabled", m_form, "SelectedProduct.LicenseInfo.ActivationOnLineEnabled", false, DataSourceUpdateMode.Never);
            txtLicense.DataBindings.Add("Text", m_form.LicenseInfo, "SerialNumber", false, DataSourceUpdateMode.OnPropertyChanged);
			// Sets the Next button for a serial number that is already bound, before any typing
			// happens.
			checkSerialNumberValidity ();
		}

		#endregion

		#region Event Handlers

		/// <summary>
		/// License TextBox TextChanged Event Handler.
		/// </summary>
		/// <param name="sender">Event sender.</param>
		/// <param name="e">Event Argument.</param>
        private void txtLicense_TextChanged(object sender, EventArgs e)
		{
			checkSerialNumberValidity ();
		}

		#endregion

		#region Methods

        /// <summary>
        /// Check the validity of the serial number.
        /// </summary>
        /// <returns>true if the serial number is valid.</returns>
        private bool isSerialNumberValid()
        {
            // A serial needs at least 7 characters and the product's prefix: with prefix "AB",
            // "AB12345" passes, but "AB1234" fails on length.
            if (!string.IsNullOrEmpty(txtLicense.Text) && txtLicense.Text.Length >= 7 && m_form.SelectedProduct != null &&
                m_form.SelectedProduct.LicenseInfo != null && m_form.SelectedProduct.LicenseInfo.SerialNumberPrefix != null &&
                txtLicense.Text.StartsWith(m_form.SelectedProduct.LicenseInfo.SerialNumberPrefix))
            {
                // An empty message clears the error icon next to the text box.
                errorProvider1.SetError(txtLicense, string.Empty);
                return true;
            }
            else
            {
                errorProvider1.SetError(txtLicense, Localization.Resources.lblBadLicense);
                return false;
            }
        }

		/// <summary>
		/// Set the Next button status.
		/// </summary>
		private void checkSerialNumberValidity()
		{
			m_form.btnNext.Enabled = isSerialNumberValid ();
		}

		#endregion

		#region Overrides

		/// <summary>
		/// Update the control.
		/// </summary>
        protected override void UpdateComponents()
        {
            base.UpdateComponents();
            // Re-checks after the base update, because the selected product and its prefix may
            // have changed.
            checkSerialNumberValidity();
        }

		#endregion
        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // When disposing is false, the owned components are not touched.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Code généré par le Concepteur de composants

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.txtLicense = new System.Windows.Forms.TextBox();
            this.lblLicence = new System.Windows.Forms.Label();
            this.gbRegistrationMode = new System.Windows.Forms.GroupBox();
            this.rbOnline = new System.Windows.Forms.RadioButton();
            this.rbManual = new System.Windows.Forms.RadioButton();
            this.errorProvider1 = new System.Windows.Forms.ErrorProvider(this.components);
            this.gbRegistrationMode.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).BeginInit();
            this.SuspendLayout();
            // 
            // txtLicense
            // 
            this.txtLicense.Location = new System.Drawing.Point(75, 110);
            this.txtLicense.Name = "txtLicense";
            this.txtLicense.Size = new System.Drawing.Size(285, 20);
            this.txtLicense.TabIndex = 2;
            this.txtLicense.TextChanged += new System.EventHandler(this.txtLicense_TextChanged);
            // 
            // lblLicence
            // 
            this.lblLicence.AutoSize = true;
            this.lblLicence.Location = new System.Drawing.Point(10, 113);
            this.lblLicence.Name = "lblLicence";
            this.lblLicence.Size = new System.Drawing.Size(60, 13);
            this.lblLicence.TabIndex = 1;
            this.lblLicence.Text = "License n°:";
            // 
            // gbRegistrationMode
            // 
            this.gbRegistrationMode.Controls.Add(this.rbOnline);
            this.gbRegistrationMode.Controls.Add(this.rbManual);
            this.gbRegistrationMode.Location = new System.Drawing.Point(10, 10);
            this.gbRegistrationMode.Name = "gbRegistrationMode";
            this.gbRegistrationMode.Size = new System.Drawing.Size(348, 87);
            this.gbRegistrationMode.TabIndex = 0;
            this.gbRegistrationMode.TabStop = false;
            this.gbRegistrationMode.Text = "Registration mode";
            // 
            // rbOnline
            // 
            this.rbOnline.AutoSize = true;
            this.rbOnline.Location = new System.Drawing.Point(23, 53);
            this.rbOnline.Name = "rbOnline";
            this.rbOnline.Size = new System.Drawing.Size(212, 17);
            this.rbOnline.TabIndex = 1;
            this.rbOnline.Text = "Automatic (requires internet connection)";
            this.rbOnline.UseVisualStyleBackColor = true;
            // 
            // rbManual
            // 
            this.rbManual.AutoSize = true;
            this.rbManual.Checked = true;
            this.rbManual.Location = new System.Drawing.Point(23, 30);
            this.rbManual.Name = "rbManual";
            this.rbManual.Size = new System.Drawing.Size(60, 17);
            this.rbManual.TabIndex = 0;
            this.rbManual.TabStop = true;
            this.rbManual.Text = "Manual";
            this.rbManual.UseVisualStyleBackColor = true;
            // 
            // errorProvider1
            // 
            this.errorProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink;
            this.errorProvider1.ContainerControl = this;
            // 
            // RegistrationModeSelectionControl
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.txtLicense);
            this.Controls.Add(this.lblLicence);
            this.Controls.Add(this.gbRegistrationMode);
            this.Name = "RegistrationModeSelectionControl";
            this.Size = new System.Drawing.Size(374, 146);
            this.gbRegistrationMode.ResumeLayout(false);
            this.gbRegistrationMode.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

    }
}
