/*
 * Tests that handlers attached to the grid control's events run when the control raises them, and
 * that values they write through ref parameters reach the raiser. The first three tests use the
 * control's add_ and remove_ methods directly, then call Raise with a lambda that plays the events
 * sink. The last three put an AxMSFlexGrid in front, so each raise goes through the multicaster
 * into the grid's .NET events. Those events come with the grid as sender and with event-args
 * objects whose changed fields are written back to the ref values.
 */
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using AxMSFlexGridLib;
using MSFlexGridLib;
using MSFlexGridStub;
using Xunit;

// 005 MSFlexGrid and 002 AxMSFlexGrid, with the grid control played by stubs/flexgrid's stand-in.
public class FlexGridTests
{
    /// <summary>
    /// Empty data object, so the drag tests can pass one reference and check by identity that a
    /// handler swapped in another.
    /// </summary>
    class Data : IVBDataObject { }

    // AxHost attaches no control off Windows (CreateSink never runs), so the grid's multicaster is
    // advised on the control here, as CreateSink's ConnectionPointCookie does: find the connection
    // point of DMSFlexGridEvents, then Advise.
    static FlexGridControl Hosted(AxMSFlexGrid grid)
    {
        FlexGridControl control = new FlexGridControl();
        // The event interface's GUID selects which connection point the control hands back.
        Guid events = typeof(DMSFlexGridEvents).GUID;
        UCOMIConnectionPoint point;
        int cookie;
        control.FindConnectionPoint(ref events, out point);
        // The multicaster passes each sink call on to the grid's events. The returned control is
        // the one the tests raise on.
        point.Advise(new AxMSFlexGridEventMulticaster(grid), out cookie);
        return control;
    }

    [Fact]
    public void MSFlexGridHandlerRunsWhenTheControlRaisesItsEventAndRefValuesReturn()
    {
        FlexGridControl control = new FlexGridControl();
        List<string> rows = new List<string>();
        // The handler logs the arguments as it received them, then overwrites cmp. So the log
        // shows the caller's 0, and result shows the -1 coming back.
        control.add_Compare((int row1, int row2, ref short cmp) => { rows.Add(row1 + "," + row2 + "," + cmp); cmp = -1; });
        short result = 0;
        control.Raise(s => s.Compare(3, 4, ref result));
        Assert.Equal(new[] { "3,4,0" }, rows);
        Assert.Equal(-1, result);
    }

    [Fact]
    public void MSFlexGridRemovedHandlerIsNoLongerCalledAndTheOthersStay()
    {
        FlexGridControl control = new FlexGridControl();
        int clicks = 0, doubleClicks = 0;
        DMSFlexGridEvents_ClickEventHandler click = () => clicks++;
        DMSFlexGridEvents_DblClickEventHandler doubleClick = () => doubleClicks++;
        // Removing a handler that was never added changes nothing, before any add too.
        control.remove_Click(click);
        control.add_DblClick(doubleClick);
        control.add_Click(click);
        // The second removal finds nothing left to remove and must leave the DblClick handler
        // attached.
        control.remove_Click(click);
        control.remove_Click(click);
        control.Raise(s => { s.Click(); s.DblClick(); });
        Assert.Equal(0, clicks);
        Assert.Equal(1, doubleClicks);
        // Removing the last handler lets go of the connection point; the next add finds it again.
        control.remove_DblClick(doubleClick);
        control.remove_DblClick(doubleClick);
        control.add_Click(click);
        control.Raise(s => { s.Click(); s.DblClick(); });
        // Only Click fires now: clicks goes from 0 to 1, while doubleClicks stays at 1 because
        // DblClick has no handler.
        Assert.Equal(1, clicks);
        Assert.Equal(1, doubleClicks);
    }

    [Fact]
    public void MSFlexGridHandlerAddedTwiceRunsTwiceUntilRemovedOnce()
    {
        FlexGridControl control = new FlexGridControl();
        MSFlexGridLib.DMSFlexGridEvents_KeyPressEventHandler next = (ref short keyAscii) => keyAscii++;
        control.add_KeyPress(next);
        control.add_KeyPress(next);
        short key = 65;
        // Both copies of the handler run on the same ref value: 65 becomes 66, then 67.
        control.Raise(s => s.KeyPress(ref key));
        Assert.Equal(67, key);
        control.remove_KeyPress(next);
        // One removal leaves one copy, so 67 becomes 68.
        control.Raise(s => s.KeyPress(ref key));
        Assert.Equal(68, key);
    }

    [Fact]
    public void AxMSFlexGridOnAFormReRaisesTheControlsEventsAsSender()
    {
        using (Form form = new Form())
        {
            AxMSFlexGrid grid = new AxMSFlexGrid();
            form.Controls.Add(grid);
            FlexGridControl control = Hosted(grid);
            object sender = null;
            // Sender must be the grid itself, not the underlying control.
            grid.ClickEvent += (s, e) => sender = s;
            grid.KeyPressEvent += (s, e) => e.keyAscii = (short)char.ToUpper((char)e.keyAscii);
            short key = (short)'q';
            // The handler uppercases in place, and the change returns through ref: 'q' becomes
            // 'Q'.
            control.Raise(sink => { sink.Click(); sink.KeyPress(ref key); });
            Assert.Same(grid, sender);
            Assert.Equal('Q', (char)key);
        }
    }

    [Fact]
    public void AxMSFlexGridWritesHandlersChangesBackAndWithoutHandlersChangesNothing()
    {
        AxMSFlexGrid grid = new AxMSFlexGrid();
        FlexGridControl control = Hosted(grid);
        IVBDataObject data = new Data(), other = new Data();
        int effect = 1;
        short button = 1, shift = 0, state = 0, cmp = 0;
        float x = 10, y = 20;
        Action<DMSFlexGridEvents> raise = s =>
        {
            s.OLEDragDrop(ref data, ref effect, ref button, ref shift, ref x, ref y);
            s.OLEDragOver(ref data, ref effect, ref button, ref shift, ref x, ref y, ref state);
            s.Compare(1, 2, ref cmp);
        };
        control.Raise(raise);
        // With no handlers, every ref value must come back unchanged.
        Assert.Equal(new object[] { data, 1, (short)1, (short)0, 10f, 20f, (short)0, (short)0 }, new object[] { data, effect, button, shift, x, y, state, cmp });
        grid.OLEDragDrop += (s, e) => { e.data = other; e.effect = 2; e.button = 2; e.shift = 1; e.x = 5; e.y = 6; };
        grid.OLEDragOver += (s, e) => { e.effect++; e.state = 3; };
        grid.Compare += (s, e) => e.cmp = (short)e.row2.CompareTo(e.row1);
        // The raise order fixes the results. DragDrop sets effect to 2, then DragOver raises it to
        // 3 and sets state to 3. Compare gives 2.CompareTo(1) = 1.
        control.Raise(raise);
        Assert.Same(other, data);
        Assert.Equal(new object[] { 3, (short)2, (short)1, 5f, 6f, (short)3, (short)1 }, new object[] { effect, button, shift, x, y, state, cmp });
    }

    [Fact]
    public void AxMSFlexGridHandlerAddedTwiceRunsTwiceAndEachRemoveDropsOne()
    {
        AxMSFlexGrid grid = new AxMSFlexGrid();
        FlexGridControl control = Hosted(grid);
        int calls = 0;
        EventHandler count = (s, e) => calls++;
        grid.DblClick += count;
        grid.DblClick += count;
        control.Raise(s => s.DblClick());
        // A handler attached twice is called twice per raise.
        Assert.Equal(2, calls);
        grid.DblClick -= count;
        control.Raise(s => s.DblClick());
        // After one removal only one copy is left, so the count goes from 2 to 3.
        Assert.Equal(3, calls);
        grid.DblClick -= count;
        control.Raise(s => s.DblClick());
        // After both removals nothing runs, so the count stays at 3.
        Assert.Equal(3, calls);
    }
}
