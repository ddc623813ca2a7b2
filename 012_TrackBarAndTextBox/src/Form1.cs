/*
 * Fades the form with a track bar: each scroll divides the bar's value by ten, applies it as
 * Opacity and shows it in the text box. The Scroll handler is attached in the TrackBar1 setter, so
 * the bar must be assigned through that property, as InitializeComponent does.
 */
using System;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace TrackBarAndTextBox {
  public partial class Form1 : Form {
    public static void Main() {
      Application.Run( new Form1() );
    }
    private System.ComponentModel.IContainer components;
    private TextBox _TextBox1;
    private TrackBar _TrackBar1;
    internal virtual TextBox TextBox1 {
      [MethodImpl( MethodImplOptions.Synchronized )]
      set {
        _TextBox1 = value;
      }
      get {
        return _TextBox1;
      }
    }

    internal virtual TrackBar TrackBar1 {
      get {
        return _TrackBar1;
      }
      [MethodImpl( MethodImplOptions.Synchronized )]
      set {
        // Detaching from the old bar first means replacing the bar never leaves the handler on the
        // previous control.
        if ( _TrackBar1 != null ) {
          _TrackBar1.Scroll -= TrackBar1_Scroll;
        }
        _TrackBar1 = value;
        if ( _TrackBar1 != null ) {
          _TrackBar1.Scroll += TrackBar1_Scroll;
        }
      }
    }
    public Form1() {
      InitializeComponent();
    }
    protected override void Dispose( bool disposing ) {
      if ( disposing )
        if ( components != null )
          components.Dispose();
      base.Dispose( disposing );
    }
    void InitializeComponent() {
      TrackBar1 = new TrackBar();
      TextBox1 = new TextBox();
      (( System.ComponentModel.ISupportInitialize )TrackBar1).BeginInit();
      SuspendLayout();
      TrackBar1.Location = new Point( 8, 40 );
      TrackBar1.Name = "TrackBar1";
      TrackBar1.Size = new Size( 344, 45 );
      TrackBar1.TabIndex = 0;
      TrackBar1.Value = 10;
      TextBox1.Location = new Point( 8, 16 );
      TextBox1.Name = "TextBox1";
      TextBox1.TabIndex = 1;
      TextBox1.Text = "TextBox1";
      AutoScaleBaseSize = new Size( 6, 14 );
      ClientSize = new Size( 360, 94 );
      Controls.AddRange( new Control[] { TextBox1, TrackBar1 } );
      Name = "Form1";
      Text = "Form1";
      (( System.ComponentModel.ISupportInitialize )TrackBar1).EndInit();
      ResumeLayout( false );
    }
    void TrackBar1_Scroll( object sender, EventArgs e ) {
      // Dividing by the double 10d avoids integer division, so with the default 0–10 range a value
      // of 4 gives 0.4 instead of 0.
      Opacity = TrackBar1.Value / 10d;
      TextBox1.Text = ( TrackBar1.Value / 10d ).ToString();
    }
  }
}
