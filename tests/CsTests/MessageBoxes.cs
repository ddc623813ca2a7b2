using System;
using System.Collections;
using System.Collections.Generic;
using System.Reflection;
using System.Windows.Forms;

// Closes the message boxes that a form shows while a test drives it, on any thread, and keeps
// their texts in the order they came.
static class MessageBoxes
{
    public static List<string> Shown(Action action)
    {
        var texts = new List<string>();
        var seen = new List<Form>();
        var timer = new Timer { Interval = 20 };
        timer.Tick += (s, e) => Collect(texts, seen);
        timer.Start();
        action();
        for (int i = 0; i < 5; i++) { Application.DoEvents(); Collect(texts, seen); System.Threading.Thread.Sleep(20); }
        timer.Stop();
        return texts;
    }

    // Closes only the newest box, on its own thread, as a user closes the box on top first.
    static void Collect(List<string> texts, List<Form> seen)
    {
        var field = typeof(MessageBox).GetNestedType("MessageBoxForm", BindingFlags.NonPublic).GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
        Form top = null;
        foreach (Form f in new ArrayList(Application.OpenForms))
            if (f.GetType().Name == "MessageBoxForm" && f.Visible && !f.IsDisposed)
            {
                if (!seen.Contains(f)) { seen.Add(f); texts.Add((string)field.GetValue(f)); }
                top = f;
            }
        if (top != null) top.BeginInvoke(new MethodInvoker(top.Close));
    }
}
