/*
 * A Windows Forms window that places a checked list box, a list box and a combo box side by side,
 * then fills each with the same four text items when the form loads. Main starts the message loop
 * on a new instance. The constructor wires Load before InitializeComponent builds the controls;
 * Load fires later, when the form is first shown, so the handler finds them all created.
 */
namespace ListBoxCheckedListBoxComboBox {
	 public partial class Form1 : System.Windows.Forms.Form {
		 public  static void Main() {
			System.Windows.Forms.Application.Run(new ListBoxCheckedListBoxComboBox.Form1());
		}
		private System.ComponentModel.IContainer components;
		private System.Windows.Forms.ListBox _ListBox1;
		private System.Windows.Forms.ComboBox _ComboBox1;
		private System.Windows.Forms.CheckedListBox _CheckedListBox1;
		internal virtual  System.Windows.Forms.ListBox ListBox1 {
			get {
				return _ListBox1;
			}
			// MethodImplOptions.Synchronized locks on the instance, so concurrent assignments to
			// ListBox1 run one at a time.
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set {
				_ListBox1 = value;
			}
		}
		internal virtual  System.Windows.Forms.ComboBox ComboBox1 {
			get {
				return _ComboBox1;
			}
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set {
				_ComboBox1 = value;
			}
		}
		internal virtual  System.Windows.Forms.CheckedListBox CheckedListBox1 {
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set {
				_CheckedListBox1 = value;
			}
			get {
				return _CheckedListBox1;
			}
		}
		 public Form1() {
			this.Load += new System.EventHandler(this.Form1_Load);
			this.InitializeComponent();
		}
		/// <summary>
		/// Child components are released only on explicit disposal (disposing true), not on the
		/// finalizer path.
		/// </summary>
		protected override void Dispose(bool disposing) {
			if (disposing) {
				if ((this.components != null)) {
					this.components.Dispose();
				}
			}
			base.Dispose(disposing);
		}
		/// <summary>
		/// SuspendLayout batches the property changes below; ResumeLayout(false) ends the batch
		/// without forcing an immediate layout pass.
		/// </summary>
		private void InitializeComponent() {
			this.CheckedListBox1 = new System.Windows.Forms.CheckedListBox();
			this.ListBox1 = new System.Windows.Forms.ListBox();
			this.ComboBox1 = new System.Windows.Forms.ComboBox();
			this.SuspendLayout();
			this.CheckedListBox1.Location = new System.Drawing.Point(8, 8);
			this.CheckedListBox1.Name = "CheckedListBox1";
			this.CheckedListBox1.Size = new System.Drawing.Size(120, 116);
			this.CheckedListBox1.TabIndex = 0;
			this.ListBox1.ItemHeight = 12;
			this.ListBox1.Location = new System.Drawing.Point(152, 40);
			this.ListBox1.Name = "ListBox1";
			this.ListBox1.Size = new System.Drawing.Size(120, 88);
			this.ListBox1.TabIndex = 1;
			this.ComboBox1.Location = new System.Drawing.Point(152, 8);
			this.ComboBox1.Name = "ComboBox1";
			this.ComboBox1.Size = new System.Drawing.Size(121, 20);
			this.ComboBox1.TabIndex = 2;
			this.ComboBox1.Text = "ComboBox1";
			this.AutoScaleBaseSize = new System.Drawing.Size(6, 14);
			this.ClientSize = new System.Drawing.Size(292, 142);
			this.Controls.AddRange(new System.Windows.Forms.Control[] {
					this.ComboBox1,
					this.ListBox1,
					this.CheckedListBox1});
			this.Name = "Form1";
			this.Text = "Form1";
			this.ResumeLayout(false);
		}
		/// <summary>
		/// Items are appended, not replaced, so a second Load would list each entry twice; the
		/// combo box keeps showing "ComboBox1" until an item is picked.
		/// </summary>
		private void Form1_Load(object sender, System.EventArgs e) {
			this.ListBox1.Items.Add("아이템 1");
			this.ListBox1.Items.Add("아이템 2");
			this.ListBox1.Items.Add("아이템 3");
			this.ListBox1.Items.Add("아이템 4");
			this.CheckedListBox1.Items.Add("아이템 1");
			this.CheckedListBox1.Items.Add("아이템 2");
			this.CheckedListBox1.Items.Add("아이템 3");
			this.CheckedListBox1.Items.Add("아이템 4");
			this.ComboBox1.Items.Add("아이템 1");
			this.ComboBox1.Items.Add("아이템 2");
			this.ComboBox1.Items.Add("아이템 3");
			this.ComboBox1.Items.Add("아이템 4");
		}
	}
}
