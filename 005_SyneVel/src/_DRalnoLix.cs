/*
 * Declares the late-bound automation interface of a COM annotation component, so .NET code can
 * drive it by casting a COM object to this type. No .NET class implements it. Each call goes
 * through IDispatch::Invoke, and the member's DispId selects the target, so the order of members
 * in the source has no effect. The members fall into groups by prefix: AnnoObj* read or change one
 * current object, AnnoUI* take settings and input for interactive editing, GetEvent* read back an
 * object without naming it, and the rest cover pages, layers, undo, the clipboard, file and TIFF
 * storage, and custom menus. State lives only in the COM object. Some values must flow from call
 * to call: the menu handle returned by AnnoCreateCustomMenu is passed to every later menu call and
 * to OnMouseDownExt, and ends with AnnoDeleteCustomMenu.
 */
using System;
using System.Runtime.InteropServices;

namespace SyneVel
{
	/// <summary>
	/// ComImport with the Guid below ties this type to an existing COM interface. Casting a COM
	/// object to it makes the runtime query that object for this IID, so the Guid must match what
	/// the component exposes or the cast fails with InvalidCastException. InterfaceIsIDispatch
	/// makes every call late-bound by DispId, so each DispId must stay unique and must equal the
	/// component's own number. Renumbering a member silently calls a different one. The TypeLibType
	/// flags only mark the interface as hidden and dispatchable in type-library terms.
	/// </summary>
	[ComImport]
	[Guid("2D987966-FF41-49C8-8D81-34D58DCF56C7")]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
	public interface _DRalnoLix
	{
		/// <summary>
		/// As a dispatch property, the get and the set both use DispId 1. The property is typed as
		/// StampMode, while AnnoObjSetStampMode and AnnoObjGetStampMode (DispIds 76 and 77) carry a
		/// mode as a plain int.
		/// </summary>
		[DispId( 1 )]
		StampMode StampMode { get; set; }

		/// <summary>
		/// Device-context and bitmap handles are declared as 64-bit long throughout the interface.
		/// A caller holding an IntPtr, for example from Graphics.GetHdc(), passes its ToInt64()
		/// value.
		/// </summary>
		[PreserveSig]
		[DispId( 2 )]
		bool DeleteAnnoObj(long hDC);

		/// <summary>
		/// The draw calls take only the target device context and return nothing, so none of them
		/// reports an outcome directly. GetLastAnnoError (DispId 169) is the interface's one error
		/// query.
		/// </summary>
		[PreserveSig]
		[DispId( 3 )]
		void AnnoDrawAll(long hDC);

		[PreserveSig]
		[DispId( 4 )]
		void AnnoObjDraw(long hDC);

		[PreserveSig]
		[DispId( 5 )]
		void AnnoObjDrawFrame(long hDC);

		/// <summary>
		/// Hit-testing goes by X and Y in int coordinates and returns an int. AnnoObjPtInObj
		/// (DispId 23) has the same shape. AnnoObjSelectNext takes no position and steps through
		/// objects by the component's own order.
		/// </summary>
		[PreserveSig]
		[DispId( 6 )]
		int AnnoObjSelect(int X, int Y);

		/// <summary>
		/// The object type travels as a 16-bit short. AnnoObjGetObjType and AnnoUIGetType also
		/// return short, so a type value read back can be passed here without conversion.
		/// </summary>
		[PreserveSig]
		[DispId( 7 )]
		int CreateAnnoObj(short Type);

		[PreserveSig]
		[DispId( 8 )]
		int AnnoObjSelectNext();

		[PreserveSig]
		[DispId( 9 )]
		void AnnoObjDeselect(long hDC);

		/// <summary>
		/// Position and size are set as two separate calls. AnnoObjGetPos and AnnoObjGetSize
		/// (DispIds 63 and 64) read the same pairs back through ref parameters.
		/// </summary>
		[PreserveSig]
		[DispId( 10 )]
		void AnnoObjSetPos(int X, int Y);

		[PreserveSig]
		[DispId( 11 )]
		void AnnoObjSetSize(int Width, int Height);

		/// <summary>
		/// The color goes as one int here. AnnoObjSetRGBColorComponents (DispId 113) takes the red,
		/// green and blue parts as three separate ints instead.
		/// </summary>
		[PreserveSig]
		[DispId( 12 )]
		void AnnoObjSetColor(int Color);

		[PreserveSig]
		[DispId( 13 )]
		void AnnoObjSetLineWidth(int Width);

		[PreserveSig]
		[DispId( 14 )]
		void AnnoObjSetLineType(short Type);

		/// <summary>
		/// A stamp image can come from a file path, marshaled as a BSTR, or from a bitmap handle
		/// through the next member.
		/// </summary>
		[PreserveSig]
		[DispId( 15 )]
		void AnnoObjSetStampFile([MarshalAs(UnmanagedType.BStr)] string FileName);

		[PreserveSig]
		[DispId( 16 )]
		void AnnoObjSetStampDIB(long hDib);

		[PreserveSig]
		[DispId( 17 )]
		int AnnoObjGetColor();

		[PreserveSig]
		[DispId( 18 )]
		int AnnoObjGetLineWidth();

		[PreserveSig]
		[DispId( 19 )]
		short AnnoObjGetLineType();

		[PreserveSig]
		[DispId( 20 )]
		short AnnoObjGetObjType();

		/// <summary>
		/// Text is fed one character per call as a 16-bit value. For example, 'A' is passed as
		/// (short)65, and a whole string needs one call per character.
		/// </summary>
		[PreserveSig]
		[DispId( 21 )]
		void AnnoObjAddChar(short Char);

		[PreserveSig]
		[DispId( 22 )]
		void AnnoObjSetEditMode(bool Mode);


		[PreserveSig]
		[DispId( 23 )]
		int AnnoObjPtInObj(int X, int Y);

		/// <summary>
		/// The page is selected with a short, so only pages up to 32767 can be named here.
		/// GetCurrentPage (DispId 78) returns an int.
		/// </summary>
		[PreserveSig]
		[DispId( 24 )]
		void AnnoSelectPage(short Page);

		/// <summary>
		/// Object rotation is offered only at three fixed angles. The AnnoUIRotateObj* variants
		/// (DispIds 128–130) return bool, whereas these return void.
		/// </summary>
		[PreserveSig]
		[DispId( 25 )]
		void AnnoRotateObj90();

		[PreserveSig]
		[DispId( 26 )]
		void AnnoRotateObj180();

		[PreserveSig]
		[DispId( 27 )]
		void AnnoRotateObj270();

		[PreserveSig]
		[DispId( 28 )]
		void AnnoFlipHorizontalObj();

		[PreserveSig]
		[DispId( 29 )]
		void AnnoFlipVerticalObj();

		/// <summary>
		/// The paint hook receives the device context to draw into. The five members after it
		/// rotate or flip with no arguments, so they act on state the component already holds.
		/// </summary>
		[PreserveSig]
		[DispId( 30 )]
		void AnnoUIOnPaint(long hDC);
			
		[PreserveSig]
		[DispId( 31 )]
		void AnnoUIRotate90();

		[PreserveSig]
		[DispId( 32 )]
		void AnnoUIRotate180();

		[PreserveSig]
		[DispId( 33 )]
		void AnnoUIRotate270();

		[PreserveSig]
		[DispId( 34 )]
		void AnnoUIFlipHorizontal();

		[PreserveSig]
		[DispId( 35 )]
		void AnnoUIFlipVertical();

		/// <summary>
		/// Each mouse event forwards the device context with the button, the modifier state as
		/// shorts, and the position as ints. The bool result is the component's answer, whose
		/// meaning it defines. OnMouseDownExt (DispId 201) has the same shape with a menu handle in
		/// front.
		/// </summary>
		[PreserveSig]
		[DispId( 36 )]
		bool OnMouseDown(long hDC, short Button, short Shift, int X, int Y);

		[PreserveSig]
		[DispId( 37 )]
		bool OnMouseUp(long hDC, short Button, short Shift, int X, int Y);

		[PreserveSig]
		[DispId( 38 )]
		bool OnMouseMove(long hDC, short Button, short Shift, int X, int Y);

		[PreserveSig]
		[DispId( 39 )]
		bool OnMouseDblClick(long hDC, short Button, short Shift, int X, int Y);

		/// <summary>
		/// Key-up and key-down pass the key code and modifier state as shorts. Character input goes
		/// separately through AnnoUIOnChar (DispId 67).
		/// </summary>
		[PreserveSig]
		[DispId( 40 )]
		bool AnnoUIOnKeyUp(long hDC, short KeyCode, short Shift);

		[PreserveSig]
		[DispId( 41 )]
		bool AnnoUIOnKeyDown(long hDC, short KeyCode, short Shift);

		/// <summary>
		/// Setters in the AnnoUI group return bool, while most AnnoObj setters return void. Only
		/// the UI form of a setting gives the caller a success value to check.
		/// </summary>
		[PreserveSig]
		[DispId( 42 )]
		bool AnnoUISetLineType(short Type);

		[PreserveSig]
		[DispId( 43 )]
		bool AnnoUISetLineWidth(int Width);

		[PreserveSig]
		[DispId( 44 )]
		bool AnnoUISetImage(long Dib);

		[PreserveSig]
		[DispId( 45 )]
		void AnnoUISetNewObject(short Type);

		[PreserveSig]
		[DispId( 46 )]
		void AnnoUISelect(long hDC);

		[PreserveSig]
		[DispId( 47 )]
		void AnnoUISetChange(bool Flag);

		[PreserveSig]
		[DispId( 48 )]
		void AnnoUIEnableUI(bool Flag);

		[PreserveSig]
		[DispId( 49 )]
		void AnnoUISetRecalc(bool Flag);

		[PreserveSig]
		[DispId( 50 )]
		void AnnoUIEnableDrawFrames(bool Flag);

		[PreserveSig]
		[DispId( 51 )]
		int AnnoUIGetLineWidth();

		[PreserveSig]
		[DispId( 52 )]
		short AnnoUIGetLineType();

		[PreserveSig]
		[DispId( 53 )]
		int AnnoUIGetColor();

		[PreserveSig]
		[DispId( 54 )]
		short AnnoUIGetType();

		[PreserveSig]
		[DispId( 55 )]
		int AnnoUIGetMode();

		[PreserveSig]
		[DispId( 56 )]
		bool AnnoUIGetSaved();

		[PreserveSig]
		[DispId( 57 )]
		bool AnnoUIGetEnableUI();

		[PreserveSig]
		[DispId( 58 )]
		bool AnnoUISetColor(int Color);

		/// <summary>
		/// The four ref ints are filled in by the component. C# requires each variable to be
		/// assigned before it is passed by ref, so callers initialise them first, for example to 0.
		/// AnnoUIGetUpdateRectCoords (DispId 165) returns one edge at a time instead.
		/// </summary>
		[PreserveSig]
		[DispId( 59 )]
		void AnnoUIGetUpdateRect(ref int Left, ref int Top, ref int  Right, ref int Bottom);

		/// <summary>
		/// The BSTR result is converted to a managed string, and the interop marshaler releases the
		/// native string.
		/// </summary>
		[PreserveSig]
		[DispId( 60 )]
		[return: MarshalAs(UnmanagedType.BStr)]
		string AnnoGetVersion();

		[PreserveSig]
		[DispId( 61 )]
		void AnnoObjGetRect(ref int Left, ref int Top, ref int Right, ref int Bottom);

		[PreserveSig]
		[DispId( 62 )]
		[return: MarshalAs(UnmanagedType.BStr)]
		string AnnoObjGetText();

		[PreserveSig]
		[DispId( 63 )]
		void AnnoObjGetPos(ref int  X, ref int Y);

		[PreserveSig]
		[DispId( 64 )]
		void AnnoObjGetSize(ref int Width, ref int Height);

		/// <summary>
		/// The fourteen font parameters follow the member order of the Win32 LOGFONT structure,
		/// from Height through FaceName. Values held in a LOGFONT can therefore be passed across in
		/// order. The three style flags go as bool, and the byte-sized fields go as short.
		/// </summary>
		[PreserveSig]
		[DispId( 65 )]
		void AnnoObjSetFont(int Height,int Width,int Escapement,int Orientation,int Weight,bool Italic,bool Underline,bool StrikeOut,
			short CharSet,short OutPrecision,short ClipPrecision,short Quality,short PitchAndFamily,[MarshalAs(UnmanagedType.BStr)] string FaceName);

		[PreserveSig]
		[DispId( 66 )]
		void AnnoUISetExtent(int Width, int Height);

		[PreserveSig]
		[DispId( 67 )]
		bool AnnoUIOnChar(long hDC, short KeyCode);

		/// <summary>
		/// Loading and saving come in pairs: a plain file form and a TIFF form with a 16-bit tag
		/// ID. Each returns bool. AnnoSaveToTiffExt (DispId 159) adds a saving type and separate
		/// annotation and TIFF page numbers.
		/// </summary>
		[PreserveSig]
		[DispId( 68 )]
		bool AnnoLoadFromTiff([MarshalAs(UnmanagedType.BStr)] string FileName,short TagID);

		[PreserveSig]
		[DispId( 69 )]
		bool AnnoLoadFromFile([MarshalAs(UnmanagedType.BStr)] string FileName);

		[PreserveSig]
		[DispId( 70 )]
		bool AnnoSaveToTiff([MarshalAs(UnmanagedType.BStr)] string FileName,short TagID);

		[PreserveSig]
		[DispId( 71 )]
		bool AnnoSaveToFile([MarshalAs(UnmanagedType.BStr)] string FileName);

		/// <summary>
		/// A bitmap handle goes in and a long comes back, both as 64-bit values.
		/// </summary>
		[PreserveSig]
		[DispId( 72 )]
		long  AnnoBurnin(long hDib);

		[PreserveSig]
		[DispId( 73 )]
		void DeleteObjectsFromPage(short Page);

		[PreserveSig]
		[DispId( 74 )]
		void AnnoSetDPI(long hDib);

		/// <summary>
		/// All fourteen values, including the face name as a by-ref BSTR, come back through ref
		/// parameters. Each variable must be definitely assigned before the call, even though the
		/// component overwrites it. AnnoObjGetFontProps and AnnoObjGetFontFaceName (DispIds 168 and
		/// 170) return the same data one value at a time.
		/// </summary>
		[PreserveSig]
		[DispId( 75 )]
		bool AnnoObjGetFont(ref int Height,ref int Width,ref int Escapement,ref int Orientation,ref int Weight,ref bool Italic,ref bool Underline,ref bool StrikeOut,
			ref short CharSet,ref short OutPrecision,ref short ClipPrecision,ref short Quality,ref short PitchAndFamily,[MarshalAs(UnmanagedType.BStr)]ref string FaceName);

		/// <summary>
		/// This is the int-typed way to reach stamp mode on the object, next to the StampMode
		/// property above.
		/// </summary>
		[PreserveSig]
		[DispId( 76 )]
		void AnnoObjSetStampMode(int StampMode);

		[PreserveSig]
		[DispId( 77 )]
		int AnnoObjGetStampMode();

		[PreserveSig]
		[DispId( 78 )]
		int GetCurrentPage();

		[PreserveSig]
		[DispId( 79 )]
		void SelectLayer(int Layer);

		[PreserveSig]
		[DispId( 80 )]
		int GetCurrentLayer();

		/// <summary>
		/// Layers are handed over as a ref short together with a count, and GetLayers returns a
		/// short. SetLayerNumberAt, SetNumberOfLayers and SetLayersExt (DispIds 180–183) set layer
		/// data entry by entry instead.
		/// </summary>
		[PreserveSig]
		[DispId( 81 )]
		bool SetLayers(ref short Layers,short NumOfLayers);

		[PreserveSig]
		[DispId( 82 )]
		short GetLayers(ref short Layers,short MaxLayer);

		[PreserveSig]
		[DispId( 83 )]
		short GetLayerNumber();

		[PreserveSig]
		[DispId( 84 )]
		void AnnoObjSetLayer(int Layer);

		[PreserveSig]
		[DispId( 85 )]
		int AnnoObjGetLayer();

		/// <summary>
		/// Unlike most AnnoObj setters, this one returns an int result.
		/// </summary>
		[PreserveSig]
		[DispId( 86 )]
		int AnnoObjSetText([MarshalAs(UnmanagedType.BStr)] string Text);

		/// <summary>
		/// The font rotations and the four orientation calls (DispIds 87–93) take no angle
		/// argument. Each member fixes one of 0, 90, 180 or 270 degrees.
		/// </summary>
		[PreserveSig]
		[DispId( 87 )]
		void AnnoRotateObjFont90();

		[PreserveSig]
		[DispId( 88 )]
		void AnnoRotateObjFont180();

		[PreserveSig]
		[DispId( 89 )]
		void AnnoRotateObjFont270();

		[PreserveSig]
		[DispId( 90 )]
		void AnnoOrientationObjFont0();

		[PreserveSig]
		[DispId( 91 )]
		void AnnoOrientationObjFont90();

		[PreserveSig]
		[DispId( 92 )]
		void AnnoOrientationObjFont180();

		[PreserveSig]
		[DispId( 93 )]
		void AnnoOrientationObjFont270();

		[PreserveSig]
		[DispId( 94 )]
		void AnnoObjSetTextAlign(int Align);

		[PreserveSig]
		[DispId( 95 )]
		int AnnoObjGetTextAlign();

		[PreserveSig]
		[DispId( 96 )]
		bool AnnoUISetTextAlign(int Align);

		[PreserveSig]
		[DispId( 97 )]
		int AnnoUIGetTextAlign();

		/// <summary>
		/// Border and opaque settings are set with bool, but AnnoObjGetBorder, AnnoUIGetBorder,
		/// AnnoObjGetOpaque and AnnoUIGetOpaque return int. C# will not convert that int to bool
		/// implicitly, so callers compare it explicitly.
		/// </summary>
		[PreserveSig]
		[DispId( 98 )]
		void AnnoObjSetBorder(bool DrawBorder);

		[PreserveSig]
		[DispId( 99 )]
		int AnnoObjGetBorder();

		[PreserveSig]
		[DispId( 100 )]
		bool AnnoUISetBorder(bool DrawBorder);

		[PreserveSig]
		[DispId( 101 )]
		int AnnoUIGetBorder();

		[PreserveSig]
		[DispId( 102 )]
		void AnnoObjSetOpaque(bool OpaqueNote);

		[PreserveSig]
		[DispId( 103 )]
		int AnnoObjGetOpaque();

		[PreserveSig]
		[DispId( 104 )]
		bool AnnoUISetOpaque(bool OpaqueNote);

		[PreserveSig]
		[DispId( 105 )]
		int AnnoUIGetOpaque();

		[PreserveSig]
		[DispId( 106 )]
		void AnnoObjSetMetafile([MarshalAs(UnmanagedType.BStr)]string FileName);

		[PreserveSig]
		[DispId( 107 )]
		void AnnoObjSetRubberStamp( short RubberStampType);

		[PreserveSig]
		[DispId( 108 )]
		short AnnoObjGetRubberStamp();

		[PreserveSig]
		[DispId( 109 )]
		short AnnoUIGetRubberStamp();

		[PreserveSig]
		[DispId( 110 )]
		bool AnnoUISetMetafile([MarshalAs(UnmanagedType.BStr)]string FileName);

		[PreserveSig]
		[DispId( 111 )]
		bool AnnoUISetRubberStamp(short RubberStampType);

		/// <summary>
		/// Getting the color components returns bool and writes three ref ints. Setting them passes
		/// the three ints by value and returns nothing.
		/// </summary>
		[PreserveSig]
		[DispId( 112 )]
		bool AnnoObjGetRGBColorComponents(ref int Red, ref int Green, ref int Blue);

		[PreserveSig]
		[DispId( 113 )]
		void AnnoObjSetRGBColorComponents(int Red,int Green,int Blue);

		[PreserveSig]
		[DispId( 114 )]
		bool AnnoUIGetRGBColorComponents(ref int Red, ref int Green, ref int Blue);

		[PreserveSig]
		[DispId( 115 )]
		void AnnoUISetRGBColorComponents(int Red,int Green,int Blue);

		[PreserveSig]
		[DispId( 116 )]
		bool AnnoObjSaveSelected([MarshalAs(UnmanagedType.BStr)]string FileName);

		/// <summary>
		/// SetUndoLevel, GetUndoLevel, AnnoUIUndo and GetUndoSize make up the undo group. The level
		/// and the size are both 16-bit values.
		/// </summary>
		[PreserveSig]
		[DispId( 117 )]
		bool SetUndoLevel(short Level);

		[PreserveSig]
		[DispId( 118 )]
		short GetUndoLevel();

		[PreserveSig]
		[DispId( 119 )]
		bool AnnoUIUndo();

		[PreserveSig]
		[DispId( 120 )]
		short GetUndoSize();

		[PreserveSig]
		[DispId( 121 )]
		bool AnnoCopyToClipboard();

		[PreserveSig]
		[DispId( 122 )]
		bool AnnoPasteFromClipboard();

		[PreserveSig]
		[DispId( 123 )]
		bool AnnoCutToClipboard();

		/// <summary>
		/// Note text color uses short components, while the general color calls at DispIds 112–115
		/// use int. Each family keeps its own width.
		/// </summary>
		[PreserveSig]
		[DispId( 124 )]
		bool AnnoObjGetNoteTextColor(ref short Red,ref short Green,ref short Blue);

		[PreserveSig]
		[DispId( 125 )]
		bool AnnoUIGetNoteTextColor(ref short Red,ref short Green,ref short Blue);

		[PreserveSig]
		[DispId( 126 )]
		void AnnoObjSetNoteTextColor(short Red,short Green,short Blue);

		[PreserveSig]
		[DispId( 127 )]
		bool AnnoUISetNoteTextColor(short Red,short Green,short Blue);

		[PreserveSig]
		[DispId( 128 )]
		bool AnnoUIRotateObj90();

		[PreserveSig]
		[DispId( 129 )]
		bool AnnoUIRotateObj180();

		[PreserveSig]
		[DispId( 130 )]
		bool AnnoUIRotateObj270();

		/// <summary>
		/// Vertical alignment mirrors horizontal alignment (DispIds 94–97): an int setter on the
		/// object, a bool-returning setter on the UI side, and int getters on both.
		/// </summary>
		[PreserveSig]
		[DispId( 131 )]
		bool AnnoUISetTextVAlign(int lVAlign);

		[PreserveSig]
		[DispId( 132 )]
		int AnnoObjGetTextVAlign();

		[PreserveSig]
		[DispId( 133 )]
		void AnnoObjSetTextVAlign(int lVAlign);

		[PreserveSig]
		[DispId( 134 )]
		int AnnoUIGetTextVAlign();

		[PreserveSig]
		[DispId( 135 )]
		short AnnoUIGetUserMode();

		[PreserveSig]
		[DispId( 136 )]
		bool AnnoUISetUserMode(short Mode);

		/// <summary>
		/// The hyperlink string is the return value, and its type comes back through the ref short.
		/// AnnoObjGetHyperlinkStr and AnnoObjGetHyperlinkType (DispIds 174 and 173) split the same
		/// data into two plain getters.
		/// </summary>
		[PreserveSig]
		[DispId( 137 )]
		[return: MarshalAs(UnmanagedType.BStr)]
		string AnnoObjGetHyperlink(ref short HyperlinkType);

		[PreserveSig]
		[DispId( 138 )]
		bool AnnoObjSetHyperlink([MarshalAs(UnmanagedType.BStr)] string Hyperlink, short Type);

		[PreserveSig]
		[DispId( 139 )]
		[return: MarshalAs(UnmanagedType.BStr)]
		string AnnoUIGetHyperlink(ref short Type);

		[PreserveSig]
		[DispId( 140 )]
		bool AnnoUISetHyperlink([MarshalAs(UnmanagedType.BStr)] string Hyperlink, short Type);

		/// <summary>
		/// None of the GetEvent* getters takes an argument naming an object, so each reads from one
		/// object held inside the component. Several return bool and write their results through
		/// ref parameters.
		/// </summary>
		[PreserveSig]
		[DispId( 141 )]
		short GetEventObjType();

		[PreserveSig]
		[DispId( 142 )]
		void GetEventObjArea(ref int X,ref int Y,ref int Width,ref int Height);

		[PreserveSig]
		[DispId( 143 )]
		bool GetEventObjColorInf(ref short StandardColor, ref short Red, ref short Green, ref short Blue);

		[PreserveSig]
		[DispId( 144 )]
		bool GetEventObjTextColor(ref short Red,ref short Green,ref short Blue);

		[PreserveSig]
		[DispId( 145 )]
		bool GetEventLineWidth(ref short Width);

		[PreserveSig]
		[DispId( 146 )]
		bool GetEventLineType(ref short Type);

		[PreserveSig]
		[DispId( 147 )]
		int GetEventObjOnPage();

		[PreserveSig]
		[DispId( 148 )]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetEventObjText();

		[PreserveSig]
		[DispId( 149 )]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetEventObjFileName();

		/// <summary>
		/// The bitmap comes back as a 64-bit handle value, not as a managed image.
		/// </summary>
		[PreserveSig]
		[DispId( 150 )]
		long GetEventObjBitmap();

		[PreserveSig]
		[DispId( 151 )]
		int GetEventObjStampMode();

		[PreserveSig]
		[DispId( 152 )]
		int GetEventObjOnLayer();

		[PreserveSig]
		[DispId( 153 )]
		bool GetEventObjTextAlign(ref int HAlign, ref int VAlign);

		[PreserveSig]
		[DispId( 154 )]
		bool GetEventObjBorder(ref short Border);

		[PreserveSig]
		[DispId( 155 )]
		bool GetEventObjOpaque(ref short Opaque);

		[PreserveSig]
		[DispId( 156 )]
		short GetEventObjRStampType();

		[PreserveSig]
		[DispId( 157 )]
		short GetEventObjHyperlinkType();

		[PreserveSig]
		[DispId( 158 )]
		[return: MarshalAs( UnmanagedType.BStr )] 
		string GetEventObjHyperlink();

		/// <summary>
		/// This extends AnnoSaveToTiff with a short saving type and int page numbers for both the
		/// annotation side and the TIFF side.
		/// </summary>
		[PreserveSig]
		[DispId( 159 )]
		bool AnnoSaveToTiffExt([MarshalAs( UnmanagedType.BStr )] string FileName,short TagID,short SavingType,int AnnoPage,int TiffPage);

		/// <summary>
		/// A voice file path can be set and read back as a BSTR on the object, and set with a bool
		/// result or read back on the UI side.
		/// </summary>
		[PreserveSig]
		[DispId( 160 )]
		[return: MarshalAs( UnmanagedType.BStr )]
		string AnnoObjGetVoiceFile(); 

		[PreserveSig]
		[DispId( 161 )]
		void AnnoObjSetVoiceFile([MarshalAs( UnmanagedType.BStr )] string VoiceFile);

		[PreserveSig]
		[DispId( 162 )]
		[return: MarshalAs( UnmanagedType.BStr )] 
		string AnnoUIGetVoiceFile();

		[PreserveSig]
		[DispId( 163 )]
		bool AnnoUISetVoiceFile([MarshalAs( UnmanagedType.BStr )] string VoiceFile);

		/// <summary>
		/// These getters take a short selector and return a single int. They give scripting-style
		/// callers the values that AnnoObjGetRect, AnnoObjGetPos and AnnoObjGetSize return through
		/// ref parameters.
		/// </summary>
		[PreserveSig]
		[DispId( 164 )]
		int AnnoObjGetRectCoords(short RectCorner);

		[PreserveSig]
		[DispId( 165 )]
		int AnnoUIGetUpdateRectCoords(short RectCorner);

		[PreserveSig]
		[DispId( 166 )]
		int AnnoObjGetPosCoords(short Coordinate);

		[PreserveSig]
		[DispId( 167 )]
		int AnnoObjGetSizeCoords(short Direction);

		[PreserveSig]
		[DispId( 168 )]
		int AnnoObjGetFontProps(short PropertyType);

		/// <summary>
		/// This is the only member that reports an error code. Methods that return void give no
		/// other signal of failure.
		/// </summary>
		[PreserveSig]
		[DispId( 169 )]
		int GetLastAnnoError();

		[PreserveSig]
		[DispId( 170 )]
		[return: MarshalAs( UnmanagedType.BStr )] 
		string AnnoObjGetFontFaceName();

		[PreserveSig]
		[DispId( 171 )]
		int AnnoObjGetRGBColorComponent(short Component);

		[PreserveSig]
		[DispId( 172 )]
		int AnnoObjGetNoteTextColorComps(short Component);

		[PreserveSig]
		[DispId( 173 )]
		short AnnoObjGetHyperlinkType();

		[PreserveSig]
		[DispId( 174 )]
		[return: MarshalAs( UnmanagedType.BStr )] 
		string AnnoObjGetHyperlinkStr();

		[PreserveSig]
		[DispId( 175 )]
		int AnnoUIGetRGBColorComponent(short Component);

		[PreserveSig]
		[DispId( 176 )]
		int AnnoUIGetNoteTextColorComps(short Component);

		[PreserveSig]
		[DispId( 177 )]
		[return: MarshalAs( UnmanagedType.BStr )] 
		string AnnoUIGetHyperlinkStr();

		[PreserveSig]
		[DispId( 178 )]
		short AnnoUIGetHyperlinkType();

		/// <summary>
		/// This takes a short selector and returns one int, in the same style as the selector
		/// getters at DispIds 164–168.
		/// </summary>
		[PreserveSig]
		[DispId( 179 )]
		int GetEventObjProperties(short Property);

		[PreserveSig]
		[DispId( 180 )]
		bool SetLayerNumberAt(short Layer, short Index);

		[PreserveSig]
		[DispId( 181 )]
		short GetLayerNumberAt(short Index);

		[PreserveSig]
		[DispId( 182 )]
		bool SetNumberOfLayers(short nLayers);

		/// <summary>
		/// It takes no arguments, so it can only act on layer values stored by earlier calls.
		/// </summary>
		[PreserveSig]
		[DispId( 183 )]
		bool SetLayersExt();

		/// <summary>
		/// Background color is read one component at a time through a short selector. It is written
		/// as three shorts in one call that returns bool.
		/// </summary>
		[PreserveSig]
		[DispId( 184 )]
		int AnnoObjGetBKColor(short Component);

		[PreserveSig]
		[DispId( 185 )]
		int AnnoUIGetBKColor(short Component);

		[PreserveSig]
		[DispId( 186 )]
		bool AnnoObjSetBKColor(short Red, short Green, short Blue);

		[PreserveSig]
		[DispId( 187 )]
		bool AnnoUISetBKColor(short Red, short Green, short Blue);

		[PreserveSig]
		[DispId( 188 )]
		bool GetEventObjBKColor(ref short Red, ref short Green, ref short Blue);

		/// <summary>
		/// The returned long is the menu handle. It is passed to every later custom-menu member and
		/// to OnMouseDownExt, and it is given back through AnnoDeleteCustomMenu.
		/// </summary>
		[PreserveSig]
		[DispId( 189 )]
		long AnnoCreateCustomMenu();

		[PreserveSig]
		[DispId( 190 )]
		void AnnoDeleteCustomMenu(long Menu);

		/// <summary>
		/// Each item is added with its name, enabled and checked states, and an int return value.
		/// The return value can later be changed or read with AnnoSetMenuItemReturnValue and
		/// AnnoGetMenuItemReturnValue.
		/// </summary>
		[PreserveSig]
		[DispId( 191 )]
		bool AnnoAddCustomMenuItem(long Menu, [MarshalAs( UnmanagedType.BStr )] string MenuItemName, bool Enabled, bool Checked, int RetValue);

		[PreserveSig]
		[DispId( 192 )]
		bool AnnoCheckMenuItem(long Menu, int MenuItem, bool Checked);

		[PreserveSig]
		[DispId( 193 )]
		bool AnnoIsMenuItemChecked(long Menu, int MenuItem);

		[PreserveSig]
		[DispId( 194 )]
		bool AnnoEnableMenuItem(long Menu, int MenuItem, bool Enabled);

		[PreserveSig]
		[DispId( 195 )]
		bool AnnoIsMenuItemEnabled(long Menu, int MenuItem);

		[PreserveSig]
		[DispId( 196 )]
		bool AnnoSetMenuItemReturnValue(long Menu, int MenuItem, int RetValue);

		[PreserveSig]
		[DispId( 197 )]
		int  AnnoGetMenuItemReturnValue(long Menu, int MenuItem);

		[PreserveSig]
		[DispId( 198 )]
		bool AnnoSetMenuItemName(long Menu, int MenuItem, [MarshalAs( UnmanagedType.BStr )] string MenuItemName);

		[PreserveSig]
		[DispId( 199 )]
		[return: MarshalAs( UnmanagedType.BStr )] 
		string AnnoGetMenuItemName(long Menu, int MenuItem);

		/// <summary>
		/// The count is read for one menu handle, and items on that menu are addressed by an int
		/// MenuItem.
		/// </summary>
		[PreserveSig]
		[DispId( 200 )]
		int AnnoGetMenuItemsCount(long Menu);

		[PreserveSig]
		[DispId( 201 )]
		bool OnMouseDownExt(long hMenu, long hDC, short Button, short Shift, int X, int Y);

		[PreserveSig]
		[DispId( 202 )]
		bool AnnoSetDisplayAreaSize(int lOffsetX, int lOffsetY, int lWidth, int lHeight);

		/// <summary>
		/// The window handle is passed as a 64-bit long, like the device-context handles.
		/// </summary>
		[PreserveSig]
		[DispId( 203 )]
		bool AnnoSetDisplayWindow(long hwndDisplay);

		/// <summary>
		/// The data is passed as a long value together with an int size, plus the page number and
		/// the horizontal and vertical DPI.
		/// </summary>
		[PreserveSig]
		[DispId( 204 )]
		bool LoadWangAnnotations(long WangData, int WangDataSize, int PageNumber, int DPIX, int DPIY);

		/// <summary>
		/// The TIFF file and a DLL name are both passed as BSTRs, along with int page and tag
		/// numbers.
		/// </summary>
		[PreserveSig]
		[DispId( 205 )]
		bool LoadWangAnnotationsFromTIFF([MarshalAs( UnmanagedType.BStr )] string szTiffFileName,  int PageNumber, int TagNumber, [MarshalAs( UnmanagedType.BStr )] string szTiffDllName);

		/// <summary>
		/// Shape type is typed as ShapeType in both directions here. The object setter returns int,
		/// and the UI setter returns bool.
		/// </summary>
		[PreserveSig]
		[DispId( 206 )]
		ShapeType AnnoObjGetShapeType();

		[PreserveSig]
		[DispId( 207 )]
		ShapeType AnnoUIGetShapeType();

		[PreserveSig]
		[DispId( 208 )]
		int AnnoObjSetShapeType(ShapeType ShapeType);

		[PreserveSig]
		[DispId( 209 )]
		bool AnnoUISetShapeType(ShapeType ShapeType);

		/// <summary>
		/// The text-editor background is read one component at a time using an RGBComponents
		/// selector, and is set with three shorts.
		/// </summary>
		[PreserveSig]
		[DispId( 210 )]
		short AnnoUIGetTextEditorBackground(RGBComponents Component);

		[PreserveSig]
		[DispId( 211 )]
		void AnnoUISetTextEditorBackground(short Red, short Green, short Blue);

		/// <summary>
		/// The timer hook takes no arguments and returns bool.
		/// </summary>
		[PreserveSig]
		[DispId( 212 )]
		bool AnnoUIOnTimer();

		[PreserveSig]
		[DispId( 213 )]
		bool AnnoUIIsTextEditorBackgroundTransparent();

		[PreserveSig]
		[DispId( 214 )]
		void AnnoUISetTextEditorBackgroundTransparent();

		[PreserveSig]
		[DispId( 215 )]
		void AnnoSetDefaultCheckBoxSize(int size);

		[PreserveSig]
		[DispId( 216 )]
		int AnnoGetDefaultCheckBoxSize();

		[PreserveSig]
		[DispId( 217 )]
		void AnnoSetDefaultCheckBoxState(bool Checked);

		[PreserveSig]
		[DispId( 218 )]
		bool AnnoGetDefaultCheckBoxState();

		/// <summary>
		/// The setter takes a MarkType, but the getter below returns int. To read the value back
		/// typed, cast it, as in (MarkType)AnnoGetDefaultCheckBoxType(). The same split applies to
		/// TextboxType, DateTimeFormat, TimeStyle and DateStyle further down.
		/// </summary>
		[PreserveSig]
		[DispId( 219 )]
		void AnnoSetDefaultCheckBoxType(MarkType Type);

		[PreserveSig]
		[DispId( 220 )]
		int AnnoGetDefaultCheckBoxType();

		[PreserveSig]
		[DispId( 221 )]
		void AnnoObjSetCheckBoxType(MarkType Type);

		[PreserveSig]
		[DispId( 222 )]
		int AnnoObjGetCheckBoxType();

		[PreserveSig]
		[DispId( 223 )]
		void AnnoObjSetCheckBoxChecked(bool Checked);

		[PreserveSig]
		[DispId( 224 )]
		bool AnnoObjGetCheckBoxChecked();

		[PreserveSig]
		[DispId( 225 )]
		void AnnoObjSetCheckBoxFieldName([MarshalAs(UnmanagedType.BStr)] string fieldName);

		[PreserveSig]
		[DispId( 226 )]
		[return: MarshalAs(UnmanagedType.BStr)]
		string AnnoObjGetCheckBoxFieldName();

		[PreserveSig]
		[DispId( 227 )]
		void AnnoObjSetCheckBoxRequired(bool required);

		[PreserveSig]
		[DispId( 228 )]
		bool AnnoObjGetCheckBoxRequired();

		[PreserveSig]
		[DispId( 229 )]
		void AnnoObjSetCheckBoxTooltip([MarshalAs(UnmanagedType.BStr)] string tooltip);

		[PreserveSig]
		[DispId( 230 )]
		[return: MarshalAs(UnmanagedType.BStr)]
		string AnnoObjGetCheckBoxTooltip();

		[PreserveSig]
		[DispId( 231 )]
		void AnnoObjSetCheckBoxGroup([MarshalAs(UnmanagedType.BStr)] string group);

		[PreserveSig]
		[DispId( 232 )]
		[return: MarshalAs(UnmanagedType.BStr)]
		string AnnoObjGetCheckBoxGroup();

		[PreserveSig]
		[DispId( 233 )]
		void AnnoObjSetCheckBoxNote([MarshalAs(UnmanagedType.BStr)] string note);

		[PreserveSig]
		[DispId( 234 )]
		[return: MarshalAs(UnmanagedType.BStr)]
		string AnnoObjGetCheckBoxNote();

		[PreserveSig]
		[DispId( 235 )]
		void AnnoObjSetCheckBoxValueIfChecked([MarshalAs(UnmanagedType.BStr)] string value);

		[PreserveSig]
		[DispId( 236 )]
		[return: MarshalAs(UnmanagedType.BStr)]
		string AnnoObjGetCheckBoxValueIfChecked();

		[PreserveSig]
		[DispId( 237 )]
		void AnnoObjSetCheckBoxTabIndex(int TabIndex);

		[PreserveSig]
		[DispId( 238 )]
		int AnnoObjGetCheckBoxTabIndex();

		[PreserveSig]
		[DispId( 239 )]
		void AnnoObjSetCheckBoxSizeInPoints(int sizeInPoints);

		[PreserveSig]
		[DispId( 240 )]
		int AnnoObjGetCheckBoxSizeInPoints();

		/// <summary>
		/// Check-box colors are set as three shorts and read back one component at a time through
		/// RGBComponents. Text boxes, multiline text boxes and date-time fields use the same
		/// pattern for their colors.
		/// </summary>
		[PreserveSig]
		[DispId( 241 )]
		void AnnoObjSetCheckBoxBackgroundColor(short Red, short Green, short Blue);

		[PreserveSig]
		[DispId( 242 )]
		int AnnoObjGetCheckBoxBackgroundColor(RGBComponents Component);

		[PreserveSig]
		[DispId( 243 )]
		void AnnoObjSetCheckBoxMarkColor(short Red, short Green, short Blue);

		[PreserveSig]
		[DispId( 244 )]
		int AnnoObjGetCheckBoxMarkColor(RGBComponents Component);

		[PreserveSig]
		[DispId( 245 )]
		[return: MarshalAs(UnmanagedType.BStr)]
		string AnnoObjGetTextboxFieldName();

		[PreserveSig]
		[DispId( 246 )]
		void AnnoObjSetTextboxFieldName([MarshalAs(UnmanagedType.BStr)] string fieldName);

		[PreserveSig]
		[DispId( 247 )]
		void AnnoObjSetTextboxText([MarshalAs(UnmanagedType.BStr)] string Text);

		[PreserveSig]
		[DispId( 248 )]
		[return: MarshalAs(UnmanagedType.BStr)]
		string AnnoObjGetTextboxText();

		[PreserveSig]
		[DispId( 249 )]
		void AnnoObjSetTextboxPlaceHolderText([MarshalAs(UnmanagedType.BStr)] string placeholderText);

		[PreserveSig]
		[DispId( 250 )]
		[return: MarshalAs(UnmanagedType.BStr)]
		string AnnoObjGetTextboxPlaceHolderText();

		[PreserveSig]
		[DispId( 251 )]
		void AnnoObjSetTextboxMaxCharacters(int maxCharacters);

		[PreserveSig]
		[DispId( 252 )]
		int AnnoObjGetTextboxMaxCharacters();

		[PreserveSig]
		[DispId( 253 )]
		void AnnoObjSetTextboxRequired(bool required);

		[PreserveSig]
		[DispId( 254 )]
		bool AnnoObjGetTextboxRequired();

		[PreserveSig]
		[DispId( 255 )]
		void AnnoObjSetTextboxTooltip([MarshalAs(UnmanagedType.BStr)] string tooltip);

		[PreserveSig]
		[DispId( 256 )]
		[return: MarshalAs(UnmanagedType.BStr)]
		string AnnoObjGetTextboxTooltip();

		[PreserveSig]
		[DispId( 257 )]
		void AnnoObjSetTextboxNote([MarshalAs(UnmanagedType.BStr)] string note);

		[PreserveSig]
		[DispId( 258 )]
		[return: MarshalAs(UnmanagedType.BStr)]
		string AnnoObjGetTextboxNote();

		[PreserveSig]
		[DispId( 259 )]
		void AnnoObjSetTextboxPattern([MarshalAs(UnmanagedType.BStr)] string pattern);

		[PreserveSig]
		[DispId( 260 )]
		[return: MarshalAs(UnmanagedType.BStr)]
		string AnnoObjGetTextboxPattern();

		/// <summary>
		/// The type is set as TextboxType but returned by AnnoObjGetTextboxType as int, so reading
		/// it back typed needs a cast.
		/// </summary>
		[PreserveSig]
		[DispId( 261 )]
		void AnnoObjSetTextboxType(TextboxType Type);

		[PreserveSig]
		[DispId( 262 )]
		int AnnoObjGetTextboxType();

		[PreserveSig]
		[DispId( 263 )]
		void AnnoObjSetTextboxTabIndex(int TabIndex);

		[PreserveSig]
		[DispId( 264 )]
		int AnnoObjGetTextboxTabIndex();

		[PreserveSig]
		[DispId( 265 )]
		void AnnoObjSetTextboxBorderLeft(bool BorderLeft);

		[PreserveSig]
		[DispId( 266 )]
		bool AnnoObjGetTextboxBorderLeft();

		[PreserveSig]
		[DispId( 267 )]
		void AnnoObjSetTextboxBorderTop(bool BorderTop);

		[PreserveSig]
		[DispId( 268 )]
		bool AnnoObjGetTextboxBorderTop();

		[PreserveSig]
		[DispId( 269 )]
		void AnnoObjSetTextboxBorderRight(bool BorderRight);

		[PreserveSig]
		[DispId( 270 )]
		bool AnnoObjGetTextboxBorderRight();

		[PreserveSig]
		[DispId( 271 )]
		void AnnoObjSetTextboxBorderBottom(bool BorderBottom);

		[PreserveSig]
		[DispId( 272 )]
		bool AnnoObjGetTextboxBorderBottom();

		/// <summary>
		/// Border thickness is the one double-valued setting in the text-box group. The multiline
		/// and date-time groups have matching double members at DispIds 309/310 and 353/354.
		/// </summary>
		[PreserveSig]
		[DispId( 273 )]
		void AnnoObjSetTextboxBorderThickness(double BorderThickness);

		[PreserveSig]
		[DispId( 274 )]
		double AnnoObjGetTextboxBorderThickness();

		[PreserveSig]
		[DispId( 275 )]
		void AnnoObjSetTextboxTextColor(short Red, short Green, short Blue);

		[PreserveSig]
		[DispId( 276 )]
		int AnnoObjGetTextboxTextColor(RGBComponents Component);

		[PreserveSig]
		[DispId( 277 )]
		void AnnoObjSetTextboxBackgroundColor(short Red, short Green, short Blue);

		[PreserveSig]
		[DispId( 278 )]
		int AnnoObjGetTextboxBackgroundColor(RGBComponents Component);

		[PreserveSig]
		[DispId( 279 )]
		void AnnoObjSetTextboxBorderColor(short Red, short Green, short Blue);

		[PreserveSig]
		[DispId( 280 )]
		int AnnoObjGetTextboxBorderColor(RGBComponents Component);

		/// <summary>
		/// The text box has a number-of-cells setting, and a type setting at DispId 261, that the
		/// multiline group does not have.
		/// </summary>
		[PreserveSig]
		[DispId( 281 )]
		void AnnoObjSetTextboxNumberOfCells(int NumberOfCells);

		[PreserveSig]
		[DispId( 282 )]
		int AnnoObjGetTextboxNumberOfCells();

		/// <summary>
		/// The multiline text-box members repeat the single-line set, from field name to border
		/// color, without type or number of cells.
		/// </summary>
		[PreserveSig]
		[DispId( 283 )]
		[return: MarshalAs(UnmanagedType.BStr)]
		string AnnoObjGetMultilineTextboxFieldName();

		[PreserveSig]
		[DispId( 284 )]
		void AnnoObjSetMultilineTextboxFieldName([MarshalAs(UnmanagedType.BStr)] string fieldName);

		[PreserveSig]
		[DispId( 285 )]
		void AnnoObjSetMultilineTextboxText([MarshalAs(UnmanagedType.BStr)] string Text);

		[PreserveSig]
		[DispId( 286 )]
		[return: MarshalAs(UnmanagedType.BStr)]
		string AnnoObjGetMultilineTextboxText();

		[PreserveSig]
		[DispId( 287 )]
		void AnnoObjSetMultilineTextboxPlaceHolderText([MarshalAs(UnmanagedType.BStr)] string placeholderText);

		[PreserveSig]
		[DispId( 288 )]
		[return: MarshalAs(UnmanagedType.BStr)]
		string AnnoObjGetMultilineTextboxPlaceHolderText();

		[PreserveSig]
		[DispId( 289 )]
		void AnnoObjSetMultilineTextboxMaxCharacters(int maxCharacters);

		[PreserveSig]
		[DispId( 290 )]
		int AnnoObjGetMultilineTextboxMaxCharacters();

		[PreserveSig]
		[DispId( 291 )]
		void AnnoObjSetMultilineTextboxRequired(bool required);

		[PreserveSig]
		[DispId( 292 )]
		bool AnnoObjGetMultilineTextboxRequired();

		[PreserveSig]
		[DispId( 293 )]
		void AnnoObjSetMultilineTextboxTooltip([MarshalAs(UnmanagedType.BStr)] string tooltip);

		[PreserveSig]
		[DispId( 294 )]
		[return: MarshalAs(UnmanagedType.BStr)]
		string AnnoObjGetMultilineTextboxTooltip();

		[PreserveSig]
		[DispId( 295 )]
		void AnnoObjSetMultilineTextboxNote([MarshalAs(UnmanagedType.BStr)] string note);

		[PreserveSig]
		[DispId( 296 )]
		[return: MarshalAs(UnmanagedType.BStr)]
		string AnnoObjGetMultilineTextboxNote();

		[PreserveSig]
		[DispId( 297 )]
		void AnnoObjSetMultilineTextboxPattern([MarshalAs(UnmanagedType.BStr)] string pattern);

		[PreserveSig]
		[DispId( 298 )]
		[return: MarshalAs(UnmanagedType.BStr)]
		string AnnoObjGetMultilineTextboxPattern();

		[PreserveSig]
		[DispId( 299 )]
		void AnnoObjSetMultilineTextboxTabIndex(int TabIndex);

		[PreserveSig]
		[DispId( 300 )]
		int AnnoObjGetMultilineTextboxTabIndex();

		[PreserveSig]
		[DispId( 301 )]
		void AnnoObjSetMultilineTextboxBorderLeft(bool BorderLeft);

		[PreserveSig]
		[DispId( 302 )]
		bool AnnoObjGetMultilineTextboxBorderLeft();

		[PreserveSig]
		[DispId( 303 )]
		void AnnoObjSetMultilineTextboxBorderTop(bool BorderTop);

		[PreserveSig]
		[DispId( 304 )]
		bool AnnoObjGetMultilineTextboxBorderTop();

		[PreserveSig]
		[DispId( 305 )]
		void AnnoObjSetMultilineTextboxBorderRight(bool BorderRight);

		[PreserveSig]
		[DispId( 306 )]
		bool AnnoObjGetMultilineTextboxBorderRight();

		[PreserveSig]
		[DispId( 307 )]
		void AnnoObjSetMultilineTextboxBorderBottom(bool BorderBottom);

		[PreserveSig]
		[DispId( 308 )]
		bool AnnoObjGetMultilineTextboxBorderBottom();

		[PreserveSig]
		[DispId( 309 )]
		void AnnoObjSetMultilineTextboxBorderThickness(double BorderThickness);

		[PreserveSig]
		[DispId( 310 )]
		double AnnoObjGetMultilineTextboxBorderThickness();

		[PreserveSig]
		[DispId( 311 )]
		void AnnoObjSetMultilineTextboxTextColor(short Red, short Green, short Blue);

		[PreserveSig]
		[DispId( 312 )]
		int AnnoObjGetMultilineTextboxTextColor(RGBComponents Component);

		[PreserveSig]
		[DispId( 313 )]
		void AnnoObjSetMultilineTextboxBackgroundColor(short Red, short Green, short Blue);

		[PreserveSig]
		[DispId( 314 )]
		int AnnoObjGetMultilineTextboxBackgroundColor(RGBComponents Component);

		[PreserveSig]
		[DispId( 315 )]
		void AnnoObjSetMultilineTextboxBorderColor(short Red, short Green, short Blue);

		[PreserveSig]
		[DispId( 316 )]
		int AnnoObjGetMultilineTextboxBorderColor(RGBComponents Component);
		
		/// <summary>
		/// The date-time value crosses the dispatch boundary as an automation DATE and arrives as
		/// System.DateTime. The text, minimum and maximum members below carry date-time values as
		/// strings instead.
		/// </summary>
		[PreserveSig]
		[DispId( 317 )]
		DateTime AnnoObjGetDateTime();

		[PreserveSig]
		[DispId( 318 )]
		void AnnoObjSetDateTime(DateTime dateTime);

		[PreserveSig]
		[DispId( 319 )]
		[return: MarshalAs(UnmanagedType.BStr)]
		string AnnoObjGetDateTimeFieldName();

		[PreserveSig]
		[DispId( 320 )]
		void AnnoObjSetDateTimeFieldName([MarshalAs(UnmanagedType.BStr)] string fieldName);

		[PreserveSig]
		[DispId( 321 )]
		[return: MarshalAs(UnmanagedType.BStr)]
		string AnnoObjGetDateTimeText();

		[PreserveSig]
		[DispId( 322 )]
		void AnnoObjSetDateTimeText([MarshalAs(UnmanagedType.BStr)] string Text);

		[PreserveSig]
		[DispId( 323 )]
		[return: MarshalAs(UnmanagedType.BStr)]
		string AnnoObjGetDateTimeNote();

		[PreserveSig]
		[DispId( 324 )]
		void AnnoObjSetDateTimeNote([MarshalAs(UnmanagedType.BStr)] string note);

		[PreserveSig]
		[DispId( 325 )]
		[return: MarshalAs(UnmanagedType.BStr)]
		string AnnoObjGetMinDateTimeText();

		[PreserveSig]
		[DispId( 326 )]
		void AnnoObjSetMinDateTimeText([MarshalAs(UnmanagedType.BStr)] string Text);

		[PreserveSig]
		[DispId( 327 )]
		[return: MarshalAs(UnmanagedType.BStr)]
		string AnnoObjGetMaxDateTimeText();

		[PreserveSig]
		[DispId( 328 )]
		void AnnoObjSetMaxDateTimeText([MarshalAs(UnmanagedType.BStr)] string Text);

		[PreserveSig]
		[DispId( 329 )]
		int AnnoObjGetDateTimeFormat();

		/// <summary>
		/// The format is set as DateTimeFormat but returned by AnnoObjGetDateTimeFormat as int. The
		/// time-style and date-style pairs below follow the same split.
		/// </summary>
		[PreserveSig]
		[DispId( 330 )]
		void AnnoObjSetDateTimeFormat(DateTimeFormat format);

		[PreserveSig]
		[DispId( 331 )]
		bool AnnoObjGetDateTimeRequired();

		[PreserveSig]
		[DispId( 332 )]
		void AnnoObjSetDateTimeRequired(bool required);

		[PreserveSig]
		[DispId( 333 )]
		[return: MarshalAs(UnmanagedType.BStr)]
		string AnnoObjGetDateTimeTooltip();

		[PreserveSig]
		[DispId( 334 )]
		void AnnoObjSetDateTimeTooltip([MarshalAs(UnmanagedType.BStr)] string tooltip);

		[PreserveSig]
		[DispId( 335 )]
		int AnnoObjGetDateTimeTabIndex();

		[PreserveSig]
		[DispId( 336 )]
		void AnnoObjSetDateTimeTabIndex(int TabIndex);

		[PreserveSig]
		[DispId( 337 )]
		int AnnoObjGetDateTime_TimeStyle();

		[PreserveSig]
		[DispId( 338 )]
		void AnnoObjSetDateTime_TimeStyle(TimeStyle style);

		[PreserveSig]
		[DispId( 339 )]
		int AnnoObjGetDateTimeStyle();

		[PreserveSig]
		[DispId( 340 )]
		void AnnoObjSetDateTimeStyle(DateStyle style);

		[PreserveSig]
		[DispId( 341 )]
		void AnnoObjSetDateTimeBorderColor(short Red, short Green, short Blue);

		[PreserveSig]
		[DispId( 342 )]
		int AnnoObjGetDateTimeBorderColor(RGBComponents Component);

		[PreserveSig]
		[DispId( 343 )]
		void AnnoObjSetDateTimeBackgroundColor(short Red, short Green, short Blue);

		[PreserveSig]
		[DispId( 344 )]
		int AnnoObjGetDateTimeBackgroundColor(RGBComponents Component);

		[PreserveSig]
		[DispId( 345 )]
		void AnnoObjSetDateTimeBorderLeft(bool BorderLeft);

		[PreserveSig]
		[DispId( 346 )]
		bool AnnoObjGetDateTimeBorderLeft();

		[PreserveSig]
		[DispId( 347 )]
		void AnnoObjSetDateTimeBorderTop(bool BorderTop);

		[PreserveSig]
		[DispId( 348 )]
		bool AnnoObjGetDateTimeBorderTop();

		[PreserveSig]
		[DispId( 349 )]
		void AnnoObjSetDateTimeBorderRight(bool BorderRight);

		[PreserveSig]
		[DispId( 350 )]
		bool AnnoObjGetDateTimeBorderRight();

		[PreserveSig]
		[DispId( 351 )]
		void AnnoObjSetDateTimeBorderBottom(bool BorderBottom);

		[PreserveSig]
		[DispId( 352 )]
		bool AnnoObjGetDateTimeBorderBottom();

		[PreserveSig]
		[DispId( 353 )]
		void AnnoObjSetDateTimeBorderThickness(double BorderThickness);

		[PreserveSig]
		[DispId( 354 )]
		double AnnoObjGetDateTimeBorderThickness();

		[PreserveSig]
		[DispId( 355 )]
		void AnnoObjSetDateTimeTextColor(short Red, short Green, short Blue);

		[PreserveSig]
		[DispId( 356 )]
		int AnnoObjGetDateTimeTextColor(RGBComponents Component);

		[PreserveSig]
		[DispId( 357 )]
		void AnnoObjSetDateTimePlaceHolderText([MarshalAs(UnmanagedType.BStr)] string placeholderText);

		[PreserveSig]
		[DispId( 358 )]
		[return: MarshalAs(UnmanagedType.BStr)]
		string AnnoObjGetDateTimePlaceHolderText();

		/// <summary>
		/// The click count can be read, increased by one with the next member, or set directly to
		/// any int.
		/// </summary>
		[PreserveSig]
		[DispId( 359 )]
		int AnnoObjGetDateTimeNumberOfClicks();

		[PreserveSig]
		[DispId( 360 )]
		void AnnoObjIncDateTimeNumberOfClicks();

		[PreserveSig]
		[DispId( 361 )]
		void AnnoObjSetDateTimeNumberOfClicks(int clicks);

		/// <summary>
		/// Individual annotation menu items are enabled or disabled by AnnoMenuItem value, one item
		/// per call.
		/// </summary>
		[PreserveSig]
		[DispId( 362 )]
		void AnnoUIEnableAnnoMenuItem(AnnoMenuItem item);

		[PreserveSig]
		[DispId( 363 )]
		void AnnoUIDisableAnnoMenuItem(AnnoMenuItem item);
		
		/// <summary>
		/// -552 is the standard automation dispatch ID for an About box, so this member follows
		/// that convention rather than the component's own numbering.
		/// </summary>
		[PreserveSig]
		[DispId( -552 )]
		void AboutBox();
	}
}
