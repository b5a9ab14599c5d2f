using System.Windows.Forms;

namespace EvroRio
{
    /// <summary>
    /// The C# callers' name for EvroRio's messages (VB calls messaging.AWBMsg directly). Kept in
    /// the C# project so that VB's unqualified AWBMsg(...) still binds to messaging.AWBMsg.
    /// </summary>
    internal static class AwbMsg
    {
        /// <summary>An unexpected error, with the method it was caught in.</summary>
        public static DialogResult MsgFatal(string msg, string method)
        {
            messaging.UtlErr(msg, method);
            return DialogResult.OK;
        }

        public static void MsgOK(string msg, string title = "")
        {
            messaging.AWBMsg(msg, title, messaging.msgType.Info);
        }

        public static DialogResult MsgYesNo(string msg, string title = "")
        {
            // MsgBoxResult and DialogResult number Yes and No alike.
            return (DialogResult)messaging.AWBMsgOK(msg, Microsoft.VisualBasic.MsgBoxStyle.YesNo | Microsoft.VisualBasic.MsgBoxStyle.Question, title);
        }
    }
}
