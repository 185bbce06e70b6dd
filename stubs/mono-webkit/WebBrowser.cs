// Stand-in for the browser engine that Mono's WebBrowser control loads when MONO_BROWSER_ENGINE=webkit
// (assembly mono-webkit, beside the exe). It renders nothing: each navigation is written to the
// stand-ins' record (the file named by STUBS_RECORD) and answered with load started, committed and
// finished, posted to the control's thread. A reload does nothing.
// Written in C#: IWebBrowser.CreateNewWindow's delegate returns a value, which Visual Basic cannot
// declare an event with (BC31084).
using System;
using System.Text;
using System.Windows.Forms;
using Mono.WebBrowser;
using Mono.WebBrowser.DOM;
using Mono.Unix;
using Mono.Unix.Native;

namespace Mono.WebKit
{
    public class WebBrowser : IWebBrowser, INavigation
    {
        Control host;

        public bool Load (IntPtr handle, int width, int height)
        {
            host = Control.FromHandle (handle);
            return true;
        }

        public void Go (string url)
        {
            // O_APPEND: the shell stand-ins write to the same record at the same time.
            var line = Encoding.UTF8.GetBytes ("navigate " + url + "\n");
            using (var record = new UnixFileInfo (Environment.GetEnvironmentVariable ("STUBS_RECORD"))
                .Open (OpenFlags.O_WRONLY | OpenFlags.O_APPEND | OpenFlags.O_CREAT, FilePermissions.DEFFILEMODE))
                record.Write (line, 0, line.Length);
            host.BeginInvoke ((MethodInvoker) delegate {
                LoadStarted?.Invoke (this, new LoadStartedEventArgs (url, ""));
                LoadCommited?.Invoke (this, new LoadCommitedEventArgs (url));
                LoadFinished?.Invoke (this, new LoadFinishedEventArgs (url));
            });
        }

        public void Go (string url, LoadFlags flags) => Go (url);
        public INavigation Navigation => this;
        public bool Initialized => host != null;
        public IDocument Document => null;
        public IWindow Window => null;
        public bool Offline { get; set; }

        public void Reload () { }
        public void Reload (ReloadOption option) { }
        public void Stop () { }
        public void Home () { }
        public void Go (int index) { }
        public void Go (int index, bool relative) { }
        public bool Back () => false;
        public bool Forward () => false;
        public bool CanGoBack => false;
        public bool CanGoForward => false;
        public int HistoryCount => 0;

        public void Activate () { }
        public void Deactivate () { }
        public void ExecuteScript (string script) { }
        public void FocusIn (FocusOption focus) { }
        public void FocusOut () { }
        public void Render (byte[] data) { }
        public void Render (string html) { }
        public void Render (string html, string uri, string contentType) { }
        public void Resize (int width, int height) { }
        public void Shutdown () { }

        public event LoadStartedEventHandler LoadStarted;
        public event LoadCommitedEventHandler LoadCommited;
        public event LoadFinishedEventHandler LoadFinished;
#pragma warning disable 67
        public event AlertEventHandler Alert;
        public event ContextMenuEventHandler ContextMenuShown;
        public event CreateNewWindowEventHandler CreateNewWindow;
        public event EventHandler Focus;
        public event NodeEventHandler KeyDown, KeyPress, KeyUp;
        public event NodeEventHandler MouseClick, MouseDoubleClick, MouseDown, MouseEnter, MouseLeave, MouseMove, MouseUp;
        public event NavigationRequestedEventHandler NavigationRequested;
        public event ProgressChangedEventHandler ProgressChanged;
        public event SecurityChangedEventHandler SecurityChanged;
        public event StatusChangedEventHandler StatusChanged;
#pragma warning restore 67
    }
}
