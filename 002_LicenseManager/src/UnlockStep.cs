namespace LicenseManager {

    using LicenseManager.Localization;

    /// <summary>
    /// Wizard step pairing UnlockStepControl with its localized title.
    /// </summary>
    public class UnlockStep : LicensingStep {
        public UnlockStep() {
            Control = new UnlockStepControl();
            StepTitle = Resources.msgUnlockCode;
        }
    }
}
