/*
 * Collects the user's name, company, email and telephone, bound two-way to
 * m_form.LicenseInfo.UserInfo, and enables the host's Next button only while all five entries pass
 * validation. m_required_fields holds a validity flag for each box. The shared TextChanged handler
 * re-checks one box, checkRequiredFields re-checks all of them, and canContinue turns the flags
 * into the button state. InitComponents registers the boxes before binding them, so the text
 * changes caused by binding are tracked.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using LicenseManager.Localization;
using System.Text.RegularExpressions;

namespace LicenseManager {
    public class UserInfoStepControl : StepControl {
        #region Fields (13) 

        private System.ComponentModel.IContainer components;
        private TextBox txtFirstName;
        private Label lblFirstName;
        private Label lblLastName;
        private Label lblCompany;
        private Label lblEmail;
        private Label lblTelephone;
        private TextBox txtLastName;
        private TextBox txtCompany;
        private TextBox txtEmail;
        private TextBox txtTelephone;
        private GroupBox gbUserInfo;
        private ErrorProvider errorProvider1;

        
        /// <summary>
        /// Keys are the five input boxes, each starting false; a box not in this map is ignored by
        /// the TextChanged handler.
        /// </summary>
        private Dictionary<TextBox, bool> m_required_fields = new Dictionary<TextBox, bool>();

        #endregion Fields 

        #region Constructors (1) 

        /// <summary>
        /// Initializes a new instance of the <see cref="UserInfoStepControl" /> class.
        /// </summary>
        public UserInfoStepControl() : base() {
            InitializeComponent();
            setText();
        }
        #endregion Constructors 

        #region Methods (8) 

        // Private Methods (5) 

        private void setText() {
            lblFirstName.Text = string.Format("{0}:", Resources.lblFirstName);
            lblLastName.Text = string.Format("{0}:", Resources.lblLastName);
            lblCompany.Text = string.Format("{0}:", Resources.lblCompany);
            lblEmail.Text = string.Format("{0}:", Resources.lblMail);
            lblTelephone.Text = string.Format("{0}:", Resources.lblTel);
            gbUserInfo.Text = Resources.lblUserInformation;            
        }

        private void required_field_TextChanged(object sender, EventArgs e) {
            if (sender is TextBox) {
                TextBox textbox = sender as TextBox;
                if (m_required_fields.ContainsKey(textbox)) {
                    m_required_fields[textbox] = isValid(textbox);
                    canContinue();
                }
            }
        }

        private void canContinue() {
            // Any false flag disables Next; an empty map enables it, as the loop never runs.
            foreach (bool valid in m_required_fields.Values) {
                if (!valid) {
                    this.m_form.btnNext.Enabled = false;
                    return;
                }
            }
            m_form.btnNext.Enabled = true;
        }

        private void checkRequiredFields() {
            // The keys are copied first so that values can be written back without changing the
            // collection being enumerated.
            List<TextBox> textboxes = new List<TextBox>(m_required_fields.Keys);
            foreach (TextBox textbox in textboxes) {
                m_required_fields[textbox] = isValid(textbox);
            }
            canContinue();
        }

        private bool isValid(TextBox textBox) {

            bool valid = false;
            if (textBox == txtEmail) {
                valid = !string.IsNullOrEmpty(txtEmail.Text) && Regex.IsMatch(txtEmail.Text, "^([\\w\\.\\-]+)@([\\w\\-]+)((\\.(\\w){2,})+)$");
                if( !valid )
                    errorProvider1.SetError(textBox, Resources.errInvalidMail);
                
            } else {
                // Every other field, telephone included, only needs two or more characters of any
                // kind: "Al" passes, "A" fails.
                valid = !string.IsNullOrEmpty(textBox.Text) && textBox.Text.Length >= 2;
                if( !valid )
                    errorProvider1.SetError(textBox, Resources.errInvalidLength);
            }
            // An empty message clears the error icon set by an earlier failed check.
            if (valid)
                errorProvider1.SetError(textBox, string.Empty);
            return valid;
        }


        // Protected Methods (3) 

        /// <summary>
        /// Inits the components.
        /// </summary>
        protected override void InitComponents() {

            m_required_fields.Add(txtFirstName, false);
            m_required_fields.Add(txtLastName, false);
            m_required_fields.Add(txtCompany, false);
            m_required_fields.Add(txtEmail, false);
            m_required_fields.Add(txtTelephone, false);

            // Binding shows whatever m_form.LicenseInfo.UserInfo already holds, such as details
            // copied in on product selection, and writes each keystroke back to it.
            txtFirstName.DataBindings.Add("Text", m_form.LicenseInfo.UserInfo, "FirstName", false, DataSourceUpdateMode.OnPropertyChanged);
            txtLastName.DataBindings.Add("Text", m_form.LicenseInfo.UserInfo, "LastName", false, DataSourceUpdateMode.OnPropertyChanged);
            txtCompany.DataBindings.Add("Text", m_form.LicenseInfo.UserInfo, "Company", false, DataSourceUpdateMode.OnPropertyChanged);
            txtEmail.DataBindings.Add("Text", m_form.LicenseInfo.UserInfo, "Email", false, DataSourceUpdateMode.OnPropertyChanged);
            txtTelephone.DataBindings.Add("Text", m_form.LicenseInfo.UserInfo, "Tel", false, DataSourceUpdateMode.OnPropertyChanged);
            // Re-checks after binding so that pre-filled details can enable Next at once, while
            // empty boxes show their error icons straight away.
            checkRequiredFields();
        }
        protected override void UpdateComponents() {
            base.UpdateComponents();
            // Re-derives the Next state from the stored flags without re-validating the text.
            canContinue();
        }

        /// <summary>
        /// Releases unmanaged and - optionally - managed resources.
        /// </summary>
        /// <param name="disposing"><c>true</c> to release both managed and unmanaged resources; <c>false</c> to release only unmanaged resources.</param>
        protected override void Dispose(bool disposing) {
            // The container owns errorProvider1, so disposing it also releases the error provider.
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #endregion Methods 

        #region Windows Form Designer generated code (1) 

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            this.txtFirstName = new System.Windows.Forms.TextBox();
            this.lblFirstName = new System.Windows.Forms.Label();
            this.lblLastName = new System.Windows.Forms.Label();
            this.lblCompany = new System.Windows.Forms.Label();
            this.lblEmail = new System.Windows.Forms.Label();
            this.lblTelephone = new System.Windows.Forms.Label();
            this.txtLastName = new System.Windows.Forms.TextBox();
            this.txtCompany = new System.Windows.Forms.TextBox();
            this.txtEmail = new System.Windows.Forms.TextBox();
            this.txtTelephone = new System.Windows.Forms.TextBox();
            this.gbUserInfo = new System.Windows.Forms.GroupBox();
            this.errorProvider1 = new System.Windows.Forms.ErrorProvider(this.components);
            this.gbUserInfo.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).BeginInit();
            this.SuspendLayout();
            // 
            // txtFirstName
            // 
            this.txtFirstName.Location = new System.Drawing.Point(134, 27);
            this.txtFirstName.Name = "txtFirstName";
            this.txtFirstName.Size = new System.Drawing.Size(200, 20);
            this.txtFirstName.TabIndex = 1;
            this.txtFirstName.TextChanged += new System.EventHandler(this.required_field_TextChanged);
            // 
            // lblFirstName
            // 
            this.lblFirstName.Location = new System.Drawing.Point(22, 27);
            this.lblFirstName.Name = "lblFirstName";
            this.lblFirstName.Size = new System.Drawing.Size(100, 23);
            this.lblFirstName.TabIndex = 6;
            this.lblFirstName.Text = "First Name: ";
            // 
            // lblLastName
            // 
            this.lblLastName.Location = new System.Drawing.Point(22, 51);
            this.lblLastName.Name = "lblLastName";
            this.lblLastName.Size = new System.Drawing.Size(100, 23);
            this.lblLastName.TabIndex = 7;
            this.lblLastName.Text = "Last Name: ";
            // 
            // lblCompany
            // 
            this.lblCompany.Location = new System.Drawing.Point(22, 75);
            this.lblCompany.Name = "lblCompany";
            this.lblCompany.Size = new System.Drawing.Size(100, 23);
            this.lblCompany.TabIndex = 8;
            this.lblCompany.Text = "Company: ";
            // 
            // lblEmail
            // 
            this.lblEmail.Location = new System.Drawing.Point(22, 123);
            this.lblEmail.Name = "lblEmail";
            this.lblEmail.Size = new System.Drawing.Size(100, 23);
            this.lblEmail.TabIndex = 9;
            this.lblEmail.Text = "Email: ";
            // 
            // lblTelephone
            // 
            this.lblTelephone.Location = new System.Drawing.Point(22, 147);
            this.lblTelephone.Name = "lblTelephone";
            this.lblTelephone.Size = new System.Drawing.Size(100, 23);
            this.lblTelephone.TabIndex = 10;
            this.lblTelephone.Text = "Tel: ";
            // 
            // txtLastName
            // 
            this.txtLastName.Location = new System.Drawing.Point(134, 51);
            this.txtLastName.Name = "txtLastName";
            this.txtLastName.Size = new System.Drawing.Size(200, 20);
            this.txtLastName.TabIndex = 2;
            this.txtLastName.TextChanged += new System.EventHandler(this.required_field_TextChanged);
            // 
            // txtCompany
            // 
            this.txtCompany.Location = new System.Drawing.Point(134, 75);
            this.txtCompany.Name = "txtCompany";
            this.txtCompany.Size = new System.Drawing.Size(200, 20);
            this.txtCompany.TabIndex = 3;
            this.txtCompany.TextChanged += new System.EventHandler(this.required_field_TextChanged);
            // 
            // txtEmail
            // 
            this.txtEmail.Location = new System.Drawing.Point(134, 123);
            this.txtEmail.Name = "txtEmail";
            this.txtEmail.Size = new System.Drawing.Size(200, 20);
            this.txtEmail.TabIndex = 4;
            this.txtEmail.TextChanged += new System.EventHandler(this.required_field_TextChanged);
            // 
            // txtTelephone
            // 
            this.txtTelephone.Location = new System.Drawing.Point(134, 147);
            this.txtTelephone.Name = "txtTelephone";
            this.txtTelephone.Size = new System.Drawing.Size(200, 20);
            this.txtTelephone.TabIndex = 5;
            this.txtTelephone.TextChanged += new System.EventHandler(this.required_field_TextChanged);
            // 
            // gbUserInfo
            // 
            this.gbUserInfo.Controls.Add(this.lblFirstName);
            this.gbUserInfo.Controls.Add(this.txtFirstName);
            this.gbUserInfo.Controls.Add(this.txtTelephone);
            this.gbUserInfo.Controls.Add(this.txtEmail);
            this.gbUserInfo.Controls.Add(this.lblLastName);
            this.gbUserInfo.Controls.Add(this.txtCompany);
            this.gbUserInfo.Controls.Add(this.lblCompany);
            this.gbUserInfo.Controls.Add(this.txtLastName);
            this.gbUserInfo.Controls.Add(this.lblEmail);
            this.gbUserInfo.Controls.Add(this.lblTelephone);
            this.gbUserInfo.Location = new System.Drawing.Point(10, 10);
            this.gbUserInfo.Name = "gbUserInfo";
            this.gbUserInfo.Size = new System.Drawing.Size(365, 185);
            this.gbUserInfo.TabIndex = 15;
            this.gbUserInfo.TabStop = false;
            this.gbUserInfo.Text = "User Information";
            // 
            // errorProvider1
            // 
            this.errorProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink;
            this.errorProvider1.ContainerControl = this;
            // 
            // UserInfoStepControl
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.gbUserInfo);
            this.Name = "UserInfoStepControl";
            this.Size = new System.Drawing.Size(390, 211);
            this.gbUserInfo.ResumeLayout(false);
            this.gbUserInfo.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion
    }
}
