/*
 * Holds the fixed names for pipe communication: the pipe names the servers listen on, the server
 * names callers pass as a connection target, and two client names. OAConnector's ConnectTo setter
 * maps server names to pipe names using the same literals.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace AccCommExport
{
    [StandardModule]
    internal sealed class AccPipeConst2
    {
        internal const string AccPipeServer_PhoneBook = "oapipepb";

        internal const string AccPipeServer_Calendar = "oapipecal";

        internal const string AccPipeServer_SyncMSO = "oapipesyncmso";

        internal const string AccPipeServer_Admin = "oapipeadmin";

        internal const string AccPipeServer_SELVENO = "oapipecst";

        internal const string AccPipeServer_QuickNotes = "oapipeqnotes";

        internal const string AccPipeServer_EmailClient = "oapipeemailclient";

        /// <summary>
        /// Each connect-to name pairs with the pipe name above that has the same suffix, which is
        /// the mapping OAConnector applies.
        /// </summary>
        internal const string AccPipeServer_ConnectToName_PhoneBook = "oapbserver";

        internal const string AccPipeServer_ConnectToName_Calendar = "oacalserver";

        internal const string AccPipeServer_ConnectToName_SyncMSO = "oasyncmsoserver";

        internal const string AccPipeServer_ConnectToName_Admin = "oaadminserver";

        internal const string AccPipeServer_ConnectToName_SELVENO = "oacstserver";

        internal const string AccPipeServer_ConnectToName_QuickNotes = "oaqnotesserver";

        internal const string AccPipeServer_ConnectToName_EmailClient = "oaemailclientserver";

        internal const string AccPipeClient_MSWord = "msword";

        internal const string AccPipeClient_WordPerfect = "wordperfect";
    }
}
