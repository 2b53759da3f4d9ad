/*
 * Exposes static entry points that launch a file through the shell, look for a running program by
 * executable or by window title and bring it forward, and send one command over a local named pipe
 * and return the reply. AccCommModule's entry points fill the properties of a fresh ShellApp,
 * FindApp or OAConnector, call its action method and turn the outcome into an int code, or into a
 * string that starts with "ERROR:". FindApp collects a process's visible, titled top-level windows
 * through a Win32 EnumWindows callback into a dictionary that the instance reuses. OAConnector
 * checks its settings, connects, verifies the server's greeting and exchanges length-prefixed
 * UTF-16 frames through StreamString.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.IO.Pipes;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Text;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace AccCommExport.My
{
    /// <summary>
    /// Empty application type for the VB My namespace; it adds nothing to ApplicationBase.
    /// </summary>
    [global::System.CodeDom.Compiler.GeneratedCode("MyTemplate", "10.0.0.0")]
    [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
    internal class MyApplication : global::Microsoft.VisualBasic.ApplicationServices.ApplicationBase
    {
    }
}

namespace AccCommExport.My
{
    [global::System.CodeDom.Compiler.GeneratedCode("MyTemplate", "10.0.0.0")]
    [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
    internal class MyComputer : global::Microsoft.VisualBasic.Devices.Computer
    {
        [global::System.Diagnostics.DebuggerHidden]
        [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
        public MyComputer()
        {
        }
    }
}

namespace AccCommExport
{
    /// <summary>
    /// Module-style class whose static methods act as flat functions for outside callers. The
    /// methods catch exceptions and report them as a code or an error string instead of throwing.
    /// </summary>
    [StandardModule]
    public sealed class AccCommModule
    {
        /// <summary>
        /// Copies the arguments onto a new ShellApp and returns its code unchanged: 0 on success,
        /// -101 for a blank file name and -364 when the launch fails. An exception while the helper
        /// is being set up is also reported as -101.
        /// </summary>
        public static int ShellExecuteOpen(string FileName, string Params, string WorkingDirectory, bool Minimized, int WaitForInputIdle)
        {
            int retCode = 0;
            try
            {
                ShellApp shellApp = new ShellApp();
                shellApp.FileName = FileName;
                shellApp.Params = Params;
                shellApp.WorkingDirectory = WorkingDirectory;
                shellApp.Minimized = Minimized;
                shellApp.WaitForInputIdle = WaitForInputIdle;
                retCode = shellApp.ShellExecuteOpen();
                shellApp = null;
            }
            catch (Exception ex)
            {
                // SetProjectError followed at once by ClearProjectError records the exception in
                // VB's Err state and then clears it, so the exception is swallowed and only
                // retCode reports it; the catch blocks below use the same pair.
                ProjectData.SetProjectError(ex);
                retCode = -101;
                ProjectData.ClearProjectError();
            }
            return retCode;
        }

        /// <summary>
        /// Returns 0 when a matching process with a window was found, 1 when the scan ended without
        /// a match, and a negative code on failure (-441 from FindApp's own catch or from this
        /// one). For AppExeFile "app.exe" with App.exe running and showing a titled window, FindApp
        /// returns 0 with AppIsFound true, so 0 comes back.
        /// </summary>
        public static int FindAppByExe(string AppExeFile, bool AppActivation)
        {
            int retCode = 0;
            try
            {
                FindApp findApp = new FindApp();
                findApp.AppExeFile = AppExeFile;
                findApp.AppActivation = AppActivation;
                retCode = findApp.FindAppByExe();
                if (retCode == 0)
                {
                    if (!findApp.AppIsFound)
                    {
                        retCode = 1;
                    }
                }
                else if (retCode > 0)
                {
                    retCode = 0 - retCode;
                }
                findApp = null;
            }
            catch (Exception ex3)
            {
                ProjectData.SetProjectError(ex3);
                retCode = -441;
                ProjectData.ClearProjectError();
            }
            return retCode;
        }

        /// <summary>
        /// Same mapping as FindAppByExe, with the match made on window titles: 0 found, 1 not
        /// found, negative on error, where -442 comes from either FindApp's catch or this one.
        /// </summary>
        public static int FindAppByTitle(string AppTitle, bool AppActivation)
        {
            int retCode = 0;
            try
            {
                FindApp findApp = new FindApp();
                findApp.AppTitle = AppTitle;
                findApp.AppActivation = AppActivation;
                retCode = findApp.FindAppByTitle();
                if (retCode == 0)
                {
                    if (!findApp.AppIsFound)
                    {
                        retCode = 1;
                    }
                }
                else if (retCode > 0)
                {
                    retCode = 0 - retCode;
                }
                findApp = null;
            }
            catch (Exception ex3)
            {
                ProjectData.SetProjectError(ex3);
                retCode = -442;
                ProjectData.ClearProjectError();
            }
            return retCode;
        }

        /// <summary>
        /// Returns the server's reply on success and otherwise a string starting with "ERROR:",
        /// built in the finally block from whatever error text was gathered. RequestType is passed
        /// through into the message header that OAConnector.ExecuteCommand sends.
        /// </summary>
        public static string ExecuteCommand(string ConnectTo, string Sender, string Command, string RequestType)
        {
            int retCode = 0;
            string result = "";
            string errDesc = "";
            try
            {
                OAConnector oaconnector = new OAConnector();
                oaconnector.ConnectTo = ConnectTo;
                oaconnector.Sender = Sender;
                oaconnector.RequestType = RequestType;
                retCode = oaconnector.ExecuteCommand(Command);
                if (retCode == 0)
                {
                    if (oaconnector.ConnectionFailed)
                    {
                        retCode = 1;
                        errDesc = "Connection Failed";
                    }
                    else
                    {
                        result = oaconnector.Result;
                    }
                }
                else
                {
                    // On a non-zero code the connector's own message is kept, such as "Sender
                    // value is missing." for -202.
                    errDesc = oaconnector.ErrorDescription;
                }
                oaconnector = null;
            }
            catch (Exception ex3)
            {
                ProjectData.SetProjectError(ex3);
                // errDesc stays as gathered, which is empty when the exception came before any
                // error text, and the caller then receives just "ERROR:".
                retCode = -442;
                ProjectData.ClearProjectError();
            }
            finally
            {
                if (retCode != 0)
                {
                    // The prefix is added only when missing, so it is not doubled: "Sender value
                    // is missing." becomes "ERROR:Sender value is missing.".
                    result = errDesc.StartsWith("ERROR:") ? errDesc : "ERROR:" + errDesc;
                }
            }
            return result;
        }

        /// <summary>
        /// Shorthand for ExecuteCommand with the request type "api", which is also OAConnector's
        /// default.
        /// </summary>
        public static string ExecuteCommandAPI(string ConnectTo, string Sender, string Command)
        {
            return AccCommModule.ExecuteCommand(ConnectTo, Sender, Command, "api");
        }
    }

    /// <summary>
    /// Holds launch settings as plain properties; ShellExecuteOpen reads them and records failure
    /// text in ErrorDescription.
    /// </summary>
    public class ShellApp
    {
        private string msErrorDescription;
        private string msFileName;
        private string msParams;
        private string msWorkingDirectory;
        private bool mbMinimized;
        private int miWaitForInputIdle;

        public string ErrorDescription
        {
            get
            {
                return this.msErrorDescription;
            }
            set
            {
                this.msErrorDescription = value;
            }
        }

        public string FileName
        {
            get
            {
                return this.msFileName;
            }
            set
            {
                this.msFileName = value;
            }
        }

        public string Params
        {
            get
            {
                return this.msParams;
            }
            set
            {
                this.msParams = value;
            }
        }

        public string WorkingDirectory
        {
            get
            {
                return this.msWorkingDirectory;
            }
            set
            {
                this.msWorkingDirectory = value;
            }
        }

        public bool Minimized
        {
            get
            {
                return this.mbMinimized;
            }
            set
            {
                this.mbMinimized = value;
            }
        }

        /// <summary>
        /// Milliseconds to wait for the started program to become idle; zero or less skips the
        /// wait.
        /// </summary>
        public int WaitForInputIdle
        {
            get
            {
                return this.miWaitForInputIdle;
            }
            set
            {
                this.miWaitForInputIdle = value;
            }
        }

        /// <summary>
        /// Opens FileName through the shell with Params in WorkingDirectory, minimised when asked,
        /// and waits up to WaitForInputIdle ms for it to become idle. Returns 0, -101 for a blank
        /// FileName or -364 when the launch fails, with ErrorDescription set.
        /// </summary>
        public int ShellExecuteOpen()
        {
            int result = 0;
            this.msErrorDescription = "";
            try
            {
                // IsNullOrWhiteSpace treats null, empty and spaces-only alike, so each gives -101
                // before any process is created.
                if (string.IsNullOrWhiteSpace(this.msFileName))
                {
                    result = -101;
                    this.msErrorDescription = "Unable to launch the file. FileName is blank.";
                }
                else
                {
                    Process process = new Process();
                    process.StartInfo.FileName = this.msFileName;
                    // With the shell start, FileName may be a document or link opened by the
                    // program associated with it, not only an executable.
                    process.StartInfo.UseShellExecute = true;
                    process.StartInfo.Arguments = this.msParams;
                    process.StartInfo.WorkingDirectory = this.msWorkingDirectory;
                    if (this.mbMinimized)
                    {
                        process.StartInfo.WindowStyle = ProcessWindowStyle.Minimized;
                    }
                    bool started;
                    try
                    {
                        // The filter on the catch below applies only off Windows and only when
                        // FileName, combined with WorkingDirectory, names an existing file or is
                        // an absolute non-file URI. Any other Win32Exception passes to the outer
                        // catch and yields -364. Path.Combine returns FileName unchanged when it
                        // is already rooted, so "/tmp/a.pdf" is tested as is.
                        started = process.Start();
                    }
                    catch (System.ComponentModel.Win32Exception) when (Environment.OSVersion.Platform != PlatformID.Win32NT && (File.Exists(Path.Combine(this.msWorkingDirectory, this.msFileName)) || (Uri.TryCreate(this.msFileName, UriKind.Absolute, out Uri uri) && !uri.IsFile)))
                    {
                        // Under Mono the shell start opens no document or link (https:, mailto:):
                        // the desktop's opener gets it. Programs start as they are.
                        process.StartInfo.Arguments = "\"" + this.msFileName + "\"";
                        process.StartInfo.FileName = "xdg-open";
                        // The opener runs directly with the quoted name as its only argument, so
                        // Params is not passed on this path.
                        process.StartInfo.UseShellExecute = false;
                        started = process.Start();
                    }
                    // Start returns false when the shell hands the file to a program already
                    // running; there is then no process to wait for.
                    if (started && this.miWaitForInputIdle > 0)
                    {
                        try
                        {
                            // Blocks for up to the given milliseconds; a timeout makes the call
                            // return false, which is ignored, so the launch still counts as a
                            // success.
                            process.WaitForInputIdle(this.miWaitForInputIdle);
                        }
                        catch (Exception ex)
                        {
                            // A program without a window cannot be waited for; it is open all the same.
                            ProjectData.SetProjectError(ex);
                            ProjectData.ClearProjectError();
                        }
                    }
                }
            }
            catch (Exception ex2)
            {
                ProjectData.SetProjectError(ex2);
                this.msErrorDescription = "Unable to launch file: " + this.msFileName + Environment.NewLine + ex2.Message;
                // ErrorDescription keeps the file name and the exception message; the static
                // wrapper passes on only the code.
                result = -364;
                ProjectData.ClearProjectError();
            }
            return result;
        }

        /// <summary>
        /// Every string starts empty rather than null, so the blank check and Path.Combine work
        /// when a caller sets only FileName.
        /// </summary>
        public ShellApp()
        {
            this.msErrorDescription = "";
            this.msFileName = "";
            this.msParams = "";
            this.msWorkingDirectory = "";
            this.miWaitForInputIdle = 0;
        }
    }

    /// <summary>
    /// Looks through the running processes for one that has a visible titled window and matches by
    /// executable name or by window title, and can bring that window forward. Outcomes go to
    /// AppIsFound and ErrorDescription; the action methods return 0 or a negative code.
    /// </summary>
    public class FindApp
    {
        private string msErrorDescription;
        private bool mbAppIsFound;
        private string msAppExeFile;
        private string msAppTitle;
        private bool mbAppActivation;
        private bool mbDoDebug;
        /// <summary>
        /// Win32 message and command values that RestoreWindow sends to restore a minimized window.
        /// </summary>
        private const int WM_SYSCOMMAND = 274;
        private const int SC_RESTORE = 61728;

        public string ErrorDescription
        {
            get
            {
                return this.msErrorDescription;
            }
        }

        public bool AppIsFound
        {
            get
            {
                return this.mbAppIsFound;
            }
        }

        public string AppExeFile
        {
            get
            {
                return this.msAppExeFile;
            }
            set
            {
                this.msAppExeFile = value;
            }
        }

        public string AppTitle
        {
            get
            {
                return this.msAppTitle;
            }
            set
            {
                this.msAppTitle = value;
            }
        }

        public bool AppActivation
        {
            get
            {
                return this.mbAppActivation;
            }
            set
            {
                this.mbAppActivation = value;
            }
        }

        public bool DoDebug
        {
            get
            {
                return this.mbDoDebug;
            }
            set
            {
                this.mbDoDebug = value;
            }
        }

        /// <summary>
        /// AppExeFile is lowercased in place and compared whole with the lowercased main module
        /// name, so "app.exe" matches App.exe but "app" does not. The scan stops at the first
        /// match. A process that throws, for example when its modules cannot be read, is skipped
        /// and shown only when DoDebug is set. A null AppExeFile throws at ToLower and gives -441.
        /// </summary>
        public int FindAppByExe()
        {
            int result = 0;
            try
            {
                this.mbAppIsFound = false;
                this.msErrorDescription = "";
                this.msAppExeFile = this.msAppExeFile.ToLower();
                Process[] processes = Process.GetProcesses();
                for (int i = 0; i < processes.Length; i++)
                {
                    Process process = processes[i];
                    try
                    {
                        // This is a substring test on the process name. Any process whose name
                        // appears inside this literal, such as "System" or "Idle", is skipped.
                        // Processes without a shown, titled window are skipped as well (Mono's MainWindowHandle is always 0).
                        if (!"System.Idle.audiodg".Contains(process.ProcessName) && !process.HasExited && this.GetOpenWindowsFromPID(process.Id).Count > 0)
                        {
                            ProcessModule mainModule = process.MainModule;
                            if (mainModule.ModuleName.Length > 0 && mainModule.ModuleName.ToLower() == this.msAppExeFile)
                            {
                                this.mbAppIsFound = true;
                                if (this.mbAppActivation)
                                {
                                    // The list is fetched again because GetOpenWindowsFromPID
                                    // returns the instance's shared dictionary, which each call
                                    // empties and refills.
                                    IDictionary<IntPtr, string> openWindowsFromPID = this.GetOpenWindowsFromPID(process.Id);
                                    // Raised through user32, as VB's AppActivate does nothing under Mono.
                                    foreach (IntPtr hWnd in openWindowsFromPID.Keys) { FindApp.SetForegroundWindow(hWnd); break; }
                                    // Every listed window of the process is restored if minimized,
                                    // not just the one that was raised.
                                    IEnumerator<KeyValuePair<IntPtr, string>> enumerator = openWindowsFromPID.GetEnumerator();
                                    try
                                    {
                                        while (enumerator.MoveNext())
                                        {
                                            KeyValuePair<IntPtr, string> current = enumerator.Current;
                                            this.RestoreWindow(current.Key);
                                        }
                                    }
                                    finally
                                    {
                                        if (enumerator != null)
                                        {
                                            enumerator.Dispose();
                                        }
                                    }
                                }
                                // Leaves the process loop at the first match, whether or not
                                // activation was asked for.
                                break;
                            }
                        }
                    }
                    catch (Exception ex)
                    {
                        ProjectData.SetProjectError(ex);
                        if (this.mbDoDebug)
                        {
                            Interaction.MsgBox("FindAppByExe ignored error: " + ex.ToString(), MsgBoxStyle.OkOnly, null);
                        }
                        ProjectData.ClearProjectError();
                    }
                }
            }
            catch (Exception ex3)
            {
                ProjectData.SetProjectError(ex3);
                this.msErrorDescription = "FindAppByExe error: " + ex3.ToString();
                result = -441;
                if (this.mbDoDebug)
                {
                    Interaction.MsgBox(this.msErrorDescription, MsgBoxStyle.OkOnly, null);
                }
                ProjectData.ClearProjectError();
            }
            return result;
        }

        /// <summary>
        /// AppTitle is lowercased in place and searched for as a substring of each lowercased
        /// window title, so "report" matches a window titled "Monthly Report - Draft". An empty
        /// AppTitle matches any titled window, because IndexOf with an empty string returns 0. When
        /// AppActivation is set, only the first matching window of the first matching process is
        /// raised and restored. Per-process errors are skipped as in FindAppByExe; a null AppTitle
        /// gives -442.
        /// </summary>
        public int FindAppByTitle()
        {
            int result = 0;
            try
            {
                this.mbAppIsFound = false;
                this.msErrorDescription = "";
                this.msAppTitle = this.msAppTitle.ToLower();
                Process[] processes = Process.GetProcesses();
                for (int i = 0; i < processes.Length; i++)
                {
                    Process process = processes[i];
                    try
                    {
                        if (!"System.Idle.audiodg".Contains(process.ProcessName) && !process.HasExited && this.GetOpenWindowsFromPID(process.Id).Count > 0)
                        {
                            // Titles are collected from the process's shown, titled top-level windows.
                            IDictionary<IntPtr, string> openWindowsFromPID = this.GetOpenWindowsFromPID(process.Id);
                            IEnumerator<KeyValuePair<IntPtr, string>> enumerator = openWindowsFromPID.GetEnumerator();
                            try
                            {
                                while (enumerator.MoveNext())
                                {
                                    KeyValuePair<IntPtr, string> current = enumerator.Current;
                                    if (!string.IsNullOrEmpty(current.Value) && current.Value.ToLower().IndexOf(this.msAppTitle) >= 0)
                                    {
                                        this.mbAppIsFound = true;
                                        if (!this.mbAppActivation)
                                        {
                                            // Without activation, the first match only sets
                                            // AppIsFound.
                                            break;
                                        }
                                        FindApp.SetForegroundWindow(current.Key);
                                        this.RestoreWindow(current.Key);
                                        break;
                                    }
                                }
                            }
                            finally
                            {
                                if (enumerator != null)
                                {
                                    enumerator.Dispose();
                                }
                            }
                        }
                    }
                    catch (Exception ex)
                    {
                        ProjectData.SetProjectError(ex);
                        if (this.mbDoDebug)
                        {
                            Interaction.MsgBox("FindAppByTitle ignored error: " + ex.ToString(), MsgBoxStyle.OkOnly, null);
                        }
                        ProjectData.ClearProjectError();
                    }
                    // The inner break leaves only the window loop; this check ends the process
                    // loop as well.
                    if (this.mbAppIsFound)
                    {
                        break;
                    }
                }
            }
            catch (Exception ex3)
            {
                ProjectData.SetProjectError(ex3);
                this.msErrorDescription = "FindAppByTitle error: " + ex3.ToString();
                result = -442;
                if (this.mbDoDebug)
                {
                    Interaction.MsgBox(this.msErrorDescription, MsgBoxStyle.OkOnly, null);
                }
                ProjectData.ClearProjectError();
            }
            return result;
        }

        [DllImport("user32.dll", CharSet = CharSet.Ansi, EntryPoint = "IsIconic", SetLastError = true)]
        private static extern bool IsIconic(IntPtr hwnd);

        [DllImport("user32.dll", CharSet = CharSet.Auto, EntryPoint = "SendMessage", SetLastError = true)]
        private static extern IntPtr SendMessage(IntPtr hWnd, int Msg, IntPtr wParam, IntPtr lParam);

        /// <summary>
        /// Sends the restore command only when the window is minimized, leaving a normal or
        /// maximized window as it is. Any failure of the native calls, such as user32 being absent,
        /// is swallowed.
        /// </summary>
        private void RestoreWindow(IntPtr hWnd)
        {
            try
            {
                if (FindApp.IsIconic(hWnd))
                {
                    FindApp.SendMessage(hWnd, WM_SYSCOMMAND, new IntPtr(SC_RESTORE), IntPtr.Zero);
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }
        }

        [DllImport("USER32.DLL", EntryPoint = "SetForegroundWindow")]
        private static extern bool SetForegroundWindow(IntPtr hWnd);

        [DllImport("USER32.DLL", EntryPoint = "GetShellWindow")]
        private static extern IntPtr GetShellWindow();

        [DllImport("USER32.DLL", EntryPoint = "GetWindowText")]
        private static extern int GetWindowText(IntPtr hWnd, StringBuilder lpString, int nMaxCount);

        [DllImport("USER32.DLL", EntryPoint = "GetWindowTextLength")]
        private static extern int GetWindowTextLength(IntPtr hWnd);

        [DllImport("user32.dll", CharSet = CharSet.Ansi, EntryPoint = "GetWindowThreadProcessId", SetLastError = true)]
        private static extern uint GetWindowThreadProcessId(IntPtr hWnd, out uint lpdwProcessId);

        [DllImport("USER32.DLL", EntryPoint = "IsWindowVisible")]
        private static extern bool IsWindowVisible(IntPtr hWnd);

        [DllImport("USER32.DLL", EntryPoint = "EnumWindows")]
        private static extern bool EnumWindows(FindApp.EnumWindowsProc enumFunc, int lParam);

        private IntPtr hShellWindow;
        private Dictionary<IntPtr, string> dictWindows;
        private int currentProcessID;

        /// <summary>
        /// The desktop shell window is looked up once here, so enumWindowsInternal can leave it out
        /// of every listing. This native call runs in the constructor, so if it fails, the static
        /// wrappers' catch blocks turn the exception into -441 or -442.
        /// </summary>
        public FindApp()
        {
            this.hShellWindow = FindApp.GetShellWindow();
            this.dictWindows = new Dictionary<IntPtr, string>();
            this.msErrorDescription = "";
            this.mbAppIsFound = false;
            this.msAppExeFile = "";
            this.msAppTitle = "";
            this.mbAppActivation = false;
            this.mbDoDebug = false;
        }

        /// <summary>
        /// Clears the instance's dictionary, stores the target process id where the callback can
        /// read it, and runs EnumWindows, which calls enumWindowsInternal for each top-level window
        /// before returning. The returned dictionary is that same field, so a later call empties
        /// and refills what an earlier caller is holding.
        /// </summary>
        public IDictionary<IntPtr, string> GetOpenWindowsFromPID(int processID)
        {
            this.dictWindows.Clear();
            this.currentProcessID = processID;
            FindApp.EnumWindows(new FindApp.EnumWindowsProc(this.enumWindowsInternal), 0);
            return this.dictWindows;
        }

        /// <summary>
        /// Callback for EnumWindows. It adds a window only when the window is not the shell window,
        /// is visible, has a non-empty title and belongs to currentProcessID. It returns true on
        /// every path, so the enumeration runs over all windows.
        /// </summary>
        private bool enumWindowsInternal(IntPtr hWnd, int lParam)
        {
            if (hWnd!=hShellWindow)
            {
                if (!FindApp.IsWindowVisible(hWnd))
                {
                    return true;
                }
                int windowTextLength = FindApp.GetWindowTextLength(hWnd);
                if (windowTextLength==0)
                {
                    return true;
                }
                uint processID;
                FindApp.GetWindowThreadProcessId(hWnd, out processID);
                if (processID!=this.currentProcessID)
                {
                    return true;
                }
                StringBuilder stringBuilder = new StringBuilder(windowTextLength);
                // The buffer's capacity is the title length, and GetWindowText is allowed one more
                // character for the terminating null it writes.
                int maxCount = checked(windowTextLength+1);
                FindApp.GetWindowText(hWnd, stringBuilder, maxCount);
                this.dictWindows.Add(hWnd, stringBuilder.ToString());
            }
            return true;
        }

        /// <summary>
        /// Signature that EnumWindows calls back with; the delegate created in
        /// GetOpenWindowsFromPID only has to live through that synchronous call.
        /// </summary>
        private delegate bool EnumWindowsProc(IntPtr hWnd, int lParam);
    }

    /// <summary>
    /// Sends one command to a local named-pipe server and keeps the reply. ConnectTo, Sender and
    /// RequestType are set before ExecuteCommand is called; afterwards Result, ErrorDescription and
    /// ConnectionFailed describe the outcome.
    /// </summary>
    public class OAConnector
    {
        private string msErrorDescription;
        private bool mbConnectionFailed;
        private string msResult;
        private string msConnectTo;
        private string msPipeName;
        private string msSender;
        private string msRequestType;

        public string ConnectTo
        {
            get
            {
                return this.msConnectTo;
            }
            // Setting ConnectTo also derives the pipe name. A known server name, matched
            // case-insensitively, maps to its pipe, so "OACalServer" gives "oapipecal". Any other
            // value is used unchanged as the pipe name. A null value throws at ToLower, the
            // exception is swallowed, and the pipe name is left empty.
            set
            {
                try
                {
                    this.msConnectTo = value;
                    this.msPipeName = "";
                    string text = this.msConnectTo.ToLower();
                    // With false, CompareString compares binary rather than by text rules; case
                    // has already been folded by ToLower.
                    if (Operators.CompareString(text, "oapbserver", false)==0)
                    {
                        this.msPipeName = "oapipepb";
                    }
                    else if (Operators.CompareString(text, "oacalserver", false)==0)
                    {
                        this.msPipeName = "oapipecal";
                    }
                    else if (Operators.CompareString(text, "oasyncmsoserver", false)==0)
                    {
                        this.msPipeName = "oapipesyncmso";
                    }
                    else if (Operators.CompareString(text, "oaadminserver", false)==0)
                    {
                        this.msPipeName = "oapipeadmin";
                    }
                    else if (Operators.CompareString(text, "oacstserver", false)==0)
                    {
                        this.msPipeName = "oapipecst";
                    }
                    else if (Operators.CompareString(text, "oaqnotesserver", false)==0)
                    {
                        this.msPipeName = "oapipeqnotes";
                    }
                    else if (Operators.CompareString(text, "oaemailclientserver", false)==0)
                    {
                        this.msPipeName = "oapipeemailclient";
                    }
                    else
                    {
                        this.msPipeName = this.msConnectTo;
                    }
                }
                catch (Exception ex)
                {
                    ProjectData.SetProjectError(ex);
                    ProjectData.ClearProjectError();
                }
            }
        }

        public string Sender
        {
            get
            {
                return this.msSender;
            }
            set
            {
                this.msSender = value;
            }
        }

        public string RequestType
        {
            get
            {
                return this.msRequestType;
            }
            set
            {
                this.msRequestType = value;
            }
        }

        /// <summary>
        /// RequestType defaults to "api". The other strings start empty, so ExecuteCommand's Length
        /// checks do not meet null unless a caller assigns null, which then ends in -501.
        /// </summary>
        public OAConnector()
        {
            this.msErrorDescription = "";
            this.msConnectTo = "";
            this.msSender = "";
            this.msRequestType = "api";
            this.msPipeName = "";
        }

        public string ErrorDescription
        {
            get
            {
                return this.msErrorDescription;
            }
        }

        public bool ConnectionFailed
        {
            get
            {
                return this.mbConnectionFailed;
            }
        }

        public string Result
        {
            get
            {
                return this.msResult;
            }
        }

        /// <summary>
        /// Checks the settings in order: -201 for ConnectTo, -202 for Sender, -203 for RequestType
        /// and -204 for an empty pipe name. It then connects (-101, setting ConnectionFailed),
        /// checks the server's greeting (-103), and sends the command and stores the reply in
        /// Result (-102 on a read or write failure). Any other exception gives -501, and success
        /// returns 0.
        /// </summary>
        public int ExecuteCommand(string sCommand)
        {
            bool pipeCreated = false;
            int retCode = 0;
            NamedPipeClientStream namedPipeClientStream = null;
            StreamString streamString = null;
            this.msErrorDescription = "";
            this.mbConnectionFailed = false;
            try
            {
                if (this.msConnectTo.Length==0)
                {
                    retCode = -201;
                    this.msErrorDescription = "ConnectTo value is missing.";
                }
                else if (this.msSender.Length == 0)
                {
                    retCode = -202;
                    this.msErrorDescription = "Sender value is missing.";
                }
                else if (this.msRequestType.Length == 0)
                {
                    retCode = -203;
                    this.msErrorDescription = "RequestType value is missing.";
                }
                else if (this.msPipeName.Length == 0)
                {
                    retCode = -204;
                    this.msErrorDescription = "ConnectTo value is invalid: " + this.msConnectTo;
                }
                // Each later stage runs only while retCode is still 0, so the first failure
                // decides the code and the message.
                if (retCode==0)
                {
                    try
                    {
                        // "." names the local machine, and the pipe is opened both ways because
                        // the exchange reads and writes.
                        namedPipeClientStream = new NamedPipeClientStream(".", this.msPipeName, PipeDirection.InOut, PipeOptions.None);
                        pipeCreated = true;
                        // Waits up to 1000 ms for the server; a timeout throws and lands in the
                        // catch below.
                        namedPipeClientStream.Connect(1000);
                    }
                    catch (Exception ex)
                    {
                        ProjectData.SetProjectError(ex);
                        this.mbConnectionFailed = true;
                        retCode = -101;
                        this.msErrorDescription = string.Concat(new string[]
                        {
                            "Unable to connect to the server ",
                            this.msConnectTo,
                            ". ",
                            ex.ToString()
                        });
                        ProjectData.ClearProjectError();
                    }
                }
                if (retCode == 0)
                {
                    try
                    {
                        streamString = new StreamString(namedPipeClientStream);
                        if (Operators.CompareString(streamString.ReadString(), "I am " + this.msPipeName, false)==0)
                        {
                            Process currentProcess = Process.GetCurrentProcess();
                            ProcessModule mainModule = currentProcess.MainModule;
                            // The request is a NUL character followed by colon-joined fields. With
                            // module host.exe, Sender app, RequestType api and command LIST, the
                            // text after the NUL is host.exe:app:api:LIST; colons inside the
                            // command are sent as they are.
                            streamString.WriteString(string.Concat(new string[]
                            {
                                "\0",
                                mainModule.ModuleName,
                                ":",
                                this.msSender,
                                ":",
                                this.msRequestType,
                                ":",
                                sCommand
                            }));
                            // The single reply frame is taken as the whole result.
                            this.msResult = streamString.ReadString();
                        }
                        else
                        {
                            retCode = -103;
                            this.msErrorDescription = "Unable to verify the server " + this.msConnectTo + ".";
                        }
                    }
                    catch (Exception ex3)
                    {
                        ProjectData.SetProjectError(ex3);
                        retCode = -102;
                        this.msErrorDescription = string.Concat(new string[]
                        {
                            "Unable to read from the server ",
                            this.msConnectTo,
                            ". ",
                            ex3.ToString()
                        });
                        ProjectData.ClearProjectError();
                    }
                }
                if (retCode==0)
                {
                    try
                    {
                        // On success the pipe is closed, and an error while closing is ignored, so
                        // it cannot change the returned 0.
                        if (pipeCreated)
                        {
                            namedPipeClientStream.Close();
                        }
                    }
                    catch (Exception ex5)
                    {
                        ProjectData.SetProjectError(ex5);
                        ProjectData.ClearProjectError();
                    }
                }
                streamString = null;
                namedPipeClientStream = null;
                return retCode;
            }
            catch (Exception ex7)
            {
                ProjectData.SetProjectError(ex7);
                this.msErrorDescription = "AccPipeClient: Unable to execute command. " + ex7.ToString();
                retCode = -501;
                ProjectData.ClearProjectError();
                return retCode;
            }
        }
    }

    /// <summary>
    /// Frames strings on a stream as a two-byte big-endian byte count followed by UTF-16
    /// little-endian text without a byte-order mark; both ends of the pipe have to use this layout.
    /// </summary>
    internal class StreamString
    {
        private Stream ioStream;
        private UnicodeEncoding streamEncoding;

        public StreamString(Stream ioStream)
        {
            this.ioStream = ioStream;
            // UnicodeEncoding(false, false) gives little-endian output with no byte-order mark, so
            // GetBytes returns only the text's bytes.
            this.streamEncoding = new UnicodeEncoding(false, false);
        }

        public string ReadString()
        {
            int len = 0;
            checked
            {
                // The high length byte comes first: 0 then 10 gives 10 bytes, which decode to 5
                // characters, so a frame holds at most 65535 bytes.
                len=this.ioStream.ReadByte() * 256;
                len+=this.ioStream.ReadByte();
                byte[] array = (byte[])Array.CreateInstance(typeof(byte), len);
                // A pipe read may return fewer bytes than asked: read until the stated length has come.
                for (int got = 0, n; got < len && (n = this.ioStream.Read(array, got, len - got)) > 0; got += n) { }
                return this.streamEncoding.GetString(array);
            }
        }

        /// <summary>
        /// The header holds the byte length of the encoded text, not its character count. "ok"
        /// encodes to 4 bytes, so the header bytes are 0 and 4, and the method returns 6, the bytes
        /// written including the header.
        /// </summary>
        public int WriteString(string outString)
        {
            checked
            {
                byte[] bytes = this.streamEncoding.GetBytes(outString);
                int len = bytes.Length;
				if (len>65535)
				{
					len=65535;
				}
				this.ioStream.WriteByte((byte)(len/256));
                this.ioStream.WriteByte((byte)(len&255));
                this.ioStream.Write(bytes, 0, bytes.Length);
                // Flush pushes the frame out before the caller waits for a reply.
                this.ioStream.Flush();
                return bytes.Length+2;
            }
        }
    }

    /// <summary>
    /// Small checked arithmetic and string helpers.
    /// </summary>
    [StandardModule]
    public sealed class ExportMe
    {
        /// <summary>
        /// Returns left plus twice right, e.g. TestMe(1, 2) is 5; checked makes an int overflow
        /// throw OverflowException instead of wrapping.
        /// </summary>
        public static int TestMe(int left, int right)
        {
            return checked(left+right+right);
        }

        /// <summary>
        /// Checked sum: TestExport(1, 2) is 3, while int.MaxValue plus 1 throws OverflowException.
        /// </summary>
        public static int TestExport(int left, int right)
        {
            return checked(left+right);
        }

        /// <summary>
        /// Plain concatenation; C# treats a null operand as empty, so ("a", null) gives "a".
        /// </summary>
        public static string sTestExport(string left, string right)
        {
            return left+right;
        }
    }
}
