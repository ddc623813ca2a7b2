namespace MSFlexGridLib
{
	// Interop types of the grid control that MSFlexGrid and AxMSFlexGrid use: the event interface
	// and its delegates, the sink helper, the control interface and the types its members name.
	public delegate void DMSFlexGridEvents_OLEDragDropEventHandler(ref IVBDataObject data, ref int effect, ref short button, ref short shift, ref float x, ref float y);
	public delegate void DMSFlexGridEvents_OLEDragOverEventHandler(ref IVBDataObject data, ref int effect, ref short button, ref short shift, ref float x, ref float y, ref short state);
	public delegate void DMSFlexGridEvents_OLECompleteDragEventHandler(ref int effect);
	public delegate void DMSFlexGridEvents_OLESetDataEventHandler(ref IVBDataObject data, ref short dataFormat);
	public delegate void DMSFlexGridEvents_OLEGiveFeedbackEventHandler(ref int effect, ref bool defaultCursors);
	public delegate void DMSFlexGridEvents_OLEStartDragEventHandler(ref IVBDataObject data, ref int allowedEffects);
	public delegate void DMSFlexGridEvents_CompareEventHandler(int row1, int row2, ref short cmp);
	public delegate void DMSFlexGridEvents_ScrollEventHandler();
	public delegate void DMSFlexGridEvents_LeaveCellEventHandler();
	public delegate void DMSFlexGridEvents_EnterCellEventHandler();
	public delegate void DMSFlexGridEvents_RowColChangeEventHandler();
	public delegate void DMSFlexGridEvents_SelChangeEventHandler();
	public delegate void DMSFlexGridEvents_MouseUpEventHandler(short button, short shift, int x, int y);
	public delegate void DMSFlexGridEvents_MouseMoveEventHandler(short button, short shift, int x, int y);
	public delegate void DMSFlexGridEvents_MouseDownEventHandler(short button, short shift, int x, int y);
	public delegate void DMSFlexGridEvents_KeyUpEventHandler(ref short keyCode, short shift);
	public delegate void DMSFlexGridEvents_KeyPressEventHandler(ref short keyAscii);
	public delegate void DMSFlexGridEvents_DblClickEventHandler();
	public delegate void DMSFlexGridEvents_KeyDownEventHandler(ref short keyCode, short shift);
	public delegate void DMSFlexGridEvents_ClickEventHandler();
	/// <summary>
	/// The control's outgoing event interface. Arguments passed by ref return to the control.
	/// </summary>
	[System.Runtime.InteropServices.GuidAttribute("609602E0-531B-11CF-91F6-C2863C385E30")]
	public interface DMSFlexGridEvents
	{
		void OLEDragDrop(ref IVBDataObject data, ref int effect, ref short button, ref short shift, ref float x, ref float y);
		void OLEDragOver(ref IVBDataObject data, ref int effect, ref short button, ref short shift, ref float x, ref float y, ref short state);
		void OLECompleteDrag(ref int effect);
		void OLESetData(ref IVBDataObject data, ref short dataFormat);
		void OLEGiveFeedback(ref int effect, ref bool defaultCursors);
		void OLEStartDrag(ref IVBDataObject data, ref int allowedEffects);
		void Compare(int row1, int row2, ref short cmp);
		void Scroll();
		void LeaveCell();
		void EnterCell();
		void RowColChange();
		void SelChange();
		void MouseUp(short button, short shift, int x, int y);
		void MouseMove(short button, short shift, int x, int y);
		void MouseDown(short button, short shift, int x, int y);
		void KeyUp(ref short keyCode, short shift);
		void KeyPress(ref short keyAscii);
		void DblClick();
		void KeyDown(ref short keyCode, short shift);
		void Click();
	}
	/// <summary>
	/// Adds and removes handlers for the control's events.
	/// </summary>
	public interface DMSFlexGridEvents_Event
	{
		void add_OLEDragDrop(MSFlexGridLib.DMSFlexGridEvents_OLEDragDropEventHandler value);
		void remove_OLEDragDrop(MSFlexGridLib.DMSFlexGridEvents_OLEDragDropEventHandler value);
		void add_OLEDragOver(MSFlexGridLib.DMSFlexGridEvents_OLEDragOverEventHandler value);
		void remove_OLEDragOver(MSFlexGridLib.DMSFlexGridEvents_OLEDragOverEventHandler value);
		void add_OLECompleteDrag(MSFlexGridLib.DMSFlexGridEvents_OLECompleteDragEventHandler value);
		void remove_OLECompleteDrag(MSFlexGridLib.DMSFlexGridEvents_OLECompleteDragEventHandler value);
		void add_OLESetData(MSFlexGridLib.DMSFlexGridEvents_OLESetDataEventHandler value);
		void remove_OLESetData(MSFlexGridLib.DMSFlexGridEvents_OLESetDataEventHandler value);
		void add_OLEGiveFeedback(MSFlexGridLib.DMSFlexGridEvents_OLEGiveFeedbackEventHandler value);
		void remove_OLEGiveFeedback(MSFlexGridLib.DMSFlexGridEvents_OLEGiveFeedbackEventHandler value);
		void add_OLEStartDrag(MSFlexGridLib.DMSFlexGridEvents_OLEStartDragEventHandler value);
		void remove_OLEStartDrag(MSFlexGridLib.DMSFlexGridEvents_OLEStartDragEventHandler value);
		void add_Compare(MSFlexGridLib.DMSFlexGridEvents_CompareEventHandler value);
		void remove_Compare(MSFlexGridLib.DMSFlexGridEvents_CompareEventHandler value);
		void add_Scroll(MSFlexGridLib.DMSFlexGridEvents_ScrollEventHandler value);
		void remove_Scroll(MSFlexGridLib.DMSFlexGridEvents_ScrollEventHandler value);
		void add_LeaveCell(MSFlexGridLib.DMSFlexGridEvents_LeaveCellEventHandler value);
		void remove_LeaveCell(MSFlexGridLib.DMSFlexGridEvents_LeaveCellEventHandler value);
		void add_EnterCell(MSFlexGridLib.DMSFlexGridEvents_EnterCellEventHandler value);
		void remove_EnterCell(MSFlexGridLib.DMSFlexGridEvents_EnterCellEventHandler value);
		void add_RowColChange(MSFlexGridLib.DMSFlexGridEvents_RowColChangeEventHandler value);
		void remove_RowColChange(MSFlexGridLib.DMSFlexGridEvents_RowColChangeEventHandler value);
		void add_SelChange(MSFlexGridLib.DMSFlexGridEvents_SelChangeEventHandler value);
		void remove_SelChange(MSFlexGridLib.DMSFlexGridEvents_SelChangeEventHandler value);
		void add_MouseUp(MSFlexGridLib.DMSFlexGridEvents_MouseUpEventHandler value);
		void remove_MouseUp(MSFlexGridLib.DMSFlexGridEvents_MouseUpEventHandler value);
		void add_MouseMove(MSFlexGridLib.DMSFlexGridEvents_MouseMoveEventHandler value);
		void remove_MouseMove(MSFlexGridLib.DMSFlexGridEvents_MouseMoveEventHandler value);
		void add_MouseDown(MSFlexGridLib.DMSFlexGridEvents_MouseDownEventHandler value);
		void remove_MouseDown(MSFlexGridLib.DMSFlexGridEvents_MouseDownEventHandler value);
		void add_KeyUp(MSFlexGridLib.DMSFlexGridEvents_KeyUpEventHandler value);
		void remove_KeyUp(MSFlexGridLib.DMSFlexGridEvents_KeyUpEventHandler value);
		void add_KeyPress(MSFlexGridLib.DMSFlexGridEvents_KeyPressEventHandler value);
		void remove_KeyPress(MSFlexGridLib.DMSFlexGridEvents_KeyPressEventHandler value);
		void add_DblClick(MSFlexGridLib.DMSFlexGridEvents_DblClickEventHandler value);
		void remove_DblClick(MSFlexGridLib.DMSFlexGridEvents_DblClickEventHandler value);
		void add_KeyDown(MSFlexGridLib.DMSFlexGridEvents_KeyDownEventHandler value);
		void remove_KeyDown(MSFlexGridLib.DMSFlexGridEvents_KeyDownEventHandler value);
		void add_Click(MSFlexGridLib.DMSFlexGridEvents_ClickEventHandler value);
		void remove_Click(MSFlexGridLib.DMSFlexGridEvents_ClickEventHandler value);
	}
	/// <summary>
	/// Base of MSFlexGrid, which overrides each add and remove member.
	/// </summary>
	public abstract class __MSFlexGrid
	{
		public abstract void add_OLEDragDrop(MSFlexGridLib.DMSFlexGridEvents_OLEDragDropEventHandler value);
		public abstract void remove_OLEDragDrop(MSFlexGridLib.DMSFlexGridEvents_OLEDragDropEventHandler value);
		public abstract void add_OLEDragOver(MSFlexGridLib.DMSFlexGridEvents_OLEDragOverEventHandler value);
		public abstract void remove_OLEDragOver(MSFlexGridLib.DMSFlexGridEvents_OLEDragOverEventHandler value);
		public abstract void add_OLECompleteDrag(MSFlexGridLib.DMSFlexGridEvents_OLECompleteDragEventHandler value);
		public abstract void remove_OLECompleteDrag(MSFlexGridLib.DMSFlexGridEvents_OLECompleteDragEventHandler value);
		public abstract void add_OLESetData(MSFlexGridLib.DMSFlexGridEvents_OLESetDataEventHandler value);
		public abstract void remove_OLESetData(MSFlexGridLib.DMSFlexGridEvents_OLESetDataEventHandler value);
		public abstract void add_OLEGiveFeedback(MSFlexGridLib.DMSFlexGridEvents_OLEGiveFeedbackEventHandler value);
		public abstract void remove_OLEGiveFeedback(MSFlexGridLib.DMSFlexGridEvents_OLEGiveFeedbackEventHandler value);
		public abstract void add_OLEStartDrag(MSFlexGridLib.DMSFlexGridEvents_OLEStartDragEventHandler value);
		public abstract void remove_OLEStartDrag(MSFlexGridLib.DMSFlexGridEvents_OLEStartDragEventHandler value);
		public abstract void add_Compare(MSFlexGridLib.DMSFlexGridEvents_CompareEventHandler value);
		public abstract void remove_Compare(MSFlexGridLib.DMSFlexGridEvents_CompareEventHandler value);
		public abstract void add_Scroll(MSFlexGridLib.DMSFlexGridEvents_ScrollEventHandler value);
		public abstract void remove_Scroll(MSFlexGridLib.DMSFlexGridEvents_ScrollEventHandler value);
		public abstract void add_LeaveCell(MSFlexGridLib.DMSFlexGridEvents_LeaveCellEventHandler value);
		public abstract void remove_LeaveCell(MSFlexGridLib.DMSFlexGridEvents_LeaveCellEventHandler value);
		public abstract void add_EnterCell(MSFlexGridLib.DMSFlexGridEvents_EnterCellEventHandler value);
		public abstract void remove_EnterCell(MSFlexGridLib.DMSFlexGridEvents_EnterCellEventHandler value);
		public abstract void add_RowColChange(MSFlexGridLib.DMSFlexGridEvents_RowColChangeEventHandler value);
		public abstract void remove_RowColChange(MSFlexGridLib.DMSFlexGridEvents_RowColChangeEventHandler value);
		public abstract void add_SelChange(MSFlexGridLib.DMSFlexGridEvents_SelChangeEventHandler value);
		public abstract void remove_SelChange(MSFlexGridLib.DMSFlexGridEvents_SelChangeEventHandler value);
		public abstract void add_MouseUp(MSFlexGridLib.DMSFlexGridEvents_MouseUpEventHandler value);
		public abstract void remove_MouseUp(MSFlexGridLib.DMSFlexGridEvents_MouseUpEventHandler value);
		public abstract void add_MouseMove(MSFlexGridLib.DMSFlexGridEvents_MouseMoveEventHandler value);
		public abstract void remove_MouseMove(MSFlexGridLib.DMSFlexGridEvents_MouseMoveEventHandler value);
		public abstract void add_MouseDown(MSFlexGridLib.DMSFlexGridEvents_MouseDownEventHandler value);
		public abstract void remove_MouseDown(MSFlexGridLib.DMSFlexGridEvents_MouseDownEventHandler value);
		public abstract void add_KeyUp(MSFlexGridLib.DMSFlexGridEvents_KeyUpEventHandler value);
		public abstract void remove_KeyUp(MSFlexGridLib.DMSFlexGridEvents_KeyUpEventHandler value);
		public abstract void add_KeyPress(MSFlexGridLib.DMSFlexGridEvents_KeyPressEventHandler value);
		public abstract void remove_KeyPress(MSFlexGridLib.DMSFlexGridEvents_KeyPressEventHandler value);
		public abstract void add_DblClick(MSFlexGridLib.DMSFlexGridEvents_DblClickEventHandler value);
		public abstract void remove_DblClick(MSFlexGridLib.DMSFlexGridEvents_DblClickEventHandler value);
		public abstract void add_KeyDown(MSFlexGridLib.DMSFlexGridEvents_KeyDownEventHandler value);
		public abstract void remove_KeyDown(MSFlexGridLib.DMSFlexGridEvents_KeyDownEventHandler value);
		public abstract void add_Click(MSFlexGridLib.DMSFlexGridEvents_ClickEventHandler value);
		public abstract void remove_Click(MSFlexGridLib.DMSFlexGridEvents_ClickEventHandler value);
	}
	/// <summary>
	/// Sink advised on the control for one subscription. Each method calls its delegate when one is
	/// set, passing ref arguments through so the handler's changes return to the control.
	/// </summary>
	[System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
	internal sealed class DMSFlexGridEvents_SinkHelper : MSFlexGridLib.DMSFlexGridEvents
	{
		public int m_dwCookie;
		public MSFlexGridLib.DMSFlexGridEvents_OLEDragDropEventHandler m_OLEDragDropDelegate;
		public MSFlexGridLib.DMSFlexGridEvents_OLEDragOverEventHandler m_OLEDragOverDelegate;
		public MSFlexGridLib.DMSFlexGridEvents_OLECompleteDragEventHandler m_OLECompleteDragDelegate;
		public MSFlexGridLib.DMSFlexGridEvents_OLESetDataEventHandler m_OLESetDataDelegate;
		public MSFlexGridLib.DMSFlexGridEvents_OLEGiveFeedbackEventHandler m_OLEGiveFeedbackDelegate;
		public MSFlexGridLib.DMSFlexGridEvents_OLEStartDragEventHandler m_OLEStartDragDelegate;
		public MSFlexGridLib.DMSFlexGridEvents_CompareEventHandler m_CompareDelegate;
		public MSFlexGridLib.DMSFlexGridEvents_ScrollEventHandler m_ScrollDelegate;
		public MSFlexGridLib.DMSFlexGridEvents_LeaveCellEventHandler m_LeaveCellDelegate;
		public MSFlexGridLib.DMSFlexGridEvents_EnterCellEventHandler m_EnterCellDelegate;
		public MSFlexGridLib.DMSFlexGridEvents_RowColChangeEventHandler m_RowColChangeDelegate;
		public MSFlexGridLib.DMSFlexGridEvents_SelChangeEventHandler m_SelChangeDelegate;
		public MSFlexGridLib.DMSFlexGridEvents_MouseUpEventHandler m_MouseUpDelegate;
		public MSFlexGridLib.DMSFlexGridEvents_MouseMoveEventHandler m_MouseMoveDelegate;
		public MSFlexGridLib.DMSFlexGridEvents_MouseDownEventHandler m_MouseDownDelegate;
		public MSFlexGridLib.DMSFlexGridEvents_KeyUpEventHandler m_KeyUpDelegate;
		public MSFlexGridLib.DMSFlexGridEvents_KeyPressEventHandler m_KeyPressDelegate;
		public MSFlexGridLib.DMSFlexGridEvents_DblClickEventHandler m_DblClickDelegate;
		public MSFlexGridLib.DMSFlexGridEvents_KeyDownEventHandler m_KeyDownDelegate;
		public MSFlexGridLib.DMSFlexGridEvents_ClickEventHandler m_ClickDelegate;
		public void OLEDragDrop(ref IVBDataObject data, ref int effect, ref short button, ref short shift, ref float x, ref float y)
		{
			if (m_OLEDragDropDelegate != null)
				m_OLEDragDropDelegate(ref data, ref effect, ref button, ref shift, ref x, ref y);
		}
		public void OLEDragOver(ref IVBDataObject data, ref int effect, ref short button, ref short shift, ref float x, ref float y, ref short state)
		{
			if (m_OLEDragOverDelegate != null)
				m_OLEDragOverDelegate(ref data, ref effect, ref button, ref shift, ref x, ref y, ref state);
		}
		public void OLECompleteDrag(ref int effect)
		{
			if (m_OLECompleteDragDelegate != null)
				m_OLECompleteDragDelegate(ref effect);
		}
		public void OLESetData(ref IVBDataObject data, ref short dataFormat)
		{
			if (m_OLESetDataDelegate != null)
				m_OLESetDataDelegate(ref data, ref dataFormat);
		}
		public void OLEGiveFeedback(ref int effect, ref bool defaultCursors)
		{
			if (m_OLEGiveFeedbackDelegate != null)
				m_OLEGiveFeedbackDelegate(ref effect, ref defaultCursors);
		}
		public void OLEStartDrag(ref IVBDataObject data, ref int allowedEffects)
		{
			if (m_OLEStartDragDelegate != null)
				m_OLEStartDragDelegate(ref data, ref allowedEffects);
		}
		public void Compare(int row1, int row2, ref short cmp)
		{
			if (m_CompareDelegate != null)
				m_CompareDelegate(row1, row2, ref cmp);
		}
		public void Scroll()
		{
			if (m_ScrollDelegate != null)
				m_ScrollDelegate();
		}
		public void LeaveCell()
		{
			if (m_LeaveCellDelegate != null)
				m_LeaveCellDelegate();
		}
		public void EnterCell()
		{
			if (m_EnterCellDelegate != null)
				m_EnterCellDelegate();
		}
		public void RowColChange()
		{
			if (m_RowColChangeDelegate != null)
				m_RowColChangeDelegate();
		}
		public void SelChange()
		{
			if (m_SelChangeDelegate != null)
				m_SelChangeDelegate();
		}
		public void MouseUp(short button, short shift, int x, int y)
		{
			if (m_MouseUpDelegate != null)
				m_MouseUpDelegate(button, shift, x, y);
		}
		public void MouseMove(short button, short shift, int x, int y)
		{
			if (m_MouseMoveDelegate != null)
				m_MouseMoveDelegate(button, shift, x, y);
		}
		public void MouseDown(short button, short shift, int x, int y)
		{
			if (m_MouseDownDelegate != null)
				m_MouseDownDelegate(button, shift, x, y);
		}
		public void KeyUp(ref short keyCode, short shift)
		{
			if (m_KeyUpDelegate != null)
				m_KeyUpDelegate(ref keyCode, shift);
		}
		public void KeyPress(ref short keyAscii)
		{
			if (m_KeyPressDelegate != null)
				m_KeyPressDelegate(ref keyAscii);
		}
		public void DblClick()
		{
			if (m_DblClickDelegate != null)
				m_DblClickDelegate();
		}
		public void KeyDown(ref short keyCode, short shift)
		{
			if (m_KeyDownDelegate != null)
				m_KeyDownDelegate(ref keyCode, shift);
		}
		public void Click()
		{
			if (m_ClickDelegate != null)
				m_ClickDelegate();
		}
	}
	/// <summary>
	/// The control's interface, with the members AxMSFlexGrid forwards to. Colours are OLE colour
	/// values; fonts and pictures are stdole's IFontDisp and IPictureDisp.
	/// </summary>
	public interface IMSFlexGrid
	{
		int Rows { get; set; }
		int Cols { get; set; }
		int FixedRows { get; set; }
		int FixedCols { get; set; }
		short Version { get; }
		string FormatString { get; set; }
		int TopRow { get; set; }
		int LeftCol { get; set; }
		int Row { get; set; }
		int Col { get; set; }
		int RowSel { get; set; }
		int ColSel { get; set; }
		string Text { get; set; }
		uint BackColor { get; set; }
		uint ForeColor { get; set; }
		uint BackColorFixed { get; set; }
		uint ForeColorFixed { get; set; }
		uint BackColorSel { get; set; }
		uint ForeColorSel { get; set; }
		uint BackColorBkg { get; set; }
		bool WordWrap { get; set; }
		stdole.IFontDisp Font { get; set; }
		float FontWidth { get; set; }
		string CellFontName { get; set; }
		float CellFontSize { get; set; }
		bool CellFontBold { get; set; }
		bool CellFontItalic { get; set; }
		bool CellFontUnderline { get; set; }
		bool CellFontStrikeThrough { get; set; }
		float CellFontWidth { get; set; }
		TextStyleSettings TextStyle { get; set; }
		TextStyleSettings TextStyleFixed { get; set; }
		bool ScrollTrack { get; set; }
		FocusRectSettings FocusRect { get; set; }
		HighLightSettings HighLight { get; set; }
		bool Redraw { get; set; }
		ScrollBarsSettings ScrollBars { get; set; }
		int MouseRow { get; }
		int MouseCol { get; }
		int CellLeft { get; }
		int CellTop { get; }
		int CellWidth { get; }
		int CellHeight { get; }
		int RowHeightMin { get; set; }
		FillStyleSettings FillStyle { get; set; }
		GridLineSettings GridLines { get; set; }
		GridLineSettings GridLinesFixed { get; set; }
		uint GridColor { get; set; }
		uint GridColorFixed { get; set; }
		uint CellBackColor { get; set; }
		uint CellForeColor { get; set; }
		short CellAlignment { get; set; }
		TextStyleSettings CellTextStyle { get; set; }
		short CellPictureAlignment { get; set; }
		string Clip { get; set; }
		short Sort { set; }
		SelectionModeSettings SelectionMode { get; set; }
		MergeCellsSettings MergeCells { get; set; }
		bool AllowBigSelection { get; set; }
		AllowUserResizeSettings AllowUserResizing { get; set; }
		BorderStyleSettings BorderStyle { get; set; }
		int hWnd { get; }
		bool Enabled { get; set; }
		AppearanceSettings Appearance { get; set; }
		MousePointerSettings MousePointer { get; set; }
		stdole.IPictureDisp MouseIcon { get; set; }
		PictureTypeSettings PictureType { get; set; }
		stdole.IPictureDisp Picture { get; }
		stdole.IPictureDisp CellPicture { get; set; }
		IRowCursor DataSource { get; set; }
		short GridLineWidth { get; set; }
		string FontName { get; set; }
		float FontSize { get; set; }
		bool FontBold { get; set; }
		bool FontItalic { get; set; }
		bool FontStrikethru { get; set; }
		bool FontUnderline { get; set; }
		bool RightToLeft { get; set; }
		OLEDropConstants OLEDropMode { get; set; }
		void OLEDrag();
		void set_FixedAlignment(int index, short fixedAlignment);
		short get_FixedAlignment(int index);
		int get_ColPos(int index);
		int get_RowPos(int index);
		bool get_ColIsVisible(int index);
		bool get_RowIsVisible(int index);
		void Refresh();
		void Clear();
		void RemoveItem(int index);
		void AddItem(string item, object index);
		void set_TextMatrix(int row, int col, string textMatrix);
		string get_TextMatrix(int row, int col);
		void set_ColData(int index, int colData);
		int get_ColData(int index);
		void set_RowData(int index, int rowData);
		int get_RowData(int index);
		void set_ColPosition(int index, int colPosition);
		void set_RowPosition(int index, int rowPosition);
		void set_MergeCol(int index, bool mergeCol);
		bool get_MergeCol(int index);
		void set_MergeRow(int index, bool mergeRow);
		bool get_MergeRow(int index);
		void set_RowHeight(int index, int rowHeight);
		int get_RowHeight(int index);
		void set_ColWidth(int index, int colWidth);
		int get_ColWidth(int index);
		void set_ColAlignment(int index, short colAlignment);
		short get_ColAlignment(int index);
		void set_TextArray(int index, string textArray);
		string get_TextArray(int index);
		void AboutBox();
	}
	// Types the control's members name; their values come from the control.
	public interface IVBDataObject
	{
	}
	public interface IRowCursor
	{
	}
	public enum TextStyleSettings
	{
	}
	public enum FocusRectSettings
	{
	}
	public enum HighLightSettings
	{
	}
	public enum ScrollBarsSettings
	{
	}
	public enum FillStyleSettings
	{
	}
	public enum GridLineSettings
	{
	}
	public enum SelectionModeSettings
	{
	}
	public enum MergeCellsSettings
	{
	}
	public enum AllowUserResizeSettings
	{
	}
	public enum BorderStyleSettings
	{
	}
	public enum AppearanceSettings
	{
	}
	public enum MousePointerSettings
	{
	}
	public enum PictureTypeSettings
	{
	}
	public enum OLEDropConstants
	{
	}
}
