// Uses the interop library as a caller would. It needs the mail component installed and
// registered (a Windows COM server); where it is not, creating IMAP4 fails.
using System;
using MailBee;

class Program {
    static int Main(string[] args) {
        string server = args.Length > 0 ? args[0] : "127.0.0.1";
        IMAP4 imap = new IMAP4();
        imap.OnAlert += delegate(string a_sAlertText, ref bool a_bCancel) {
            Console.WriteLine("Alert: " + a_sAlertText);
        };
        if (!imap.Connect(server, 143, args.Length > 1 ? args[1] : "", args.Length > 2 ? args[2] : "")) {
            Console.WriteLine("Connect failed");
            return 1;
        }
        if (imap.SelectMailbox("INBOX")) {
            object found = imap.Search(false, "ALL");
            Console.WriteLine("Search: " + found);
        }
        imap.Disconnect();
        return 0;
    }
}
