/*
 * Hosts the flex grid ActiveX control as a Windows Forms control by deriving from AxHost. Nearly
 * every property and method forwards straight to the COM interface in ocx, which AttachInterfaces
 * obtains from GetOcx; until then, any member that reads ocx without a check would throw
 * NullReferenceException. Six overridden Control properties (Text, BackColor, ForeColor, Font,
 * Enabled, RightToLeft) also keep the AxHost base value, so they can be read and written before
 * the control is attached. Events flow the other way: CreateSink connects an
 * AxMSFlexGridEventMulticaster, given this instance, to the control's DMSFlexGridEvents connection
 * point. The internal RaiseOn methods invoke the delegate fields that the public event accessors
 * fill. Colors, fonts and pictures pass through AxHost's conversion helpers on the way in and out.
 */
using AxMSFlexGridLib;
using MSFlexGridLib;
using stdole;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using Font = System.Drawing.Font;

namespace AxMSFlexGridLib
{
	/// <summary>
	/// AxHost uses the CLSID in ClsidAttribute to create the COM control. The constructor passes
	/// the same GUID string to the base class, so the two must stay identical. Text is marked as
	/// the default property for the designer.
	/// </summary>
	[DefaultProperty("Text")]
	[DesignTimeVisible(true)]
	[AxHost.ClsidAttribute("{6262d3a0-531b-11cf-91f6-c2863c385e30}")]
	public class AxMSFlexGrid : AxHost
	{
		/// <summary>
		/// Interface pointer to the hosted control, assigned only in AttachInterfaces. The plain
		/// forwarding members below dereference it without checking. Only the six overridden
		/// Control properties and their setters test it for null first.
		/// </summary>
		private IMSFlexGrid ocx;

		/// <summary>
		/// Sink object built in CreateSink. Keeping it in a field holds a reference to it for as
		/// long as this host lives.
		/// </summary>
		private AxMSFlexGridEventMulticaster eventMulticaster;

		/// <summary>
		/// Connection to the control's event interface, kept so DetachSink can call Disconnect. It
		/// stays null if CreateSink failed before or during the connection.
		/// </summary>
		private ConnectionPointCookie cookie;

		/// <summary>
		/// Each eventMulticaster_ field holds the combined handlers for one public event. Only that
		/// event's add and remove accessors write it, and only the matching RaiseOn method reads
		/// it. A null value means nobody is subscribed.
		/// </summary>
		private DMSFlexGridEvents_OLEDragDropEventHandler eventMulticaster_OLEDragDrop;

		private DMSFlexGridEvents_OLEDragOverEventHandler eventMulticaster_OLEDragOver;

		private DMSFlexGridEvents_OLECompleteDragEventHandler eventMulticaster_OLECompleteDrag;

		private DMSFlexGridEvents_OLESetDataEventHandler eventMulticaster_OLESetData;

		private DMSFlexGridEvents_OLEGiveFeedbackEventHandler eventMulticaster_OLEGiveFeedback;

		private DMSFlexGridEvents_OLEStartDragEventHandler eventMulticaster_OLEStartDrag;

		private DMSFlexGridEvents_CompareEventHandler eventMulticaster_Compare;

		/// <summary>
		/// Scroll, LeaveCell, EnterCell, RowColChange, SelChange, DblClick and ClickEvent use the
		/// standard EventHandler. Their subscribers receive plain EventArgs rather than a
		/// grid-specific event object.
		/// </summary>
		private EventHandler eventMulticaster_Scroll;

		private EventHandler eventMulticaster_LeaveCell;

		private EventHandler eventMulticaster_EnterCell;

		private EventHandler eventMulticaster_RowColChange;

		private EventHandler eventMulticaster_SelChange;

		/// <summary>
		/// The mouse and key events carry an Event suffix, so they are separate from the MouseUp,
		/// MouseMove, MouseDown, KeyUp, KeyPress and KeyDown events that Control already declares.
		/// Subscribing to the inherited ones does not attach to these.
		/// </summary>
		private DMSFlexGridEvents_MouseUpEventHandler eventMulticaster_MouseUpEvent;

		private DMSFlexGridEvents_MouseMoveEventHandler eventMulticaster_MouseMoveEvent;

		private DMSFlexGridEvents_MouseDownEventHandler eventMulticaster_MouseDownEvent;

		private DMSFlexGridEvents_KeyUpEventHandler eventMulticaster_KeyUpEvent;

		private DMSFlexGridEvents_KeyPressEventHandler eventMulticaster_KeyPressEvent;

		private EventHandler eventMulticaster_DblClick;

		private DMSFlexGridEvents_KeyDownEventHandler eventMulticaster_KeyDownEvent;

		private EventHandler eventMulticaster_ClickEvent;

		/// <summary>
		/// Only hands the CLSID to AxHost, which creates the COM object later. Nothing else is set
		/// up here, so ocx is still null when the constructor returns.
		/// </summary>
		public AxMSFlexGrid() : base("6262d3a0-531b-11cf-91f6-c2863c385e30")
		{
		}

		/// <summary>
		/// DesignerSerializationVisibility.Hidden keeps the designer from writing this value into
		/// generated form code. Like most members here, it forwards to ocx with no null check.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(4)]
		public virtual int Rows
		{
			get
			{
				return ocx.Rows;
			}
			set
			{
				ocx.Rows = value;
			}
		}

		[DispIdAttribute(5)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int Cols
		{
			get
			{
				return ocx.Cols;
			}
			set
			{
				ocx.Cols = value;
			}
		}

		[DispIdAttribute(6)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int FixedRows
		{
			get
			{
				return ocx.FixedRows;
			}
			set
			{
				ocx.FixedRows = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(7)]
		public virtual int FixedCols
		{
			get
			{
				return ocx.FixedCols;
			}
			set
			{
				ocx.FixedCols = value;
			}
		}

		/// <summary>
		/// Read-only: the COM interface is only read, and no setter is exposed.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(1)]
		public virtual short Version
		{
			get
			{
				return ocx.Version;
			}
		}

		[DispIdAttribute(2)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string FormatString
		{
			get
			{
				return ocx.FormatString;
			}
			set
			{
				ocx.FormatString = value;
			}
		}

		/// <summary>
		/// Browsable(false) hides TopRow from the property grid. It stays fully readable and
		/// writable in code through ocx.
		/// </summary>
		[DispIdAttribute(8)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public virtual int TopRow
		{
			get
			{
				return ocx.TopRow;
			}
			set
			{
				ocx.TopRow = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		[DispIdAttribute(9)]
		public virtual int LeftCol
		{
			get
			{
				return ocx.LeftCol;
			}
			set
			{
				ocx.LeftCol = value;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(10)]
		public virtual int Row
		{
			get
			{
				return ocx.Row;
			}
			set
			{
				ocx.Row = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(11)]
		[Browsable(false)]
		public virtual int Col
		{
			get
			{
				return ocx.Col;
			}
			set
			{
				ocx.Col = value;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(12)]
		public virtual int RowSel
		{
			get
			{
				return ocx.RowSel;
			}
			set
			{
				ocx.RowSel = value;
			}
		}

		[DispIdAttribute(13)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public virtual int ColSel
		{
			get
			{
				return ocx.ColSel;
			}
			set
			{
				ocx.ColSel = value;
			}
		}

		/// <summary>
		/// The getter asks the control only when ocx is attached and AxHost's PropsValid reports
		/// its properties usable. Otherwise it falls back to the value stored in the base class.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(0)]
		public override string Text
		{
			get
			{
				if (ocx != null && PropsValid())
				{
					return ocx.Text;
				}
				else
				{
					return base.Text;
				}
			}
			set
			{
				// The base value is written first and unconditionally. A Text set before the
				// control is attached is therefore still returned by the getter's fallback branch.
				base.Text = value;
				if (ocx != null)
				{
					ocx.Text = value;
				}
			}
		}

		/// <summary>
		/// ComAliasName marks the COM side as a 32-bit OLE color, not a System.Drawing.Color.
		/// GetColorFromOleColor and GetOleColorFromColor convert between them. In OLE order red
		/// sits in the low byte, so Color.Red becomes 0x000000FF.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[BrowsableAttribute(true)]
		[DispIdAttribute(-501)]
		[ComAliasName("System.UInt32")]
		public override Color BackColor
		{
			get
			{
				if (ocx != null && PropsValid())
				{
					return GetColorFromOleColor(ocx.BackColor);
				}
				else
				{
					return base.BackColor;
				}
			}
			set
			{
				// The base color is stored even when ocx is null. The getter's fallback then
				// returns it until the control is available.
				base.BackColor = value;
				if (ocx != null)
				{
					ocx.BackColor = GetOleColorFromColor(value);
				}
			}
		}

		[BrowsableAttribute(true)]
		[DispIdAttribute(-513)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[ComAliasName("System.UInt32")]
		public override Color ForeColor
		{
			get
			{
				if (ocx != null && PropsValid())
				{
					return GetColorFromOleColor(ocx.ForeColor);
				}
				else
				{
					return base.ForeColor;
				}
			}
			set
			{
				base.ForeColor = value;
				if (ocx != null)
				{
					ocx.ForeColor = GetOleColorFromColor(value);
				}
			}
		}

		/// <summary>
		/// Unlike BackColor, BackColorFixed has no base fallback or null check. Reading or writing
		/// it before AttachInterfaces has set ocx throws.
		/// </summary>
		[DispIdAttribute(14)]
		[ComAliasName("System.UInt32")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual Color BackColorFixed
		{
			get
			{
				return GetColorFromOleColor(ocx.BackColorFixed);
			}
			set
			{
				ocx.BackColorFixed = GetOleColorFromColor(value);
			}
		}

		[DispIdAttribute(15)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[ComAliasName("System.UInt32")]
		public virtual Color ForeColorFixed
		{
			get
			{
				return GetColorFromOleColor(ocx.ForeColorFixed);
			}
			set
			{
				ocx.ForeColorFixed = GetOleColorFromColor(value);
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[ComAliasName("System.UInt32")]
		[DispIdAttribute(16)]
		public virtual Color BackColorSel
		{
			get
			{
				return GetColorFromOleColor(ocx.BackColorSel);
			}
			set
			{
				ocx.BackColorSel = GetOleColorFromColor(value);
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(17)]
		[ComAliasName("System.UInt32")]
		public virtual Color ForeColorSel
		{
			get
			{
				return GetColorFromOleColor(ocx.ForeColorSel);
			}
			set
			{
				ocx.ForeColorSel = GetOleColorFromColor(value);
			}
		}

		[DispIdAttribute(18)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[ComAliasName("System.UInt32")]
		public virtual Color BackColorBkg
		{
			get
			{
				return GetColorFromOleColor(ocx.BackColorBkg);
			}
			set
			{
				ocx.BackColorBkg = GetOleColorFromColor(value);
			}
		}

		[DispIdAttribute(19)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool WordWrap
		{
			get
			{
				return ocx.WordWrap;
			}
			set
			{
				ocx.WordWrap = value;
			}
		}

		/// <summary>
		/// Bindable and browsable, with the same fallback pattern as Text. Conversion goes through
		/// AxHost's IFont helpers in both directions.
		/// </summary>
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[BindableAttribute(BindableSupport.Yes)]
		[ComAliasName("stdole.IFontDisp")]
		[DispIdAttribute(-512)]
		public override Font Font
		{
			get
			{
				if (ocx != null && PropsValid())
				{
					return GetFontFromIFont(ocx.Font);
				}
				else
				{
					return base.Font;
				}
			}
			set
			{
				base.Font = value;
				if (ocx != null)
				{
					// GetIFontFromFont yields an IFont. The cast to IFontDisp is needed because
					// the control's Font property is typed as the dispatch interface.
					ocx.Font = (IFontDisp)GetIFontFromFont(value);
				}
			}
		}

		/// <summary>
		/// A float passed straight to the control. Unlike Font, it keeps no base value and has no
		/// null check.
		/// </summary>
		[DispIdAttribute(84)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual float FontWidth
		{
			get
			{
				return ocx.FontWidth;
			}
			set
			{
				ocx.FontWidth = value;
			}
		}

		/// <summary>
		/// The Cell font properties are hidden from the property grid and not serialized. Each read
		/// or write goes directly to ocx.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(77)]
		public virtual string CellFontName
		{
			get
			{
				return ocx.CellFontName;
			}
			set
			{
				ocx.CellFontName = value;
			}
		}

		[BrowsableAttribute(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(78)]
		public virtual float CellFontSize
		{
			get
			{
				return ocx.CellFontSize;
			}
			set
			{
				ocx.CellFontSize = value;
			}
		}

		[DispIdAttribute(79)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool CellFontBold
		{
			get
			{
				return ocx.CellFontBold;
			}
			set
			{
				ocx.CellFontBold = value;
			}
		}

		[DispIdAttribute(80)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public virtual bool CellFontItalic
		{
			get
			{
				return ocx.CellFontItalic;
			}
			set
			{
				ocx.CellFontItalic = value;
			}
		}

		[DispIdAttribute(81)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool CellFontUnderline
		{
			get
			{
				return ocx.CellFontUnderline;
			}
			set
			{
				ocx.CellFontUnderline = value;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(82)]
		public virtual bool CellFontStrikeThrough
		{
			get
			{
				return ocx.CellFontStrikeThrough;
			}
			set
			{
				ocx.CellFontStrikeThrough = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		[DispIdAttribute(83)]
		public virtual float CellFontWidth
		{
			get
			{
				return ocx.CellFontWidth;
			}
			set
			{
				ocx.CellFontWidth = value;
			}
		}

		/// <summary>
		/// TextStyleSettings values from the interop library are forwarded unchanged; nothing here
		/// validates the range.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(20)]
		public virtual MSFlexGridLib.TextStyleSettings TextStyle
		{
			get
			{
				return ocx.TextStyle;
			}
			set
			{
				ocx.TextStyle = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(21)]
		public virtual MSFlexGridLib.TextStyleSettings TextStyleFixed
		{
			get
			{
				return ocx.TextStyleFixed;
			}
			set
			{
				ocx.TextStyleFixed = value;
			}
		}

		[DispIdAttribute(22)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool ScrollTrack
		{
			get
			{
				return ocx.ScrollTrack;
			}
			set
			{
				ocx.ScrollTrack = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(23)]
		public virtual MSFlexGridLib.FocusRectSettings FocusRect
		{
			get
			{
				return ocx.FocusRect;
			}
			set
			{
				ocx.FocusRect = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(24)]
		public virtual MSFlexGridLib.HighLightSettings HighLight
		{
			get
			{
				return ocx.HighLight;
			}
			set
			{
				ocx.HighLight = value;
			}
		}

		/// <summary>
		/// Plain bool forward. The value lives only in the control, so nothing here caches or
		/// restores it.
		/// </summary>
		[DispIdAttribute(25)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool Redraw
		{
			get
			{
				return ocx.Redraw;
			}
			set
			{
				ocx.Redraw = value;
			}
		}

		[DispIdAttribute(26)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual MSFlexGridLib.ScrollBarsSettings ScrollBars
		{
			get
			{
				return ocx.ScrollBars;
			}
			set
			{
				ocx.ScrollBars = value;
			}
		}

		/// <summary>
		/// MouseRow, MouseCol and the Cell position and size properties are get-only. Their values
		/// come from the control at the moment of the call.
		/// </summary>
		[DispIdAttribute(27)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int MouseRow
		{
			get
			{
				return ocx.MouseRow;
			}
		}

		[DispIdAttribute(28)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int MouseCol
		{
			get
			{
				return ocx.MouseCol;
			}
		}

		[DispIdAttribute(29)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int CellLeft
		{
			get
			{
				return ocx.CellLeft;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(30)]
		public virtual int CellTop
		{
			get
			{
				return ocx.CellTop;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(31)]
		public virtual int CellWidth
		{
			get
			{
				return ocx.CellWidth;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(32)]
		public virtual int CellHeight
		{
			get
			{
				return ocx.CellHeight;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(33)]
		public virtual int RowHeightMin
		{
			get
			{
				return ocx.RowHeightMin;
			}
			set
			{
				ocx.RowHeightMin = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(-511)]
		public virtual MSFlexGridLib.FillStyleSettings FillStyle
		{
			get
			{
				return ocx.FillStyle;
			}
			set
			{
				ocx.FillStyle = value;
			}
		}

		[DispIdAttribute(34)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual MSFlexGridLib.GridLineSettings GridLines
		{
			get
			{
				return ocx.GridLines;
			}
			set
			{
				ocx.GridLines = value;
			}
		}

		[DispIdAttribute(35)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual MSFlexGridLib.GridLineSettings GridLinesFixed
		{
			get
			{
				return ocx.GridLinesFixed;
			}
			set
			{
				ocx.GridLinesFixed = value;
			}
		}

		/// <summary>
		/// Goes through the same OLE color conversion as BackColor, but straight to ocx with no
		/// fallback.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(36)]
		[ComAliasName("System.UInt32")]
		public virtual Color GridColor
		{
			get
			{
				return GetColorFromOleColor(ocx.GridColor);
			}
			set
			{
				ocx.GridColor = GetOleColorFromColor(value);
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(37)]
		[ComAliasName("System.UInt32")]
		public virtual Color GridColorFixed
		{
			get
			{
				return GetColorFromOleColor(ocx.GridColorFixed);
			}
			set
			{
				ocx.GridColorFixed = GetOleColorFromColor(value);
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[ComAliasName("System.UInt32")]
		[Browsable(false)]
		[DispIdAttribute(38)]
		public virtual Color CellBackColor
		{
			get
			{
				return GetColorFromOleColor(ocx.CellBackColor);
			}
			set
			{
				ocx.CellBackColor = GetOleColorFromColor(value);
			}
		}

		[ComAliasName("System.UInt32")]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(39)]
		public virtual Color CellForeColor
		{
			get
			{
				return GetColorFromOleColor(ocx.CellForeColor);
			}
			set
			{
				ocx.CellForeColor = GetOleColorFromColor(value);
			}
		}

		/// <summary>
		/// The alignment is a raw short passed through unchanged. Its meaning is decided entirely
		/// by the control.
		/// </summary>
		[Browsable(false)]
		[DispIdAttribute(40)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual short CellAlignment
		{
			get
			{
				return ocx.CellAlignment;
			}
			set
			{
				ocx.CellAlignment = value;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(41)]
		public virtual MSFlexGridLib.TextStyleSettings CellTextStyle
		{
			get
			{
				return ocx.CellTextStyle;
			}
			set
			{
				ocx.CellTextStyle = value;
			}
		}

		[DispIdAttribute(43)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual short CellPictureAlignment
		{
			get
			{
				return ocx.CellPictureAlignment;
			}
			set
			{
				ocx.CellPictureAlignment = value;
			}
		}

		/// <summary>
		/// Clip is a string read from and written to the control as is. This class does no parsing
		/// or formatting of it.
		/// </summary>
		[DispIdAttribute(45)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string Clip
		{
			get
			{
				return ocx.Clip;
			}
			set
			{
				ocx.Clip = value;
			}
		}

		/// <summary>
		/// Write-only: the wrapper exposes no getter, so the value can't be read back from C#. Each
		/// assignment is sent to the control immediately.
		/// </summary>
		[DispIdAttribute(46)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual short Sort
		{
			set
			{
				ocx.Sort = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(47)]
		public virtual MSFlexGridLib.SelectionModeSettings SelectionMode
		{
			get
			{
				return ocx.SelectionMode;
			}
			set
			{
				ocx.SelectionMode = value;
			}
		}

		[DispIdAttribute(48)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual MSFlexGridLib.MergeCellsSettings MergeCells
		{
			get
			{
				return ocx.MergeCells;
			}
			set
			{
				ocx.MergeCells = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(51)]
		public virtual bool AllowBigSelection
		{
			get
			{
				return ocx.AllowBigSelection;
			}
			set
			{
				ocx.AllowBigSelection = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(52)]
		public virtual MSFlexGridLib.AllowUserResizeSettings AllowUserResizing
		{
			get
			{
				return ocx.AllowUserResizing;
			}
			set
			{
				ocx.AllowUserResizing = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(-504)]
		public virtual MSFlexGridLib.BorderStyleSettings BorderStyle
		{
			get
			{
				return ocx.BorderStyle;
			}
			set
			{
				ocx.BorderStyle = value;
			}
		}

		/// <summary>
		/// Returns the window handle reported by the control itself, typed int as the COM interface
		/// declares. It is a separate property from AxHost's own Handle.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[ComAliasName("System.Int32")]
		[DispIdAttribute(-515)]
		[Browsable(false)]
		public virtual int hWnd
		{
			get
			{
				return ocx.hWnd;
			}
		}

		/// <summary>
		/// Same pattern as Text. The getter uses the control's value when it is attached and valid.
		/// The setter always updates the base before forwarding.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(-514)]
		[Browsable(true)]
		[BindableAttribute(BindableSupport.Yes)]
		public override bool Enabled
		{
			get
			{
				if (ocx != null && PropsValid())
				{
					return ocx.Enabled;
				}
				else
				{
					return base.Enabled;
				}
			}
			set
			{
				base.Enabled = value;
				if (ocx != null)
				{
					ocx.Enabled = value;
				}
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(-520)]
		public virtual MSFlexGridLib.AppearanceSettings Appearance
		{
			get
			{
				return ocx.Appearance;
			}
			set
			{
				ocx.Appearance = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(53)]
		public virtual MSFlexGridLib.MousePointerSettings MousePointer
		{
			get
			{
				return ocx.MousePointer;
			}
			set
			{
				ocx.MousePointer = value;
			}
		}

		/// <summary>
		/// The setter converts an Image to an IPicture through AxHost's helper and casts it to
		/// IPictureDisp for the interface. The getter converts the other way.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(54)]
		[ComAliasName("stdole.IPictureDisp")]
		public virtual Image MouseIcon
		{
			set
			{
				ocx.MouseIcon = (IPictureDisp)GetIPictureFromPicture(value);
			}
			get
			{
				return GetPictureFromIPicture(ocx.MouseIcon);
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(50)]
		public virtual MSFlexGridLib.PictureTypeSettings PictureType
		{
			get
			{
				return ocx.PictureType;
			}
			set
			{
				ocx.PictureType = value;
			}
		}

		/// <summary>
		/// Read-only. The control's IPictureDisp is turned into an Image on each read, so repeated
		/// reads go through the conversion every time.
		/// </summary>
		[ComAliasName("stdole.IPictureDisp")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(49)]
		public virtual Image Picture
		{
			get
			{
				return GetPictureFromIPicture(ocx.Picture);
			}
		}

		[ComAliasName("stdole.IPictureDisp")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(42)]
		public virtual Image CellPicture
		{
			get
			{
				return GetPictureFromIPicture(ocx.CellPicture);
			}
			set
			{
				ocx.CellPicture = (IPictureDisp)GetIPictureFromPicture(value);
			}
		}

		/// <summary>
		/// Bindable but hidden from the property grid. The IRowCursor is stored and returned by the
		/// control without any wrapping.
		/// </summary>
		[BrowsableAttribute(false)]
		[BindableAttribute(BindableSupport.Yes)]
		[DispIdAttribute(76)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual IRowCursor DataSource
		{
			set
			{
				ocx.DataSource = value;
			}
			get
			{
				return ocx.DataSource;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(89)]
		public virtual short GridLineWidth
		{
			get
			{
				return ocx.GridLineWidth;
			}
			set
			{
				ocx.GridLineWidth = value;
			}
		}

		[BrowsableAttribute(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(91)]
		public virtual string FontName
		{
			get
			{
				return ocx.FontName;
			}
			set
			{
				ocx.FontName = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(92)]
		[Browsable(false)]
		public virtual float FontSize
		{
			get
			{
				return ocx.FontSize;
			}
			set
			{
				ocx.FontSize = value;
			}
		}

		[DispIdAttribute(93)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool FontBold
		{
			get
			{
				return ocx.FontBold;
			}
			set
			{
				ocx.FontBold = value;
			}
		}

		[DispIdAttribute(94)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public virtual bool FontItalic
		{
			get
			{
				return ocx.FontItalic;
			}
			set
			{
				ocx.FontItalic = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		[DispIdAttribute(95)]
		public virtual bool FontStrikethru
		{
			get
			{
				return ocx.FontStrikethru;
			}
			set
			{
				ocx.FontStrikethru = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		[DispIdAttribute(96)]
		public virtual bool FontUnderline
		{
			get
			{
				return ocx.FontUnderline;
			}
			set
			{
				ocx.FontUnderline = value;
			}
		}

		/// <summary>
		/// Same fallback pattern as Enabled: ocx is used only when attached and PropsValid is true.
		/// </summary>
		[BrowsableAttribute(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(-611)]
		public override bool RightToLeft
		{
			get
			{
				if (ocx != null && PropsValid())
				{
					return ocx.RightToLeft;
				}
				else
				{
					return base.RightToLeft;
				}
			}
			set
			{
				base.RightToLeft = value;
				if (ocx != null)
				{
					ocx.RightToLeft = value;
				}
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(1551)]
		public virtual MSFlexGridLib.OLEDropConstants OLEDropMode
		{
			get
			{
				return ocx.OLEDropMode;
			}
			set
			{
				ocx.OLEDropMode = value;
			}
		}

		/// <summary>
		/// Synchronized on an instance accessor locks this object. Two threads subscribing at once
		/// therefore cannot lose a handler in the read-combine-write of the field. Delegate.Combine
		/// with a null value leaves the field unchanged.
		/// </summary>
		public event DMSFlexGridEvents_OLEDragDropEventHandler OLEDragDrop
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				eventMulticaster_OLEDragDrop = (DMSFlexGridEvents_OLEDragDropEventHandler)Delegate.Combine(eventMulticaster_OLEDragDrop, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				// Delegate.Remove drops the last matching entry only. A handler added twice runs
				// twice and needs two removals. Removing one that was never added leaves the field
				// as it was.
				eventMulticaster_OLEDragDrop = (DMSFlexGridEvents_OLEDragDropEventHandler)Delegate.Remove(eventMulticaster_OLEDragDrop, value);
			}
		}

		public event DMSFlexGridEvents_OLEDragOverEventHandler OLEDragOver
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				eventMulticaster_OLEDragOver = (DMSFlexGridEvents_OLEDragOverEventHandler)Delegate.Combine(eventMulticaster_OLEDragOver, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				eventMulticaster_OLEDragOver = (DMSFlexGridEvents_OLEDragOverEventHandler)Delegate.Remove(eventMulticaster_OLEDragOver, value);
			}
		}

		public event DMSFlexGridEvents_OLECompleteDragEventHandler OLECompleteDrag
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				eventMulticaster_OLECompleteDrag = (DMSFlexGridEvents_OLECompleteDragEventHandler)Delegate.Combine(eventMulticaster_OLECompleteDrag, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				eventMulticaster_OLECompleteDrag = (DMSFlexGridEvents_OLECompleteDragEventHandler)Delegate.Remove(eventMulticaster_OLECompleteDrag, value);
			}
		}

		public event DMSFlexGridEvents_OLESetDataEventHandler OLESetData
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				eventMulticaster_OLESetData = (DMSFlexGridEvents_OLESetDataEventHandler)Delegate.Combine(eventMulticaster_OLESetData, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				eventMulticaster_OLESetData = (DMSFlexGridEvents_OLESetDataEventHandler)Delegate.Remove(eventMulticaster_OLESetData, value);
			}
		}

		public event DMSFlexGridEvents_OLEGiveFeedbackEventHandler OLEGiveFeedback
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				eventMulticaster_OLEGiveFeedback = (DMSFlexGridEvents_OLEGiveFeedbackEventHandler)Delegate.Combine(eventMulticaster_OLEGiveFeedback, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				eventMulticaster_OLEGiveFeedback = (DMSFlexGridEvents_OLEGiveFeedbackEventHandler)Delegate.Remove(eventMulticaster_OLEGiveFeedback, value);
			}
		}

		public event DMSFlexGridEvents_OLEStartDragEventHandler OLEStartDrag
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				eventMulticaster_OLEStartDrag = (DMSFlexGridEvents_OLEStartDragEventHandler)Delegate.Combine(eventMulticaster_OLEStartDrag, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				eventMulticaster_OLEStartDrag = (DMSFlexGridEvents_OLEStartDragEventHandler)Delegate.Remove(eventMulticaster_OLEStartDrag, value);
			}
		}

		/// <summary>
		/// Compare is wired the same way as the other events. Its handlers receive the
		/// DMSFlexGridEvents_CompareEvent object passed to RaiseOnCompare.
		/// </summary>
		public event DMSFlexGridEvents_CompareEventHandler Compare
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				eventMulticaster_Compare = (DMSFlexGridEvents_CompareEventHandler)Delegate.Combine(eventMulticaster_Compare, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				eventMulticaster_Compare = (DMSFlexGridEvents_CompareEventHandler)Delegate.Remove(eventMulticaster_Compare, value);
			}
		}

		/// <summary>
		/// Declared with the same name as the control event it relays; subscribers get sender and
		/// EventArgs from RaiseOnScroll.
		/// </summary>
		public event EventHandler Scroll
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				eventMulticaster_Scroll = (EventHandler)Delegate.Combine(eventMulticaster_Scroll, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				eventMulticaster_Scroll = (EventHandler)Delegate.Remove(eventMulticaster_Scroll, value);
			}
		}

		public event EventHandler LeaveCell
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				eventMulticaster_LeaveCell = (EventHandler)Delegate.Combine(eventMulticaster_LeaveCell, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				eventMulticaster_LeaveCell = (EventHandler)Delegate.Remove(eventMulticaster_LeaveCell, value);
			}
		}

		public event EventHandler EnterCell
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				eventMulticaster_EnterCell = (EventHandler)Delegate.Combine(eventMulticaster_EnterCell, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				eventMulticaster_EnterCell = (EventHandler)Delegate.Remove(eventMulticaster_EnterCell, value);
			}
		}

		public event EventHandler RowColChange
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				eventMulticaster_RowColChange = (EventHandler)Delegate.Combine(eventMulticaster_RowColChange, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				eventMulticaster_RowColChange = (EventHandler)Delegate.Remove(eventMulticaster_RowColChange, value);
			}
		}

		public event EventHandler SelChange
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				eventMulticaster_SelChange = (EventHandler)Delegate.Combine(eventMulticaster_SelChange, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				eventMulticaster_SelChange = (EventHandler)Delegate.Remove(eventMulticaster_SelChange, value);
			}
		}

		/// <summary>
		/// A separate event from Control.MouseUp, wired to the COM sink rather than to the Windows
		/// message path. The handler receives the grid's own event object.
		/// </summary>
		public event DMSFlexGridEvents_MouseUpEventHandler MouseUpEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				eventMulticaster_MouseUpEvent = (DMSFlexGridEvents_MouseUpEventHandler)Delegate.Combine(eventMulticaster_MouseUpEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				eventMulticaster_MouseUpEvent = (DMSFlexGridEvents_MouseUpEventHandler)Delegate.Remove(eventMulticaster_MouseUpEvent, value);
			}
		}

		public event DMSFlexGridEvents_MouseMoveEventHandler MouseMoveEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				eventMulticaster_MouseMoveEvent = (DMSFlexGridEvents_MouseMoveEventHandler)Delegate.Combine(eventMulticaster_MouseMoveEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				eventMulticaster_MouseMoveEvent = (DMSFlexGridEvents_MouseMoveEventHandler)Delegate.Remove(eventMulticaster_MouseMoveEvent, value);
			}
		}

		public event DMSFlexGridEvents_MouseDownEventHandler MouseDownEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				eventMulticaster_MouseDownEvent = (DMSFlexGridEvents_MouseDownEventHandler)Delegate.Combine(eventMulticaster_MouseDownEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				eventMulticaster_MouseDownEvent = (DMSFlexGridEvents_MouseDownEventHandler)Delegate.Remove(eventMulticaster_MouseDownEvent, value);
			}
		}

		public event DMSFlexGridEvents_KeyUpEventHandler KeyUpEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				eventMulticaster_KeyUpEvent = (DMSFlexGridEvents_KeyUpEventHandler)Delegate.Combine(eventMulticaster_KeyUpEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				eventMulticaster_KeyUpEvent = (DMSFlexGridEvents_KeyUpEventHandler)Delegate.Remove(eventMulticaster_KeyUpEvent, value);
			}
		}

		public event DMSFlexGridEvents_KeyPressEventHandler KeyPressEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				eventMulticaster_KeyPressEvent = (DMSFlexGridEvents_KeyPressEventHandler)Delegate.Combine(eventMulticaster_KeyPressEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				eventMulticaster_KeyPressEvent = (DMSFlexGridEvents_KeyPressEventHandler)Delegate.Remove(eventMulticaster_KeyPressEvent, value);
			}
		}

		public event EventHandler DblClick
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				eventMulticaster_DblClick = (EventHandler)Delegate.Combine(eventMulticaster_DblClick, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				eventMulticaster_DblClick = (EventHandler)Delegate.Remove(eventMulticaster_DblClick, value);
			}
		}

		public event DMSFlexGridEvents_KeyDownEventHandler KeyDownEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				eventMulticaster_KeyDownEvent = (DMSFlexGridEvents_KeyDownEventHandler)Delegate.Combine(eventMulticaster_KeyDownEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				eventMulticaster_KeyDownEvent = (DMSFlexGridEvents_KeyDownEventHandler)Delegate.Remove(eventMulticaster_KeyDownEvent, value);
			}
		}

		/// <summary>
		/// A separate event from Control.Click. It fires only through RaiseOnClickEvent.
		/// </summary>
		public event EventHandler ClickEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				eventMulticaster_ClickEvent = (EventHandler)Delegate.Combine(eventMulticaster_ClickEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				eventMulticaster_ClickEvent = (EventHandler)Delegate.Remove(eventMulticaster_ClickEvent, value);
			}
		}

		/// <summary>
		/// Asks the control to begin an OLE drag. The drag events that follow arrive through the
		/// sink and the RaiseOnOLE methods.
		/// </summary>
		public virtual void OLEDrag()
		{
			ocx.OLEDrag();
		}

		/// <summary>
		/// Indexed COM properties appear as get_/set_ method pairs, because C# cannot declare named
		/// properties that take an index. Each pair reads and writes the same control property.
		/// </summary>
		public virtual void set_FixedAlignment(int index, short fixedAlignment)
		{
			ocx.set_FixedAlignment(index, fixedAlignment);
		}

		public virtual short get_FixedAlignment(int index)
		{
			return ocx.get_FixedAlignment(index);
		}

		/// <summary>
		/// Get-only: ColPos and RowPos have no setter here. The result comes from the control for
		/// the given index.
		/// </summary>
		public virtual int get_ColPos(int index)
		{
			return ocx.get_ColPos(index);
		}

		public virtual int get_RowPos(int index)
		{
			return ocx.get_RowPos(index);
		}

		public virtual bool get_ColIsVisible(int index)
		{
			return ocx.get_ColIsVisible(index);
		}

		public virtual bool get_RowIsVisible(int index)
		{
			return ocx.get_RowIsVisible(index);
		}

		/// <summary>
		/// Named CtlRefresh so it does not collide with Control.Refresh. It calls the control's own
		/// Refresh method rather than repainting the host.
		/// </summary>
		public virtual void CtlRefresh()
		{
			ocx.Refresh();
		}

		public virtual void Clear()
		{
			ocx.Clear();
		}

		public virtual void RemoveItem(int index)
		{
			ocx.RemoveItem(index);
		}

		/// <summary>
		/// The Optional object parameter lets callers omit index. For an omitted optional object
		/// the C# compiler supplies Type.Missing, which COM sees as a missing argument.
		/// </summary>
		public virtual void AddItem(string item, [Optional] object index)
		{
			ocx.AddItem(item, index);
		}

		/// <summary>
		/// Cell text is addressed by a row and column pair. For example, set_TextMatrix(2, 3, "x")
		/// followed by get_TextMatrix(2, 3) reads back the same cell through the control.
		/// </summary>
		public virtual void set_TextMatrix(int row, int col, string textMatrix)
		{
			ocx.set_TextMatrix(row, col, textMatrix);
		}

		public virtual string get_TextMatrix(int row, int col)
		{
			return ocx.get_TextMatrix(row, col);
		}

		/// <summary>
		/// Stores one int per column in the control. The wrapper keeps no copy, and get_ColData
		/// reads it back from ocx.
		/// </summary>
		public virtual void set_ColData(int index, int colData)
		{
			ocx.set_ColData(index, colData);
		}

		public virtual int get_ColData(int index)
		{
			return ocx.get_ColData(index);
		}

		/// <summary>
		/// The per-row counterpart of ColData, also held only by the control.
		/// </summary>
		public virtual void set_RowData(int index, int rowData)
		{
			ocx.set_RowData(index, rowData);
		}

		public virtual int get_RowData(int index)
		{
			return ocx.get_RowData(index);
		}

		/// <summary>
		/// Moves the column at index to position colPosition; there is no matching getter.
		/// </summary>
		public virtual void set_ColPosition(int index, int colPosition)
		{
			ocx.set_ColPosition(index, colPosition);
		}

		/// <summary>
		/// Moves the row at index to position rowPosition; there is no matching getter.
		/// </summary>
		public virtual void set_RowPosition(int index, int rowPosition)
		{
			ocx.set_RowPosition(index, rowPosition);
		}

		/// <summary>
		/// Sets or reads the merge flag for one column; set_MergeRow and get_MergeRow do the same
		/// per row. Both go straight to the control.
		/// </summary>
		public virtual void set_MergeCol(int index, bool mergeCol)
		{
			ocx.set_MergeCol(index, mergeCol);
		}

		public virtual bool get_MergeCol(int index)
		{
			return ocx.get_MergeCol(index);
		}

		public virtual void set_MergeRow(int index, bool mergeRow)
		{
			ocx.set_MergeRow(index, mergeRow);
		}

		public virtual bool get_MergeRow(int index)
		{
			return ocx.get_MergeRow(index);
		}

		/// <summary>
		/// Row heights and column widths are ints read and written per index. No unit conversion
		/// happens in this wrapper.
		/// </summary>
		public virtual void set_RowHeight(int index, int rowHeight)
		{
			ocx.set_RowHeight(index, rowHeight);
		}

		public virtual int get_RowHeight(int index)
		{
			return ocx.get_RowHeight(index);
		}

		public virtual void set_ColWidth(int index, int colWidth)
		{
			ocx.set_ColWidth(index, colWidth);
		}

		public virtual int get_ColWidth(int index)
		{
			return ocx.get_ColWidth(index);
		}

		public virtual void set_ColAlignment(int index, short colAlignment)
		{
			ocx.set_ColAlignment(index, colAlignment);
		}

		public virtual short get_ColAlignment(int index)
		{
			return ocx.get_ColAlignment(index);
		}

		/// <summary>
		/// A single-index text accessor, separate from TextMatrix's row and column pair. Both
		/// forward to the control unchanged.
		/// </summary>
		public virtual void set_TextArray(int index, string textArray)
		{
			ocx.set_TextArray(index, textArray);
		}

		public virtual string get_TextArray(int index)
		{
			return ocx.get_TextArray(index);
		}

		/// <summary>
		/// Asks the control to show its about box.
		/// </summary>
		public virtual void AboutBox()
		{
			ocx.AboutBox();
		}

		/// <summary>
		/// AxHost calls this to hook up events. The multicaster must exist before the cookie,
		/// because the cookie subscribes that object to the control's DMSFlexGridEvents connection
		/// point. The call uses ocx, so it relies on AttachInterfaces having set it. Any exception
		/// is swallowed: the grid still works, but none of the events in this class fire, and
		/// cookie may stay null.
		/// </summary>
		protected override void CreateSink()
		{
			try
			{
				eventMulticaster = new AxMSFlexGridEventMulticaster(this);
				cookie = new ConnectionPointCookie(ocx, eventMulticaster, typeof(DMSFlexGridEvents));
			}
			catch (Exception)
			{
			}
		}

		/// <summary>
		/// Disconnects the sink registered in CreateSink. If the connection never succeeded, cookie
		/// is null and the resulting exception is caught and discarded, so detaching never throws.
		/// </summary>
		protected override void DetachSink()
		{
			try
			{
				cookie.Disconnect();
			}
			catch (Exception)
			{
			}
		}

		/// <summary>
		/// Casts the object from GetOcx to IMSFlexGrid. If the cast fails, the exception is
		/// swallowed and ocx stays null. The six guarded overrides then fall back to base values,
		/// while every other forwarding member throws when used.
		/// </summary>
		protected override void AttachInterfaces()
		{
			try
			{
				ocx = (IMSFlexGrid)GetOcx();
			}
			catch (Exception)
			{
			}
		}

		/// <summary>
		/// Internal, so only code in this assembly, such as the multicaster, can raise it. The null
		/// check makes raising with no subscribers do nothing. Otherwise every handler runs
		/// synchronously in subscription order, and a handler's exception propagates back to
		/// whoever raised the event.
		/// </summary>
		internal void RaiseOnOLEDragDrop(object sender, DMSFlexGridEvents_OLEDragDropEvent e)
		{
			if (eventMulticaster_OLEDragDrop != null)
			{
				eventMulticaster_OLEDragDrop.Invoke(sender, e);
			}
		}

		internal void RaiseOnOLEDragOver(object sender, DMSFlexGridEvents_OLEDragOverEvent e)
		{
			if (eventMulticaster_OLEDragOver != null)
			{
				eventMulticaster_OLEDragOver.Invoke(sender, e);
			}
		}

		internal void RaiseOnOLECompleteDrag(object sender, DMSFlexGridEvents_OLECompleteDragEvent e)
		{
			if (eventMulticaster_OLECompleteDrag != null)
			{
				eventMulticaster_OLECompleteDrag.Invoke(sender, e);
			}
		}

		internal void RaiseOnOLESetData(object sender, DMSFlexGridEvents_OLESetDataEvent e)
		{
			if (eventMulticaster_OLESetData != null)
			{
				eventMulticaster_OLESetData.Invoke(sender, e);
			}
		}

		internal void RaiseOnOLEGiveFeedback(object sender, DMSFlexGridEvents_OLEGiveFeedbackEvent e)
		{
			if (eventMulticaster_OLEGiveFeedback != null)
			{
				eventMulticaster_OLEGiveFeedback.Invoke(sender, e);
			}
		}

		internal void RaiseOnOLEStartDrag(object sender, DMSFlexGridEvents_OLEStartDragEvent e)
		{
			if (eventMulticaster_OLEStartDrag != null)
			{
				eventMulticaster_OLEStartDrag.Invoke(sender, e);
			}
		}

		/// <summary>
		/// Follows the same rule as the others. The CompareEvent object is passed to each handler
		/// as given, with nothing read back from it here.
		/// </summary>
		internal void RaiseOnCompare(object sender, DMSFlexGridEvents_CompareEvent e)
		{
			if (eventMulticaster_Compare != null)
			{
				eventMulticaster_Compare.Invoke(sender, e);
			}
		}

		/// <summary>
		/// Scroll and the other EventHandler events pass the sender and EventArgs through
		/// unchanged. This wrapper never substitutes itself as the sender.
		/// </summary>
		internal void RaiseOnScroll(object sender, EventArgs e)
		{
			if (eventMulticaster_Scroll != null)
			{
				eventMulticaster_Scroll.Invoke(sender, e);
			}
		}

		internal void RaiseOnLeaveCell(object sender, EventArgs e)
		{
			if (eventMulticaster_LeaveCell != null)
			{
				eventMulticaster_LeaveCell.Invoke(sender, e);
			}
		}

		internal void RaiseOnEnterCell(object sender, EventArgs e)
		{
			if (eventMulticaster_EnterCell != null)
			{
				eventMulticaster_EnterCell.Invoke(sender, e);
			}
		}

		internal void RaiseOnRowColChange(object sender, EventArgs e)
		{
			if (eventMulticaster_RowColChange != null)
			{
				eventMulticaster_RowColChange.Invoke(sender, e);
			}
		}

		internal void RaiseOnSelChange(object sender, EventArgs e)
		{
			if (eventMulticaster_SelChange != null)
			{
				eventMulticaster_SelChange.Invoke(sender, e);
			}
		}

		/// <summary>
		/// Relays mouse-up from the sink to subscribers of MouseUpEvent only. Control.MouseUp is
		/// not raised by this method.
		/// </summary>
		internal void RaiseOnMouseUpEvent(object sender, DMSFlexGridEvents_MouseUpEvent e)
		{
			if (eventMulticaster_MouseUpEvent != null)
			{
				eventMulticaster_MouseUpEvent.Invoke(sender, e);
			}
		}

		internal void RaiseOnMouseMoveEvent(object sender, DMSFlexGridEvents_MouseMoveEvent e)
		{
			if (eventMulticaster_MouseMoveEvent != null)
			{
				eventMulticaster_MouseMoveEvent.Invoke(sender, e);
			}
		}

		internal void RaiseOnMouseDownEvent(object sender, DMSFlexGridEvents_MouseDownEvent e)
		{
			if (eventMulticaster_MouseDownEvent != null)
			{
				eventMulticaster_MouseDownEvent.Invoke(sender, e);
			}
		}

		internal void RaiseOnKeyUpEvent(object sender, DMSFlexGridEvents_KeyUpEvent e)
		{
			if (eventMulticaster_KeyUpEvent != null)
			{
				eventMulticaster_KeyUpEvent.Invoke(sender, e);
			}
		}

		internal void RaiseOnKeyPressEvent(object sender, DMSFlexGridEvents_KeyPressEvent e)
		{
			if (eventMulticaster_KeyPressEvent != null)
			{
				eventMulticaster_KeyPressEvent.Invoke(sender, e);
			}
		}

		internal void RaiseOnDblClick(object sender, EventArgs e)
		{
			if (eventMulticaster_DblClick != null)
			{
				eventMulticaster_DblClick.Invoke(sender, e);
			}
		}

		internal void RaiseOnKeyDownEvent(object sender, DMSFlexGridEvents_KeyDownEvent e)
		{
			if (eventMulticaster_KeyDownEvent != null)
			{
				eventMulticaster_KeyDownEvent.Invoke(sender, e);
			}
		}

		/// <summary>
		/// The last relay, for ClickEvent. As with all the RaiseOn methods, nothing happens while
		/// its delegate field is null.
		/// </summary>
		internal void RaiseOnClickEvent(object sender, EventArgs e)
		{
			if (eventMulticaster_ClickEvent != null)
			{
				eventMulticaster_ClickEvent.Invoke(sender, e);
			}
		}
	}
}
