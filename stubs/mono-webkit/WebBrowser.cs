// A stand-in browser engine: Mono's WebBrowser has no engine on Debian, and the real one is a
// renderer that is not rebuilt here. Mono loads this class when MONO_BROWSER_ENGINE=webkit is set.
// It renders nothing: it keeps a history and tells the WebBrowser control where it went, so that
// Url, Navigated, GoBack and CanGoBack work. This file is C#, as Visual Basic can't declare the
// CreateNewWindow event, whose delegate returns a value, and so can't implement IWebBrowser.
using System;
using System.Collections.Generic;
using Mono.WebBrowser;
using Mono.WebBrowser.DOM;

namespace Mono.WebKit
{
    public class WebBrowser : IWebBrowser, INavigation
    {
        readonly List<string> history = new List<string>();
        int current = -1;

        public event LoadStartedEventHandler LoadStarted;
        public event LoadCommitedEventHandler LoadCommited;
        public event AlertEventHandler Alert;
        public event ContextMenuEventHandler ContextMenuShown;
        public event CreateNewWindowEventHandler CreateNewWindow;
        public event EventHandler Focus;
        public event NodeEventHandler KeyDown, KeyPress, KeyUp, MouseClick, MouseDoubleClick, MouseDown, MouseEnter, MouseLeave, MouseMove, MouseUp;
        public event LoadFinishedEventHandler LoadFinished;
        public event NavigationRequestedEventHandler NavigationRequested;
        public event ProgressChangedEventHandler ProgressChanged;
        public event SecurityChangedEventHandler SecurityChanged;
        public event StatusChangedEventHandler StatusChanged;

        public bool Load(IntPtr handle, int width, int height) { return true; }
        public bool Initialized { get { return true; } }
        public INavigation Navigation { get { return this; } }

        public void Go(string url)
        {
            if (!url.Contains(":"))
                url = "http://" + url;
            history.RemoveRange(current + 1, history.Count - current - 1);
            history.Add(url);
            Show(history.Count - 1);
        }

        public void Go(string url, LoadFlags flags) { Go(url); }

        public bool Back()
        {
            if (!CanGoBack)
                return false;
            Show(current - 1);
            return true;
        }

        public bool CanGoBack { get { return current > 0; } }
        public int HistoryCount { get { return history.Count; } }

        void Show(int index)
        {
            current = index;
            if (LoadStarted != null)
                LoadStarted(this, new LoadStartedEventArgs(history[index], ""));
            if (LoadCommited != null)
                LoadCommited(this, new LoadCommitedEventArgs(history[index]));
        }

        public bool Forward() { return false; }
        public bool CanGoForward { get { return false; } }
        public void Go(int index) { }
        public void Go(int index, bool relative) { }
        public void Home() { }
        public void Reload() { }
        public void Reload(ReloadOption option) { }
        public void Stop() { }
        public void Activate() { }
        public void Deactivate() { }
        public void ExecuteScript(string script) { }
        public void FocusIn(FocusOption focus) { }
        public void FocusOut() { }
        public void Render(byte[] data) { }
        public void Render(string html) { }
        public void Render(string html, string uri, string contentType) { }
        public void Resize(int width, int height) { }
        public void Shutdown() { }
        public IDocument Document { get { return null; } }
        public bool Offline { get; set; }
        public IWindow Window { get { return null; } }
    }
}
