/*
 * Windows Forms base form exposing a public field for a wizard step's outcome.
 */
namespace TelleRex {
   #region using

   using System.Windows.Forms;

   #endregion
   public class WizardForm : Form {
      /// <summary>
      /// Starts as Exit, the enum's zero value.
      /// </summary>
      public WizardStepResult StepResult;
   }
}
