using System.Collections.Generic;
using System.ComponentModel;
using System.Runtime.CompilerServices;
using common;
using Telerik.WinControls.UI;

/// <summary>
/// StandardModule gives this class Visual Basic module semantics. Callers can use its members
/// without qualifying them by the class name, and it is never instantiated.
/// </summary>
[global::Microsoft.VisualBasic.CompilerServices.StandardModule]
internal sealed class ConfigModule
{
    /// <summary>
    /// Shape of the server's account reply. It holds the identity fields, a token, a message,
    /// permission flags, licences, messages and a status. It is private, so only ConfigModule sees
    /// it.
    /// </summary>
    private class ServerReply
    {
        private bool success;
        private string login;
        private string name;
        private string email;
        private string token;
        private string message;
        private PermissionFlags permissions;
        private List<LicenseRecord> licenses;
        private List<MessageRecord> messages;
        private StatusRecord status;

        public class MessageRecord
        {
            private string title;
            private string text;
            private int id;
        }

        /// <summary>
        /// A status with a numeric code, a text and a separate integer value.
        /// </summary>
        public class StatusRecord
        {
            private int code;
            private string text;
            private int value;
        }

        /// <summary>
        /// Six independent yes/no permissions. Each flag is a separate bool, so any combination can
        /// be set.
        /// </summary>
        public class PermissionFlags
        {
            private bool permission1;
            private bool permission2;
            private bool permission3;
            private bool permission4;
            private bool permission5;
            private bool permission6;
        }

        /// <summary>
        /// A named licence with a count.
        /// </summary>
        public class LicenseRecord
        {
            private string name;
            private int count;
        }
    }

    /// <summary>
    /// Outcome of a check: whether it succeeded, plus a message.
    /// </summary>
    internal class CheckResult
    {
        private bool success;
        private string message;
    }

    /// <summary>
    /// WebClient subclass that carries its own timeout value.
    /// </summary>
    private class TimeoutWebClient : System.Net.WebClient
    {
        private int timeout;
    }
}

[global::Microsoft.VisualBasic.CompilerServices.StandardModule]
internal sealed class AccountModule
{
    /// <summary>
    /// Keeps the current stage together with progress and total counters for the service's work.
    /// </summary>
    internal class LicenseService
    {
        private ServiceStage stage;
        private int progress;
        private int total;
    }

    /// <summary>
    /// Zero is InvalidUserNamePassword, so a LoginResult left at its default reads as a credential
    /// failure rather than as OK. Code that stores or compares these as integers depends on the
    /// values 0, 1 and 2.
    /// </summary>
    internal enum LoginResult
    {
        InvalidUserNamePassword = 0,
        OK = 1,
        OtherError = 2
    }

    /// <summary>
    /// The stages are numbered from 0 in declaration order. Inserting a member shifts every later
    /// value, which matters wherever a stage is stored or compared as an integer.
    /// </summary>
    internal enum ServiceStage
    {
        Stage1 = 0,
        Stage2 = 1,
        Stage3 = 2,
        Stage4 = 3
    }
}

/// <summary>
/// Sign-in and registration form. The second password box and the name box serve registration
/// alongside the login and password boxes.
/// </summary>
[global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
public class LoginForm : global::Telerik.WinControls.UI.RadForm
{
    private IContainer components;
    /// <summary>
    /// The attribute ties this field to a property named txtPassword1, and code elsewhere refers to
    /// the control through that property name. The property name has no underscore, so renaming one
    /// without the other breaks that link.
    /// </summary>
    [AccessedThroughProperty("txtPassword1")]
    private global::Telerik.WinControls.UI.RadTextBox _txtPassword1;
    [AccessedThroughProperty("txtLogin")]
    private global::Telerik.WinControls.UI.RadTextBox _txtLogin;
    [AccessedThroughProperty("RadLabel2")]
    private global::Telerik.WinControls.UI.RadLabel _RadLabel2;
    [AccessedThroughProperty("RadLabel1")]
    private global::Telerik.WinControls.UI.RadLabel _RadLabel1;
    [AccessedThroughProperty("txtPassword2")]
    private global::Telerik.WinControls.UI.RadTextBox _txtPassword2;
    [AccessedThroughProperty("RadLabel3")]
    private global::Telerik.WinControls.UI.RadLabel _RadLabel3;
    [AccessedThroughProperty("btnCancel")]
    private global::Telerik.WinControls.UI.RadButton _btnCancel;
    [AccessedThroughProperty("btnLogin")]
    private global::Telerik.WinControls.UI.RadButton _btnLogin;
    [AccessedThroughProperty("txtName")]
    private global::Telerik.WinControls.UI.RadTextBox _txtName;
    [AccessedThroughProperty("RadLabel4")]
    private global::Telerik.WinControls.UI.RadLabel _RadLabel4;
    [AccessedThroughProperty("TableLayoutPanel1")]
    private global::System.Windows.Forms.TableLayoutPanel _TableLayoutPanel1;
    [AccessedThroughProperty("TableLayoutPanel4")]
    private global::System.Windows.Forms.TableLayoutPanel _TableLayoutPanel4;
    [AccessedThroughProperty("TableLayoutPanel3")]
    private global::System.Windows.Forms.TableLayoutPanel _TableLayoutPanel3;
    [AccessedThroughProperty("TableLayoutPanel2")]
    private global::System.Windows.Forms.TableLayoutPanel _TableLayoutPanel2;
    [AccessedThroughProperty("btnHelp")]
    private global::Telerik.WinControls.UI.RadButton _btnHelp;
    [AccessedThroughProperty("RadLabel5")]
    private global::Telerik.WinControls.UI.RadLabel _RadLabel5;
    [AccessedThroughProperty("RadLabel6")]
    private global::Telerik.WinControls.UI.RadLabel _RadLabel6;
}

/// <summary>
/// Lists valid and expired licences in two separate grids and shows the hardware ID.
/// </summary>
[global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
public class LicenseForm : global::Telerik.WinControls.UI.RadForm
{
    private IContainer components;
    [AccessedThroughProperty("LWLicensesOK")]
    private global::Telerik.WinControls.UI.RadGridView _LWLicensesOK;
    [AccessedThroughProperty("TableLayoutPanel1")]
    private global::System.Windows.Forms.TableLayoutPanel _TableLayoutPanel1;
    [AccessedThroughProperty("btnRefresh")]
    private global::Telerik.WinControls.UI.RadButton _btnRefresh;
    [AccessedThroughProperty("TableLayoutPanel3")]
    private global::System.Windows.Forms.TableLayoutPanel _TableLayoutPanel3;
    [AccessedThroughProperty("LWLicensesExpired")]
    private global::Telerik.WinControls.UI.RadGridView _LWLicensesExpired;
    [AccessedThroughProperty("RadLabel1")]
    private global::Telerik.WinControls.UI.RadLabel _RadLabel1;
    [AccessedThroughProperty("RadLabel2")]
    private global::Telerik.WinControls.UI.RadLabel _RadLabel2;
    [AccessedThroughProperty("btnLicenseKey")]
    private global::Telerik.WinControls.UI.RadButton _btnLicenseKey;
    [AccessedThroughProperty("lblHWID")]
    private global::Telerik.WinControls.UI.RadLabel _lblHWID;
    [AccessedThroughProperty("TableLayoutPanel4")]
    private global::System.Windows.Forms.TableLayoutPanel _TableLayoutPanel4;
    [AccessedThroughProperty("btnHelp")]
    private global::Telerik.WinControls.UI.RadButton _btnHelp;
    [AccessedThroughProperty("btnPurchase")]
    private global::Telerik.WinControls.UI.RadButton _btnPurchase;
    /// <summary>
    /// This list holds AccountReplyClass.LicenseClass items, a different type from
    /// ConfigModule.ServerReply.LicenseRecord. Licence data moving between the two needs an
    /// explicit conversion.
    /// </summary>
    private List<AccountReplyClass.LicenseClass> _licenses;
    /// <summary>
    /// Flag recording whether the form has completed its setup.
    /// </summary>
    private bool _initialized;
}

/// <summary>
/// Password recovery is split across three tab pages in sequence. The first takes the login to send
/// a code, the second takes the e-mailed code, and the third sets the new password.
/// </summary>
[global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
public class RecoveryForm : global::Telerik.WinControls.UI.RadForm
{
    private IContainer components;
    [AccessedThroughProperty("TabRecovery")]
    private global::Telerik.WinControls.UI.RadPageView _TabRecovery;
    [AccessedThroughProperty("TabEmailLink")]
    private RadPageViewPage _TabEmailLink;
    [AccessedThroughProperty("DoubleBufferedTableLayoutPanel1")]
    private global::Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel _DoubleBufferedTableLayoutPanel1;
    [AccessedThroughProperty("DoubleBufferedTableLayoutPanel2")]
    private global::Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel _DoubleBufferedTableLayoutPanel2;
    [AccessedThroughProperty("RadLabel2")]
    private global::Telerik.WinControls.UI.RadLabel _RadLabel2;
    [AccessedThroughProperty("txtLogin")]
    private global::Telerik.WinControls.UI.RadTextBox _txtLogin;
    [AccessedThroughProperty("btnConfirmation")]
    private global::Telerik.WinControls.UI.RadButton _btnConfirmation;
    [AccessedThroughProperty("TabCode")]
    private RadPageViewPage _TabCode;
    [AccessedThroughProperty("DoubleBufferedTableLayoutPanel3")]
    private global::Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel _DoubleBufferedTableLayoutPanel3;
    [AccessedThroughProperty("lblCode")]
    private global::Telerik.WinControls.UI.RadLabel _lblCode;
    [AccessedThroughProperty("DoubleBufferedTableLayoutPanel4")]
    private global::Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel _DoubleBufferedTableLayoutPanel4;
    [AccessedThroughProperty("txtCode")]
    private global::Telerik.WinControls.UI.RadTextBox _txtCode;
    [AccessedThroughProperty("btnNext")]
    private global::Telerik.WinControls.UI.RadButton _btnNext;
    [AccessedThroughProperty("TabPassword")]
    private RadPageViewPage _TabPassword;
    [AccessedThroughProperty("DoubleBufferedTableLayoutPanel6")]
    private global::Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel _DoubleBufferedTableLayoutPanel6;
    [AccessedThroughProperty("DoubleBufferedTableLayoutPanel5")]
    private global::Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel _DoubleBufferedTableLayoutPanel5;
    [AccessedThroughProperty("RadLabel3")]
    private global::Telerik.WinControls.UI.RadLabel _RadLabel3;
    [AccessedThroughProperty("RadLabel4")]
    private global::Telerik.WinControls.UI.RadLabel _RadLabel4;
    [AccessedThroughProperty("txtPassword2")]
    private global::Telerik.WinControls.UI.RadTextBox _txtPassword2;
    [AccessedThroughProperty("txtPassword1")]
    private global::Telerik.WinControls.UI.RadTextBox _txtPassword1;
    [AccessedThroughProperty("btnOK")]
    private global::Telerik.WinControls.UI.RadButton _btnOK;
    [AccessedThroughProperty("RadLabel1")]
    private global::Telerik.WinControls.UI.RadLabel _RadLabel1;
}
