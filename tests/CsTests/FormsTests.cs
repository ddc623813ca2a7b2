/*
 * Shows each sample form and drives it by setting values, clicking buttons or calling protected
 * event methods. It then checks the control texts, the form opacity and the message boxes shown.
 * Each control is found by name through Find.
 */
using System.Linq;
using System.Windows.Forms;
using Xunit;

public class FormsTests
{
    /// <summary>
    /// The search includes nested containers and takes the first match. It throws if nothing
    /// matches or if the match has a different type.
    /// </summary>
    static T Find<T>(Form form, string name) where T : Control => (T)form.Controls.Find(name, true)[0];

    [Fact]
    public void ListBoxCheckedListBoxComboBox_TheThreeListsShowTheFourItems()
    {
        var form = new ListBoxCheckedListBoxComboBox.Form1();
        form.Show();
        var items = new[] { "아이템 1", "아이템 2", "아이템 3", "아이템 4" };
        Assert.Equal(items, Find<ListBox>(form, "ListBox1").Items.Cast<string>());
        Assert.Equal(items, Find<CheckedListBox>(form, "CheckedListBox1").Items.Cast<string>());
        Assert.Equal(items, Find<ComboBox>(form, "ComboBox1").Items.Cast<string>());
        form.Close();
    }

    [Fact]
    public void OXGame_ClicksMarkOThenXAndAMarkedSquareKeepsItsMarkAndTheTurn()
    {
        var form = new OXGAME.Form1();
        form.Show();
        var first = Find<Button>(form, "Button1");
        var second = Find<Button>(form, "Button5");
        Assert.Equal("", first.Text);
        // The first click on an empty square shows no message box and marks it O.
        Assert.Empty(MessageBoxes.Shown(first.PerformClick));
        Assert.Equal("O", first.Text);
        // Clicking an already marked square shows exactly one message box and keeps the O.
        Assert.Equal(new[] { "이미 OX 를 할당한 자리에 재할당할 수는 없습니다." }, MessageBoxes.Shown(first.PerformClick));
        Assert.Equal("O", first.Text);
        // The rejected click did not use up the turn, so the next square gets X and the one after
        // that gets O.
        second.PerformClick();
        Assert.Equal("X", second.Text);
        Find<Button>(form, "Button9").PerformClick();
        Assert.Equal("O", Find<Button>(form, "Button9").Text);
        form.Close();
    }

    [Fact]
    public void TrackBarAndTextBox_MovingTheBarSetsOpacityAndShowsValueOverTen()
    {
        var form = new TrackBarAndTextBox.Form1();
        form.Show();
        var bar = Find<TrackBar>(form, "TrackBar1");
        bar.Value = 7;
        // Setting Value does not raise Scroll. Calling the protected OnScroll raises it the way
        // dragging the bar would.
        typeof(TrackBar).GetMethod("OnScroll", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).Invoke(bar, new object[] { System.EventArgs.Empty });
        // At Value 7 the expected opacity is 0.7. It is compared to two decimal places, so a
        // floating-point result close to 0.7 still passes.
        Assert.Equal(0.7, form.Opacity, 2);
        Assert.Equal((0.7).ToString(), Find<TextBox>(form, "TextBox1").Text);
        form.Close();
    }
}
