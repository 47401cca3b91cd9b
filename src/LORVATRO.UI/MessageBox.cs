/*
 * Many dlg aliases collapse onto three button and icon choices, and a standard modal box is shown.
 * MessageBox.Show takes the title from the shared application name. Constructing msgboxLORVATRO
 * shows the box at once and discards the answer, so callers that need Yes or No use the static
 * Show.
 */
namespace LORVATRO.UI
{
    using Microsoft.VisualBasic;
    using System.Windows.Forms;

    public static class MessageBox
    {
        public static MsgBoxResult Show(string text, msgboxLORVATRO.dlg type)
        {
            // The fully qualified name picks the LORVATRO.Var settings class over other classes
            // named SharedVariables.
            return msgboxLORVATRO.Ask(type, text, LORVATRO.Var.SharedVariables.ApplicationName);
        }
    }

    // A modal message box: creating one shows it.
    public class msgboxLORVATRO
    {
        public enum dlg
        {
            OK,
            YesNo,
            Warning,
            QUESTION_YESNO,
            ALERT,
            ATTENTION,
            Exclamation,
            Critical,
            Err,
            Error,
            Asterisk,
            Info,
            Information,
            Informations
        }

        public msgboxLORVATRO(dlg type, string text, string title, string a, string b)
        {
            Ask(type, text, title);
        }

        internal static MsgBoxResult Ask(dlg type, string text, string title)
        {
            // Only the yes/no cases replace the OK button. Every other case shows OK alone.
            MessageBoxButtons buttons = MessageBoxButtons.OK;
            MessageBoxIcon icon;
            switch (type)
            {
                case dlg.YesNo:
                case dlg.QUESTION_YESNO:
                    buttons = MessageBoxButtons.YesNo;
                    icon = MessageBoxIcon.Question;
                    break;
                case dlg.Warning:
                case dlg.ALERT:
                case dlg.ATTENTION:
                case dlg.Exclamation:
                    icon = MessageBoxIcon.Warning;
                    break;
                case dlg.Critical:
                case dlg.Err:
                case dlg.Error:
                    icon = MessageBoxIcon.Error;
                    break;
                // The default also covers OK, Asterisk and the Info variants, so a plain OK
                // message gets the information icon.
                default:
                    icon = MessageBoxIcon.Information;
                    break;
            }
            // The name is qualified because this namespace's own MessageBox class would otherwise
            // be found. The cast holds because DialogResult and MsgBoxResult share the values for
            // OK, Yes and No.
            return (MsgBoxResult)System.Windows.Forms.MessageBox.Show(text, title, buttons, icon);
        }
    }
}
