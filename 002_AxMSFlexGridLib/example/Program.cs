// Example of both grid libraries on the control stand-in (stubs/flexgrid). MSFlexGrid (005): a
// KeyPress handler changes the key the control raised. AxMSFlexGrid (002): a grid placed on a form
// (not shown: off Windows AxHost makes no window), whose event multicaster is advised on the
// control as AxHost's sink would be, re-raises Compare.
// Run: DISPLAY=:99 mono 002_AxMSFlexGridLib/example/bin/Debug/FlexGridExample.exe
using System;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using AxMSFlexGridLib;
using MSFlexGridLib;
using MSFlexGridStub;

static class Program
{
	[STAThread]
	static void Main()
	{
		FlexGridControl control = new FlexGridControl();
		control.add_KeyPress(delegate (ref short keyAscii) { keyAscii = (short)char.ToUpper((char)keyAscii); });
		short key = (short)'a';
		control.Raise(sink => sink.KeyPress(ref key));
		Console.WriteLine("MSFlexGrid: the control raised KeyPress 'a' and got back '" + (char)key + "'");

		Form form = new Form();
		AxMSFlexGrid grid = new AxMSFlexGrid();
		form.Controls.Add(grid);
		grid.Compare += (sender, e) => e.cmp = (short)e.row2.CompareTo(e.row1);
		FlexGridControl ocx = new FlexGridControl();
		Guid events = typeof(DMSFlexGridEvents).GUID;
		UCOMIConnectionPoint point;
		int cookie;
		ocx.FindConnectionPoint(ref events, out point);
		point.Advise(new AxMSFlexGridEventMulticaster(grid), out cookie);
		short cmp = 0;
		ocx.Raise(sink => sink.Compare(1, 2, ref cmp));
		Console.WriteLine("AxMSFlexGrid: the control raised Compare(1, 2) and got back " + cmp);
		form.Dispose();
	}
}
