/*
 * Lets the user pick a product license from a drop-down and shows its registration status.
 * InitComponents fills the list from m_form.Licenses and preselects a product named on the command
 * line. Each selection change sets m_form.SelectedProduct and resolves the license, preferring a
 * matching flavour record. It then copies the serial number and contact fields into
 * m_form.LicenseInfo, which later steps bind to. With no products, the Next button becomes a Close
 * button.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Text;
using System.Windows.Forms;
using LicenseManager.Localization;

namespace LicenseManager {
    public class ProductSelectionControl : StepControl {
        #region Fields (5)

        private IContainer components;
        private Label lblProduct;
        /// <summary>
        /// Lists license records shown by ProductName; its SelectedValue is each record's
        /// LicenseInfo, which the change handler relies on.
        /// </summary>
        private ComboBox comboBox1;
        private GroupBox groupBox1;
        private Label lblStatusString;

        #endregion Fields

        #region Constructors (1)

        /// <summary>
        /// Initializes a new instance of the <see cref="ProductSelectionControl" /> class.
        /// </summary>
        public ProductSelectionControl()
            : base() {
            InitializeComponent();
            // Runs after InitializeComponent because it writes to the labels that call creates,
            // replacing the designer's default texts.
            setText();
        }

        #endregion Constructors

        #region Methods (7)

        // Private Methods (4)

        private void setText() {
            // The colon is passed as a format argument, so it shows only where the resource string
            // holds a {0} placeholder.
            lblProduct.Text = string.Format(Resources.lblProduct, ":");
            groupBox1.Text = Resources.lblStatus;
            lblStatusString.Text = "";
        }

        private void comboBox1_SelectedValueChanged(object sender, EventArgs e) {
            if (comboBox1.SelectedItem is LicenseRecord) {
                // Set before the flavour lookup below, which reads SelectedProduct; if the item is
                // not a LicenseRecord, the previous selection is kept.
                m_form.SelectedProduct = comboBox1.SelectedItem as LicenseRecord;
            }

            if (comboBox1.SelectedValue is Licensing) {
                Licensing license = comboBox1.SelectedValue as Licensing;
                // A flavour record with the same serial number overrides the list entry's own
                // license info; without one, the list entry's info is used unchanged.
                LicenseRecord record = m_form.Licenses.GetFlavourRecord(m_form.SelectedProduct, license.SerialNumber);
                if (record != null)
                    license = record.LicenseInfo;

                lblStatusString.Text = getStatusString(license);

                UpdateComponents();
                m_form.Text = string.Format("{0}: {1}", Resources.lblTitle, license.ProductName);
                m_form.LicenseInfo.SerialNumber = license.SerialNumber;
                m_form.LicenseInfo.UserInfo.FirstName = license.FirstName;
                m_form.LicenseInfo.UserInfo.LastName = license.LastName;
                m_form.LicenseInfo.UserInfo.Company = license.Company;
                m_form.LicenseInfo.UserInfo.Email = license.Email;
                m_form.LicenseInfo.UserInfo.Tel = license.Tel;
            }
        }

        private string getStatusString(Licensing license) {
            return license.Licensed ? getLicensedStatusString(license) : string.Format(Resources.lblNotRegistered, license.ProductName);
        }

        private string getLicensedStatusString(Licensing license) {
            // Format argument 0 is the product name and 1 the company; an expirable license gets a
            // second line with the date in the current culture's short form.
            StringBuilder builder = new StringBuilder(string.Format(Resources.lblRegistered, license.ProductName, license.Company));
            if (license.IsExpirable) {
                builder.AppendLine();
                builder.Append(string.Format(Resources.lblExpirationDate, license.ExpirationDate.ToShortDateString()));
            }

            return builder.ToString();
        }

        // Protected Methods (3)

        /// <summary>
        /// Inits the components.
        /// </summary>
        protected override void InitComponents() {
            string[] args = null;
            try {
                args = System.Environment.GetCommandLineArgs();
            } catch { }
            // Element 0 of GetCommandLineArgs is the program itself, so launching as "app.exe
            // Editor" gives productToFocus "Editor"; a failure reading the arguments leaves it
            // null.
            string productToFocus = args != null && args.Length > 1 ? args[1] : null;

            // Bound before the data source is set, so SelectedItem and m_form.SelectedProduct
            // follow each other as soon as the list fills.
            comboBox1.DataBindings.Add("SelectedItem", m_form, "SelectedProduct", false, DataSourceUpdateMode.OnPropertyChanged);
            comboBox1.DataSource = m_form.Licenses.GetRecords(true);
            if (comboBox1.Items.Count > 0) {
                if (!string.IsNullOrEmpty(productToFocus)) {
                    // With the drop-down list style, assigning Text selects the item whose
                    // ProductName matches; the check below falls back to the first item if nothing
                    // is selected.
                    comboBox1.Text = productToFocus;
                }

                if (comboBox1.SelectedIndex < 0)
                    comboBox1.SelectedIndex = 0;
            } else {
                lblStatusString.Text = Resources.lblNoProductFound;
                UpdateComponents();
            }
        }

        protected override void UpdateComponents() {
            base.UpdateComponents();
            m_form.SetBtnNextStep();
            // Next is always enabled on this step; with an empty list, its text is switched to
            // Close after SetBtnNextStep has run.
            m_form.btnNext.Enabled = true;
            if (comboBox1.Items.Count == 0)
                m_form.btnNext.Text = Resources.lblClose;
        }

        /// <summary>
        /// Releases unmanaged and - optionally - managed resources.
        /// </summary>
        /// <param name="disposing"><c>true</c> to release both managed and unmanaged resources; <c>false</c> to release only unmanaged resources.</param>
        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #endregion Methods (7)

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent() {
            this.lblProduct = new System.Windows.Forms.Label();
            this.comboBox1 = new System.Windows.Forms.ComboBox();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.lblStatusString = new System.Windows.Forms.Label();
            this.groupBox1.SuspendLayout();
            this.SuspendLayout();
            // 
            // lblProduct
            // 
            this.lblProduct.AutoSize = true;
            this.lblProduct.Location = new System.Drawing.Point( 10, 10 );
            this.lblProduct.Name = "lblProduct";
            this.lblProduct.Size = new System.Drawing.Size( 47, 13 );
            this.lblProduct.TabIndex = 3;
            this.lblProduct.Text = "Product:";
            // 
            // comboBox1
            // 
            this.comboBox1.DisplayMember = "ProductName";
            this.comboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBox1.FormattingEnabled = true;
            this.comboBox1.Location = new System.Drawing.Point( 60, 6 );
            this.comboBox1.Name = "comboBox1";
            this.comboBox1.Size = new System.Drawing.Size( 244, 21 );
            this.comboBox1.TabIndex = 4;
            this.comboBox1.ValueMember = "LicenseInfo";
            this.comboBox1.SelectedValueChanged += new System.EventHandler( this.comboBox1_SelectedValueChanged );
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add( this.lblStatusString );
            this.groupBox1.Location = new System.Drawing.Point( 10, 39 );
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size( 348, 64 );
            this.groupBox1.TabIndex = 5;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Status";
            // 
            // lblStatusString
            // 
            this.lblStatusString.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lblStatusString.Location = new System.Drawing.Point( 3, 16 );
            this.lblStatusString.Name = "lblStatusString";
            this.lblStatusString.Padding = new System.Windows.Forms.Padding( 5, 5, 5, 5 );
            this.lblStatusString.Size = new System.Drawing.Size( 342, 45 );
            this.lblStatusString.TabIndex = 0;
            this.lblStatusString.Text = "The product is not registered.";
            this.lblStatusString.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // ProductSelectionControl
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF( 6F, 13F );
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.SystemColors.Control;
            this.Controls.Add( this.groupBox1 );
            this.Controls.Add( this.comboBox1 );
            this.Controls.Add( this.lblProduct );
            this.Name = "ProductSelectionControl";
            this.Size = new System.Drawing.Size( 374, 122 );
            this.groupBox1.ResumeLayout( false );
            this.ResumeLayout( false );
            this.PerformLayout();

        }

        #endregion
    }
}
