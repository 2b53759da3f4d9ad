using System;
using System.Diagnostics;
using System.Windows.Forms;
using AccCommExport;
using Xunit;

namespace AccCommExport.Tests
{
    // Needs a display and the user32 stand-in (MONO_CONFIG=stubs/user32/bin/mono.config).
    public class FindAppWindowTests
    {
        [Fact]
        public void FindApp_FindsShownFormByTitleAndHostExe()
        {
            string title = "Find App Window " + Guid.NewGuid().ToString("N");
            using (var form = new Form { Text = title })
            {
                form.Show();
                Application.DoEvents();
                // A part of the title, in another case, finds it; so does the exe of this process.
                Assert.Equal(0, AccCommModule.FindAppByTitle(title.Substring(5).ToUpper(), false));
                Assert.Equal(0, AccCommModule.FindAppByExe(Process.GetCurrentProcess().MainModule.ModuleName, false));

                // A hidden window is not found.
                form.Hide();
                Application.DoEvents();
                Assert.Equal(1, AccCommModule.FindAppByTitle(title, false));
            }
        }
    }
}
