/*
 * Opens the user's default mail program with a prefilled message by starting a mailto URI through
 * the shell. SafeSendEmail wraps that call in a catch-all that shows an error box instead of
 * throwing.
 */
using System;
using System.Diagnostics;
using System.Text;
using System.Windows;

namespace GaldaLor.Synergy.MyPortfolio.Interface.Utility
{
    public class MailSender
    {
        public void SendEmail(string emailTo, string subject, string emailBody) {

            //step1: build up string for mailto "command"
            StringBuilder mailString = new StringBuilder();
            mailString.Append("mailto:");
            mailString.Append(emailTo);
            mailString.Append("?subject=");
            mailString.Append(Uri.EscapeDataString(subject ?? string.Empty));
            mailString.Append("&body=");
            mailString.Append(Uri.EscapeDataString(emailBody ?? string.Empty));

            //step2: execute it!
            var p = new Process();
            p.StartInfo.FileName = mailString.ToString();
            // UseShellExecute lets Windows hand the mailto URI to whichever program is registered
            // for it. With no such program, Start throws, and SafeSendEmail turns that into the
            // message box.
            p.StartInfo.UseShellExecute = true;
            p.StartInfo.RedirectStandardOutput = false;
            p.Start();
            p.Dispose();
        }

        public void SafeSendEmail(string emailTo, string subject, string emailBody) {
            try {
                SendEmail(emailTo, subject, emailBody);
            }
            catch (Exception) {
                MessageBox.Show("An error occurred while sending the email.  Please verify you have an email program installed on your computer.", "Error Sending Email", MessageBoxButton.OK, MessageBoxImage.Error);
            }
        }
    }
}
