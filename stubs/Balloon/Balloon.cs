// Stand-in for the Balloon library (tray balloon tips and their click events through the Windows
// shell), which can't be had here. It does the same work with Windows Forms' own NotifyIcon balloon.
using System.Windows.Forms;

public class Balloon
{
    public enum BalloonMessageTypes
    {
        None,
        Info,
        Warning,
        Error
    }

    /// <summary>
    /// Raises BallonClicked when the balloon of its tray icon is clicked.
    /// </summary>
    public class NotifyIconBalloon
    {
        public delegate void BallonClickedEventHandler();
        public event BallonClickedEventHandler BallonClicked;

        internal NotifyIconBalloon(NotifyIcon icon)
        {
            icon.BalloonTipClicked += delegate
            {
                if (BallonClicked != null)
                    BallonClicked();
            };
        }
    }

    public static NotifyIconBalloon HookBalloonEvents(NotifyIcon icon)
    {
        return new NotifyIconBalloon(icon);
    }

    /// <summary>
    /// Shows a balloon on the tray icon for the given number of seconds. Like the shell, it takes
    /// the call from any thread: the balloon is made on the thread of the program's windows.
    /// </summary>
    public static void DisplayBalloon(NotifyIcon icon, string title, string text, BalloonMessageTypes type, int timeout)
    {
        MethodInvoker show = delegate { icon.ShowBalloonTip(timeout * 1000, title, text, (ToolTipIcon)type); };
        Form owner = Application.OpenForms.Count > 0 ? Application.OpenForms[0] : null;
        if (owner != null && owner.InvokeRequired)
            owner.BeginInvoke(show);
        else
            show();
    }
}
