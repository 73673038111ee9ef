namespace LicenseManager {

    using LicenseManager.Localization;

    /// <summary>
    /// Wizard step pairing UserInfoStepControl with its localized title.
    /// </summary>
    public class UserInfoStep : LicensingStep {
        public UserInfoStep() {
            Control = new UserInfoStepControl();
            StepTitle = Resources.msgUserInformation;
        }
    }
}
