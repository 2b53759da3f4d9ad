using System;
using System.Diagnostics;
using System.Windows.Forms;
using AccCommExport;
using Xunit;

namespace AccCommExport.Tests
{
    // Needs a display and the user32 stand-in (MONO_CONFIG=stubs/user32/bin/mono.config). Mono's
    // Process.MainWindowHandle is always 0, so FindAppByTitle/ByExe answer 1 here; the window list
    // that they build from EnumWindows is checked instead.
    public class FindAppWindowTests
    {
        [Fact]
        public void FindApp_ListsTheShownWindowsOfAProcess()
        {
            string title = "Find App Window " + Guid.NewGuid().ToString("N");
            using (var form = new Form { Text = title })
            {
                form.Show();
                Application.DoEvents();
                var windows = new FindApp().GetOpenWindowsFromPID(Process.GetCurrentProcess().Id);
                Assert.Equal(title, windows[form.Handle]);

                form.Hide();
                Application.DoEvents();
                Assert.False(new FindApp().GetOpenWindowsFromPID(Process.GetCurrentProcess().Id).ContainsKey(form.Handle));
            }
        }
    }
}
