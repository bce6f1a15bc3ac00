/*
 * Shows an error message to the user in a dialog box.
 */
using System.Windows.Forms;

namespace Galnelio.Wirtschaftlichkeit
{
    /// <summary>
    /// Messages to the user.
    /// </summary>
    public static class Messages
    {
        public static void ShowErrorMsg(string p_Message)
        {
            // The dialog is modal and titled with the application's product name.
            MessageBox.Show(p_Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error);
        }
    }
}
