namespace LicenseManager {

    using LicenseManager.Localization;

    /// <summary>
    /// Wizard step pairing ProductSelectionControl with its localized title.
    /// </summary>
    public class ProductSelectionStep : LicensingStep {
        public ProductSelectionStep() {
            Control = new ProductSelectionControl();
            StepTitle = Resources.msgSelectProduct;
        }
    }
}
