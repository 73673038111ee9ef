using System.Windows.Forms;

namespace LicenseManager {
    /// <summary>
    /// A page of the registration wizard.
    /// </summary>
    public class StepControl : UserControl {
        /// <summary>
        /// The wizard showing this step; set when the step is first shown.
        /// </summary>
        protected RegistrationWizard m_form;

        /// <summary>
        /// Shows the step on the wizard: the first time, it takes the form and initializes itself.
        /// </summary>
        internal void ShowOn(RegistrationWizard form) {
            if (m_form == null) {
                m_form = form;
                InitComponents();
            }
            UpdateComponents();
        }

        /// <summary>
        /// Runs once, when the step first gets its form.
        /// </summary>
        protected virtual void InitComponents() {
        }

        /// <summary>
        /// Runs each time the step is shown.
        /// </summary>
        protected virtual void UpdateComponents() {
        }
    }
}
