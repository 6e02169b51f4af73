/*
 * Outcomes a wizard step can report.
 */
namespace TelleRex {
   public enum WizardStepResult {
      /// <summary>
      /// Zero value, so unset results read as Exit.
      /// </summary>
      Exit,
      Next,
      Previous
   }
}
