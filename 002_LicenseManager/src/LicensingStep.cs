namespace LicenseManager {
    /// <summary>
    /// A wizard step: its control and the title shown above it.
    /// </summary>
    public class LicensingStep {
        public StepControl Control { get; protected set; }

        public string StepTitle { get; protected set; }
    }
}
