/*
 * Shows the license number and computer ID read-only and collects the unlock code typed by the
 * user, all through data binding to the host form m_form. The license number comes from
 * m_form.LicenseInfo, which the product selection step fills. The unlock code is written back to
 * m_form.UnlockCode.
 */
namespace LicenseManager {
    using System.Windows.Forms;

    using LicenseManager.Localization;

    public class UnlockStepControl : StepControl {
        #region Fields (8) 

        private System.ComponentModel.IContainer components;
        private Label lblLicense;
        private Label lblComputerId;
        private Label lblUnlockcode;
        private TextBox txtLicense;
        private TextBox txtComputerID;
        private TextBox txtUnlockCode;
        private GroupBox gbLicenseInfo;
        #endregion Fields 

        #region Constructors (1) 

        /// <summary>
        /// Initializes a new instance of the <see cref="UnlockStepControl" /> class.
        /// </summary>
        public UnlockStepControl()
            : base() {
            InitializeComponent();
            // Must follow InitializeComponent, since it writes localized texts with a trailing
            // colon over the designer's defaults on the labels created there.
            setText();
        }

        #endregion Constructors 

        #region Methods (3) 

        // Private Methods (1)

        private void setText() {
            lblComputerId.Text = string.Format("{0}:", Resources.lblComputerId);
            lblLicense.Text = string.Format("{0}:", Resources.lblLicense);
            lblUnlockcode.Text = string.Format("{0}:", Resources.lblUnlockCode);
            gbLicenseInfo.Text = Resources.lblLicenseInfo;
        }

        // Protected Methods (2) 

        /// <summary>
        /// Inits the components.
        /// </summary>
        protected override void InitComponents() {
            base.InitComponents();

            txtLicense.DataBindings.Add( "Text", m_form.LicenseInfo, "SerialNumber", false, DataSourceUpdateMode.OnPropertyChanged );
            // The dotted member path is resolved through m_form, so the box shows ComputerId from
            // the license info of the selected product.
            txtComputerID.DataBindings.Add( "Text", m_form, "SelectedProduct.LicenseInfo.ComputerId", false, DataSourceUpdateMode.OnPropertyChanged );
            // OnPropertyChanged pushes each keystroke into m_form.UnlockCode instead of waiting
            // for the box to be validated; the other two boxes are read-only, so only this binding
            // carries user input back.
            txtUnlockCode.DataBindings.Add( "Text", m_form, "UnlockCode", false, DataSourceUpdateMode.OnPropertyChanged );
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

        #endregion Methods 

        #region Windows Form Designer generated code (1) 

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent() {
            this.lblLicense = new Label();
            this.lblComputerId = new Label();
            this.lblUnlockcode = new Label();
            this.txtLicense = new TextBox();
            this.txtComputerID = new TextBox();
            this.txtUnlockCode = new TextBox();
            this.gbLicenseInfo = new GroupBox();
            this.gbLicenseInfo.SuspendLayout();
            this.SuspendLayout();
            // 
            // lblLicense
            // 
            this.lblLicense.AutoSize = true;
            this.lblLicense.Location = new System.Drawing.Point( 8, 26 );
            this.lblLicense.Name = "lblLicense";
            this.lblLicense.Size = new System.Drawing.Size( 60, 13 );
            this.lblLicense.TabIndex = 0;
            this.lblLicense.Text = "License n°:";
            // 
            // lblComputerId
            // 
            this.lblComputerId.AutoSize = true;
            this.lblComputerId.Location = new System.Drawing.Point( 8, 55 );
            this.lblComputerId.Name = "lblComputerId";
            this.lblComputerId.Size = new System.Drawing.Size( 69, 13 );
            this.lblComputerId.TabIndex = 1;
            this.lblComputerId.Text = "Computer ID:";
            // 
            // lblUnlockcode
            // 
            this.lblUnlockcode.AutoSize = true;
            this.lblUnlockcode.Location = new System.Drawing.Point( 18, 107 );
            this.lblUnlockcode.Name = "lblUnlockcode";
            this.lblUnlockcode.Size = new System.Drawing.Size( 71, 13 );
            this.lblUnlockcode.TabIndex = 2;
            this.lblUnlockcode.Text = "Unlock code:";
            // 
            // txtLicense
            // 
            this.txtLicense.Location = new System.Drawing.Point( 95, 22 );
            this.txtLicense.Name = "txtLicense";
            this.txtLicense.ReadOnly = true;
            this.txtLicense.Size = new System.Drawing.Size( 245, 20 );
            this.txtLicense.TabIndex = 3;
            // 
            // txtComputerID
            // 
            this.txtComputerID.Location = new System.Drawing.Point( 95, 51 );
            this.txtComputerID.Name = "txtComputerID";
            this.txtComputerID.ReadOnly = true;
            this.txtComputerID.Size = new System.Drawing.Size( 245, 20 );
            this.txtComputerID.TabIndex = 4;
            // 
            // txtUnlockCode
            // 
            this.txtUnlockCode.Location = new System.Drawing.Point( 105, 103 );
            this.txtUnlockCode.Name = "txtUnlockCode";
            this.txtUnlockCode.Size = new System.Drawing.Size( 245, 20 );
            this.txtUnlockCode.TabIndex = 5;
            // 
            // gbLicenseInfo
            // 
            this.gbLicenseInfo.Controls.Add( this.lblLicense );
            this.gbLicenseInfo.Controls.Add( this.txtComputerID );
            this.gbLicenseInfo.Controls.Add( this.lblComputerId );
            this.gbLicenseInfo.Controls.Add( this.txtLicense );
            this.gbLicenseInfo.Location = new System.Drawing.Point( 10, 10 );
            this.gbLicenseInfo.Name = "gbLicenseInfo";
            this.gbLicenseInfo.Size = new System.Drawing.Size( 345, 81 );
            this.gbLicenseInfo.TabIndex = 6;
            this.gbLicenseInfo.TabStop = false;
            this.gbLicenseInfo.Text = "License information";
            // 
            // UnlockStepControl
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF( 6F, 13F );
            this.Controls.Add( this.txtUnlockCode );
            this.Controls.Add( this.lblUnlockcode );
            this.Controls.Add( this.gbLicenseInfo );
            this.Name = "UnlockStepControl";
            this.Size = new System.Drawing.Size( 369, 135 );
            this.gbLicenseInfo.ResumeLayout( false );
            this.gbLicenseInfo.PerformLayout();
            this.ResumeLayout( false );
            this.PerformLayout();

        }

        #endregion
    }
}
