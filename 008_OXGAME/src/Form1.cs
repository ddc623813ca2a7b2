/*
 * Shows a window with nine buttons in a three-by-three grid, where clicking an empty button writes
 * "O" or "X" on it in turn. The constructor subscribes the Load handler and creates cllButton,
 * then InitializeComponent builds the buttons through their properties, whose setters attach
 * Button_Click to each one. When the form loads, the nine buttons are put into cllButton in order
 * and their texts are cleared. The field blue is the only game state: it flips on each accepted
 * click and picks which mark is written.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace OXGAME
{
	public class Form1 : System.Windows.Forms.Form
	{
		
		#region " Windows Form 디자이너에서 생성한 코드 "

		public Form1()
		{
			// Load fires only once the form is shown, so the handler can be attached here, before
			// the buttons exist.
			this.Load += Form1_Load;
			// The collection must exist before Form1_Load adds the buttons to it.
			cllButton = new Microsoft.VisualBasic.Collection();
			InitializeComponent();
			
		}
		/// <summary>
		/// Holds the nine buttons in the order Button1 to Button9. It is filled once on Load and is
		/// used only to clear their text.
		/// </summary>
		public Microsoft.VisualBasic.Collection cllButton;
		#region "클래스 필드"
		private System.Windows.Forms.Button _Button9;
		private System.Windows.Forms.Button _Button1;
		private System.Windows.Forms.Button _Button8;
		private System.Windows.Forms.Button _Button2;
		private System.Windows.Forms.Button _Button3;
		private System.Windows.Forms.Button _Button4;
		private System.Windows.Forms.Button _Button7;
		private System.Windows.Forms.Button _Button5;
		private System.Windows.Forms.Button _Button6;
		/// <summary>
		/// Whose turn it is. It starts false, so the first accepted click flips it to true and
		/// writes "O". It changes only when a mark is actually placed.
		/// </summary>
		private bool blue;
		#endregion
		/// <summary>
		/// Each button property pairs a field with its Click wiring. The setter unhooks
		/// Button_Click from the old button before storing the new one, so reassigning a button
		/// leaves one subscription on the current button only. Button1 to Button8 below follow the
		/// same pattern.
		/// </summary>
		internal virtual System.Windows.Forms.Button Button9
		{
			get
			{
				return _Button9;
			}
			// Synchronized locks the form instance while the old handler is swapped for the new
			// one.
			[MethodImplAttribute(MethodImplOptions.Synchronized)]
			set
			{
                if (_Button9 != null)
                {
                    _Button9.Click -= Button_Click;
                }
				_Button9 = value;
                if (_Button9 != null)
                {
                    _Button9.Click += Button_Click;
                }
			}
		}
		internal virtual System.Windows.Forms.Button Button1
		{
			get
			{
				return _Button1;
			}
			[MethodImplAttribute(MethodImplOptions.Synchronized)]
			set
			{
                if (_Button1 != null)
                {
                    _Button1.Click -= Button_Click;
                }
				_Button1 = value;
                if (_Button1 != null)
                {
                    _Button1.Click += Button_Click;
                }
			}
		}
		internal virtual System.Windows.Forms.Button Button8
		{
			get
			{
				return _Button8;
			}
			[MethodImplAttribute(MethodImplOptions.Synchronized)]
			set
			{
                if (_Button8 != null)
                {
                    _Button8.Click -= Button_Click;
                }
				_Button8 = value;
                if (_Button8 != null)
                {
                    _Button8.Click += Button_Click;
                }
			}
		}
		internal virtual System.Windows.Forms.Button Button2
		{
			get
			{
				return _Button2;
			}
			[MethodImplAttribute(MethodImplOptions.Synchronized)]
			set
			{
                if (_Button2 != null)
                {
                    _Button2.Click -= Button_Click;
                }
				_Button2 = value;
                if (_Button2 != null)
                {
                    _Button2.Click += Button_Click;
                }
			}
		}
		internal virtual System.Windows.Forms.Button Button3
		{
			get
			{
				return _Button3;
			}
			[MethodImplAttribute(MethodImplOptions.Synchronized)]
			set
			{
                if (_Button3 != null)
                {
                    _Button3.Click -= Button_Click;
                }
				_Button3 = value;
                if (_Button3 != null)
                {
                    _Button3.Click += Button_Click;
                }
			}
		}
		internal virtual System.Windows.Forms.Button Button4
		{
			get
			{
				return _Button4;
			}
			[MethodImplAttribute(MethodImplOptions.Synchronized)]
			set
			{
                if (_Button4 != null)
                {
                    _Button4.Click -= Button_Click;
                }
				_Button4 = value;
                if (_Button4 != null)
                {
                    _Button4.Click += Button_Click;
                }
			}
		}
		internal virtual System.Windows.Forms.Button Button7
		{
			get
			{
				return _Button7;
			}
			[MethodImplAttribute(MethodImplOptions.Synchronized)]
			set
			{
                if (_Button7 != null)
                {
                    _Button7.Click -= Button_Click;
                }
				_Button7 = value;
                if (_Button7 != null)
                {
                    _Button7.Click += Button_Click;
                }
			}
		}
		internal virtual System.Windows.Forms.Button Button5
		{
			get
			{
				return _Button5;
			}
			[MethodImplAttribute(MethodImplOptions.Synchronized)]
			set
			{
                if (_Button5 != null)
                {
                    _Button5.Click -= Button_Click;
                }
				_Button5 = value;
                if (_Button5 != null)
                {
                    _Button5.Click += Button_Click;
                }
			}
		}
		internal virtual System.Windows.Forms.Button Button6
		{
			get
			{
				return _Button6;
			}
			[MethodImplAttribute(MethodImplOptions.Synchronized)]
			set
			{
                if (_Button6 != null)
                {
                    _Button6.Click -= Button_Click;
                }
				_Button6 = value;
                if (_Button6 != null)
                {
                    _Button6.Click += Button_Click;
                }
			}
		}
		
		//UserControl은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
		protected override void Dispose(bool disposing)
		{
			// Child components are released only on an explicit dispose, not when called with
			// false.
			if (disposing) {
				if  (!(components == null)) {
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}
		
		//Windows Form 디자이너에 의해 필요합니다.
		private System.ComponentModel.IContainer components;
		
		// 참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
		// Windows Form 디자이너를 사용하여 수정하십시오.  
		// 코드 편집기를 사용하여 수정하지 마십시오.
		[System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent ()
		{
			// Assigning through the properties rather than the fields is what hooks Button_Click
			// onto every button.
			this.Button1 = new System.Windows.Forms.Button ();
			this.Button2 = new System.Windows.Forms.Button ();
			this.Button3 = new System.Windows.Forms.Button ();
			this.Button4 = new System.Windows.Forms.Button ();
			this.Button5 = new System.Windows.Forms.Button ();
			this.Button6 = new System.Windows.Forms.Button ();
			this.Button7 = new System.Windows.Forms.Button ();
			this.Button8 = new System.Windows.Forms.Button ();
			this.Button9 = new System.Windows.Forms.Button ();
			this.SuspendLayout ();
			// Columns sit at x = 16, 88 and 160, and rows at y = 16, 40 and 64. Button1 to Button3
			// fill the left column top to bottom, Button4 to Button6 the middle, and Button7 to
			// Button9 the right. The "ButtonN" captions are replaced with empty text on Load.
			this.Button1.Location = new System.Drawing.Point (16, 16);
			this.Button1.Name = "Button1";
			this.Button1.TabIndex = 0;
			this.Button1.Text = "Button1";
			this.Button2.Location = new System.Drawing.Point (16, 40);
			this.Button2.Name = "Button2";
			this.Button2.TabIndex = 1;
			this.Button2.Text = "Button2";
			this.Button3.Location = new System.Drawing.Point (16, 64);
			this.Button3.Name = "Button3";
			this.Button3.TabIndex = 2;
			this.Button3.Text = "Button3";
			this.Button4.Location = new System.Drawing.Point (88, 16);
			this.Button4.Name = "Button4";
			this.Button4.TabIndex = 3;
			this.Button4.Text = "Button4";
			this.Button5.Location = new System.Drawing.Point (88, 40);
			this.Button5.Name = "Button5";
			this.Button5.TabIndex = 4;
			this.Button5.Text = "Button5";
			this.Button6.Location = new System.Drawing.Point (88, 64);
			this.Button6.Name = "Button6";
			this.Button6.TabIndex = 5;
			this.Button6.Text = "Button6";
			this.Button7.Location = new System.Drawing.Point (160, 16);
			this.Button7.Name = "Button7";
			this.Button7.TabIndex = 6;
			this.Button7.Text = "Button7";
			this.Button8.Location = new System.Drawing.Point (160, 40);
			this.Button8.Name = "Button8";
			this.Button8.TabIndex = 7;
			this.Button8.Text = "Button8";
			this.Button9.Location = new System.Drawing.Point (160, 64);
			this.Button9.Name = "Button9";
			this.Button9.TabIndex = 8;
			this.Button9.Text = "Button9";
			this.AutoScaleBaseSize = new System.Drawing.Size (6, 14);
			this.ClientSize = new System.Drawing.Size (256, 102);
			// The reverse order here only affects z-order. Tab order still follows TabIndex 0 to
			// 8.
			this.Controls.AddRange (new System.Windows.Forms.Control[] {this.Button9, this.Button8, this.Button7, this.Button6, this.Button5, this.Button4, this.Button3, this.Button2, this.Button1});
			this.Name = "Form1";
			this.Text = "Form1";
			this.ResumeLayout (false);
		}
		#endregion
		
		/// <summary>
		/// Windows Forms needs a single-threaded apartment on the UI thread.
		/// </summary>
		[STAThread()]
		public static void Main ()
		{
			Application.Run (new Form1 ());
		}
		
		private void Button_Click(object sender, System.EventArgs e)
		{
			// The sender is whichever grid button was clicked. Only Text is needed, so a Control
			// cast is enough.
			Control button = (Control)sender;
			
			// A cell counts as taken only if its text is exactly "O" or "X". After Load every cell
			// is empty, so all nine are open.
			if (button.Text == "O" || button.Text == "X") {
				// The message says a cell that already holds O or X cannot be reassigned.
				// Returning before the toggle keeps the same player's turn.
				MessageBox.Show("이미 OX 를 할당한 자리에 재할당할 수는 없습니다.");
				return;
			}
			
			// The flip happens before writing. From false it becomes true and writes "O", and the
			// next accepted click turns it false and writes "X".
			blue = !blue;
			
			if (blue) {
				button.Text = "O";
			} else {
				button.Text = "X";
			}
			
		}
		
		private void Form1_Load(System.Object sender, System.EventArgs e)
		{
			// Adding in order Button1 to Button9 makes the collection follow the grid column by
			// column.
			cllButton.Add(Button1);
			cllButton.Add(Button2);
			cllButton.Add(Button3);
			cllButton.Add(Button4);
			cllButton.Add(Button5);
			cllButton.Add(Button6);
			cllButton.Add(Button7);
			cllButton.Add(Button8);
			cllButton.Add(Button9);
			// This must run after the collection is filled, or there would be nothing to clear.
			initControl();
			
		}
		
		// 버튼 내용 없애기
		private void initControl()
		{
			
			// Items come out as object and are cast to Control to blank their text. This does not
			// reset blue, so calling it again would keep the current turn.
			foreach (object btn in cllButton) {
				
				((Control)btn).Text = "";
				
			}
			
		}
		
	}
	
}
