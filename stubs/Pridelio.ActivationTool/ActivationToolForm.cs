// Stand-in for Pridelio.ActivationTool.ActivationToolForm, the client of the licence server, which
// validates the installed licences and activates new ones. There is no licence server here, so this
// stand-in ALWAYS refuses: every check and every activation answers the program's
// IApplicationSharedAction.LicenseValidationResult with Result False, no licences and error code 500
// ("Could not connect to the service." in modLicenseErrors.GetErrorText). No key, setting, date or
// file changes that. Like a client that waits for a server, it answers after the call has returned,
// on the thread that created it (the program's UI thread).
using System;
using System.Collections.Specialized;
using System.Windows.Forms;
using Pridelio.Shared;

namespace Pridelio.ActivationTool
{
    public class ActivationToolForm : Form
    {
        private const int ERR_CANNOT_CONNECT = 500;

        private readonly IApplicationSharedAction application;

        private ActivationToolForm(IApplicationSharedAction application)
        {
            this.application = application;
            ShowInTaskbar = false;
        }

        /// <summary>The settings (the program's appSettings) are not read: nothing in them may make
        /// the stand-in accept.</summary>
        public static ActivationToolForm CreateActivationToolInstance(IApplicationSharedAction application, NameValueCollection settings)
        {
            return new ActivationToolForm(application);
        }

        /// <summary>Checks the installed licences (003's start-up).</summary>
        public void PerformGenericValidation()
        {
            Refuse("validate");
        }

        /// <summary>Config shows the tool at start-up to check the installed licences. The stand-in
        /// has no window of its own, so showing it only starts that check.</summary>
        public new void Show()
        {
            Refuse("validate");
        }

        /// <summary>"Add License ...": activation of a new licence for the given product IDs.</summary>
        public void StartActivationProcess(string[] swIds, string languageId)
        {
            Refuse("activate");
        }

        private void Refuse(string what)
        {
            string[] ids = application.GetSWIDs() ?? new string[0];
            Console.Error.WriteLine("Licence client stand-in: no licence server to " + what + " " + string.Join(",", ids) + "; refused with error " + ERR_CANNOT_CONNECT + ".");
            if (!IsHandleCreated) CreateHandle(); // BeginInvoke needs the window handle on this thread
            BeginInvoke(new Action(() => application.LicenseValidationResult(new ValidationResult { Result = false, ErrorSubCode = ERR_CANNOT_CONNECT })));
        }
    }
}
