namespace LicenseManager {

    using LicenseManager.Localization;

    /// <summary>
    /// Wizard step pairing RegistrationModeSelectionControl with its localized title.
    /// </summary>
    public class RegistrationModeSelectionStep : LicensingStep {
        #region Constructors (1) 

        /// <summary>
        /// Initializes a new instance of the <see cref="RegistrationModeSelectionStep" /> class.
        /// </summary>
        public RegistrationModeSelectionStep() {
            Control = new RegistrationModeSelectionControl();
            StepTitle = Resources.msgSelectRegistrationMode;
        }

        #endregion Constructors 
    }
}
