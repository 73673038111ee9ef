/*
 * Runs the four wizard steps from a fixed array, swapping each step's control into one panel as
 * Back and Next move the index. The step controls read and write the wizard's public properties,
 * which raise PropertyChanged. ManualActivation decides which step ends the wizard. On Finish, the
 * selected product's Licensing gets either the typed unlock code or one fetched from web
 * registration, and any failure shows a message and leaves the wizard open.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using LicenseManager.Localization;
using LicenseManager.OnlineRegistration;

namespace LicenseManager {
    /// <summary>
    /// Registers a product step by step: the product, the registration mode and license number, the
    /// user information, then, for a manual registration, the unlock code. The steps bind to the
    /// properties below.
    /// </summary>
    public class RegistrationWizard : Form, INotifyPropertyChanged {
        /// <summary>
        /// Order matters: isLastStep assumes the unlock step is last and user information is second
        /// to last.
        /// </summary>
        private readonly LicensingStep[] m_steps = {
            new ProductSelectionStep(), new RegistrationModeSelectionStep(), new UserInfoStep(), new UnlockStep()
        };
        /// <summary>
        /// Index into m_steps of the step shown; only showStep sets it.
        /// </summary>
        private int m_current;
        private LicenseRecord m_selectedProduct;
        private bool m_manualActivation = true;
        private string m_unlockCode = string.Empty;
        private Label lblStepTitle;
        private Panel pnlStep;
        private Button btnBack;
        internal Button btnNext;

        public event PropertyChangedEventHandler PropertyChanged;

        public RegistrationWizard() {
            // Licenses and LicenseInfo are set before showStep(0), which hands this wizard to the
            // first step's control through ShowOn.
            Licenses = new LicensesCollection(new LicenseFinder(Global.LicenseDirectory, "sti*.dat").FilesFound);
            LicenseInfo = new LicenseInfo();
            InitializeComponent();
            showStep(0);
        }

        /// <summary>
        /// The licenses found in the license folder.
        /// </summary>
        public LicensesCollection Licenses { get; private set; }

        /// <summary>
        /// The serial number and user information being registered.
        /// </summary>
        public LicenseInfo LicenseInfo { get; private set; }

        public LicenseRecord SelectedProduct {
            get { return m_selectedProduct; }
            set {
                // Raises the event only when the reference changes, so assigning the same record
                // again notifies no one.
                if (m_selectedProduct != value) {
                    m_selectedProduct = value;
                    OnPropertyChanged("SelectedProduct");
                }
            }
        }

        /// <summary>
        /// True to register with an unlock code typed by hand, false to register online.
        /// </summary>
        public bool ManualActivation {
            get { return m_manualActivation; }
            set {
                // Unlike SelectedProduct, this notifies even when the value is unchanged.
                m_manualActivation = value;
                OnPropertyChanged("ManualActivation");
            }
        }

        public string UnlockCode {
            get { return m_unlockCode; }
            set {
                m_unlockCode = value;
                OnPropertyChanged("UnlockCode");
            }
        }

        private void OnPropertyChanged(string name) {
            if (PropertyChanged != null)
                PropertyChanged(this, new PropertyChangedEventArgs(name));
        }

        /// <summary>
        /// The user information step ends an online registration, the unlock step a manual one.
        /// </summary>
        private bool isLastStep {
            // With four steps, a manual registration ends at index 3 and an online one at index 2.
            // Switching the mode therefore changes which index shows Finish.
            get { return m_current == (ManualActivation ? m_steps.Length - 1 : m_steps.Length - 2); }
        }

        /// <summary>
        /// Sets Next's text: Finish on the last step, else Next.
        /// </summary>
        internal void SetBtnNextStep() {
            btnNext.Text = isLastStep ? Resources.lblFinish : Resources.lblNext;
        }

        private void showStep(int index) {
            m_current = index;
            LicensingStep step = m_steps[index];
            lblStepTitle.Text = step.StepTitle;
            // Clear removes the previous step's control without disposing it, so the control keeps
            // its values when Back returns to it.
            pnlStep.Controls.Clear();
            pnlStep.Controls.Add(step.Control);
            btnBack.Enabled = index > 0;
            SetBtnNextStep();
            // Next is re-enabled for every step before ShowOn runs, so the step's own update has
            // the last word on Next.
            btnNext.Enabled = true;
            step.Control.ShowOn(this);
        }

        private void btnBack_Click(object sender, EventArgs e) {
            showStep(m_current - 1);
        }

        private void btnNext_Click(object sender, EventArgs e) {
            if (SelectedProduct == null) {
                // No product was found: Next reads Close.
                Close();
            } else if (!isLastStep) {
                showStep(m_current + 1);
            } else {
                finish();
            }
        }

        /// <summary>
        /// Registers the selected product, with the typed unlock code or online, and says how it
        /// went. A refused registration keeps the wizard open.
        /// </summary>
        private void finish() {
            Licensing license = SelectedProduct.LicenseInfo;
            UserInfo user = LicenseInfo.UserInfo;
            string serial = LicenseInfo.SerialNumber;
            try {
                // Copied to a local so an online registration can replace it without overwriting
                // the UnlockCode property.
                string unlockCode = UnlockCode;
                if (!ManualActivation) {
                    WebRegistration webreg = new WebRegistration();
                    PasswordGenerationResult result = license.UseReg2
                        ? webreg.RegisterOnline2(user.FirstName, user.LastName, user.Company, user.Email, user.Tel,
                            string.Empty, string.Empty, string.Empty, string.Empty, string.Empty,
                            serial, license.ComputerId, license.PartNumber, "Automatic registration using LicenseManager", "v1", false, false, true)
                        : webreg.RegisterOnline(user.FirstName, user.LastName, user.Company, user.Email, user.Tel,
                            serial, license.ComputerId, license.PartNumber, string.Empty, "v1");
                    // A server refusal becomes an exception, so the single catch below reports it
                    // the same way as a failed activation.
                    if (!result.Result)
                        throw new Exception(string.Format(Resources.errOnlineRegistration, result.Message));
                    unlockCode = result.UnlockPassword;
                }
                // Both paths apply the code here. Licensed is checked afterwards, so a code that
                // leaves the product unlicensed takes the same error path.
                license.License(serial, unlockCode, user, false);
                if (!license.Licensed)
                    throw new Exception(Resources.errActivationFailed);
            } catch (Exception exc) {
                MessageBox.Show(exc.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error);
                // Returning keeps the wizard open on the Finish step, so the user can correct the
                // entries and retry.
                return;
            }
            MessageBox.Show(string.Format(Resources.lblRegistered, license.ProductName, user.Company), Text);
            Close();
        }

        private void InitializeComponent() {
            this.lblStepTitle = new Label();
            this.pnlStep = new Panel();
            this.btnBack = new Button();
            this.btnNext = new Button();
            this.SuspendLayout();
            // 
            // lblStepTitle
            // 
            this.lblStepTitle.Font = new Font(this.Font, FontStyle.Bold);
            this.lblStepTitle.Location = new Point(10, 10);
            this.lblStepTitle.Size = new Size(380, 20);
            // 
            // pnlStep
            // 
            this.pnlStep.Location = new Point(0, 36);
            this.pnlStep.Size = new Size(400, 215);
            // 
            // btnBack
            // 
            this.btnBack.Location = new Point(222, 260);
            this.btnBack.Size = new Size(80, 23);
            this.btnBack.Text = Resources.lblBack;
            this.btnBack.Click += new EventHandler(this.btnBack_Click);
            // 
            // btnNext
            // 
            this.btnNext.Location = new Point(308, 260);
            this.btnNext.Size = new Size(80, 23);
            this.btnNext.Click += new EventHandler(this.btnNext_Click);
            // 
            // RegistrationWizard
            // 
            this.AcceptButton = this.btnNext;
            this.ClientSize = new Size(400, 295);
            this.Controls.Add(this.lblStepTitle);
            this.Controls.Add(this.pnlStep);
            this.Controls.Add(this.btnBack);
            this.Controls.Add(this.btnNext);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.StartPosition = FormStartPosition.CenterScreen;
            this.Text = Resources.lblTitle;
            this.ResumeLayout(false);
        }
    }
}
