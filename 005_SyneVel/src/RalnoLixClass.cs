/*
 * Exposes a native COM control to managed code. Every member is an extern declaration with no
 * managed body, so each call is marshaled by the runtime and forwarded to the native instance
 * created for this class, and results come back the same way. Strings travel as BSTRs, ref
 * parameters let the native side write values back into caller variables, enums cross as their
 * integer values, and DateTime crosses as an OLE Automation date. Most methods take no argument
 * naming the object, page or menu item they act on, so the target comes from state inside the
 * native instance. Calls that create or select something therefore decide what later calls affect.
 */
namespace SyneVel
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// This type is a runtime-callable wrapper: ComImport makes the runtime create the native
    /// coclass registered under this GUID, so the GUID must match the registered class exactly or
    /// construction fails. With ClassInterfaceType.None no class interface is generated and
    /// callers reach the members only through the interfaces listed in the base list.
    /// ComSourceInterfaces names the event source interface as a null-separated list, and the
    /// trailing "\0\0" ends that list.
    /// </summary>
    [Guid("B27DC3CE-FF81-4DCF-9B80-0E69D61BED2A")]
    [ComSourceInterfaces("SyneVel._DRalnoLixEvents\0\0")]
    [TypeLibType(TypeLibTypeFlags.FControl | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class RalnoLixClass : _DRalnoLix, RalnoLix, _DRalnoLixEvents_Event
    {
        /// <summary>
        /// Every member here follows the same pattern. InternalCall with extern means the body
        /// lives in the runtime's COM forwarding, not in managed code. PreserveSig means the
        /// signature is used as written, so a failing call returns its result value instead of
        /// turning an HRESULT into an exception. The DispId values are the dispatch member IDs of
        /// the type library, and late-bound callers and event sinks match members by these numbers.
        /// Renumbering or reusing one breaks those callers even if the name stays the same.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern bool DeleteAnnoObj(long hDC);
        /// <summary>
        /// The device context is typed as a 64-bit long. A handle held in an IntPtr is passed as
        /// handle.ToInt64(), which widens a 32-bit handle without changing its value. The void
        /// return gives the caller no status for the drawing.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern void AnnoDrawAll(long hDC);
        /// <summary>
        /// Only the device context is passed, with no argument naming an object. Which object gets
        /// drawn is therefore decided by selection state inside the native instance, so a select or
        /// create call has to come first.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern void AnnoObjDraw(long hDC);
        /// <summary>
        /// Same parameter list and return type as AnnoObjDraw; only the DispId differs (4 against
        /// 5). Swapping the two numbers would give no type or argument error at all: a late-bound
        /// caller would just run the other routine.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern void AnnoObjDrawFrame(long hDC);
        /// <summary>
        /// X and Y are 32-bit signed ints, the same width that AnnoObjPtInObj and AnnoObjSetPos
        /// take. A point taken from one call can be handed to the others without narrowing, and
        /// negative values can be passed.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(6)]
        public virtual extern int AnnoObjSelect(int X, int Y);
        /// <summary>
        /// Type is a 16-bit short, so an int value needs an explicit cast, and values past 32767
        /// wrap: (short)40000 becomes -25536. AnnoUISetNewObject takes the same short width for its
        /// Type argument.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(7)]
        public virtual extern int CreateAnnoObj(short Type);
        /// <summary>
        /// Takes no arguments. Whatever it returns can only depend on selection state left by
        /// earlier calls on this same instance, so calling it twice in a row can give different
        /// results.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(8)]
        public virtual extern int AnnoObjSelectNext();
        /// <summary>
        /// Unlike AnnoObjSelect, which takes a point, this takes the device context. Pass the same
        /// handle width used for the drawing calls.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(9)]
        public virtual extern void AnnoObjDeselect(long hDC);
        /// <summary>
        /// Position and size are set by two separate calls. AnnoObjGetPos and AnnoObjGetSize read
        /// them back through ref parameters, and the single-value forms AnnoObjGetPosCoords and
        /// AnnoObjGetSizeCoords read them one number per call.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(10)]
        public virtual extern void AnnoObjSetPos(int X, int Y);
        /// <summary>
        /// Width and Height are signed ints, so the signature itself does not stop zero or negative
        /// values; any check happens on the native side or nowhere.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(11)]
        public virtual extern void AnnoObjSetSize(int Width, int Height);
        /// <summary>
        /// Color goes across as one int. AnnoObjSetRGBColorComponents instead takes three separate
        /// ints, and AnnoObjGetColor returns the single-int form for reading back.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(12)]
        public virtual extern void AnnoObjSetColor(int Color);
        /// <summary>
        /// Line width is an int here but line type is a short in the next setter. The matching
        /// getters keep those widths: AnnoObjGetLineWidth returns int and AnnoObjGetLineType
        /// returns short.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(13)]
        public virtual extern void AnnoObjSetLineWidth(int Width);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(14)]
        public virtual extern void AnnoObjSetLineType(short Type);
        /// <summary>
        /// The marshaler builds a BSTR copy of FileName for the duration of the call and frees it
        /// afterwards. By COM convention for an in BSTR, the native side has to make its own copy
        /// if it keeps the name. A null string arrives as a null BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(15)]
        public virtual extern void AnnoObjSetStampFile([MarshalAs(UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// The DIB handle crosses as a plain 64-bit number. The marshaler copies only that number,
        /// not the memory behind it, so the caller keeps the memory valid for as long as the native
        /// side uses it.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(16)]
        public virtual extern void AnnoObjSetStampDIB(long hDib);
        /// <summary>
        /// Getters from here to AnnoObjGetObjType return their value directly. There is no separate
        /// success flag, so a caller cannot tell from the return alone whether an object was
        /// selected.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(17)]
        public virtual extern int AnnoObjGetColor();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(18)]
        public virtual extern int AnnoObjGetLineWidth();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(19)]
        public virtual extern short AnnoObjGetLineType();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(20)]
        public virtual extern short AnnoObjGetObjType();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(21)]
        public virtual extern void AnnoObjAddChar(short Char);
        /// <summary>
        /// bool crosses as a VARIANT_BOOL by the COM interop default. A native true value of -1
        /// therefore reads as true on the managed side.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(22)]
        public virtual extern void AnnoObjSetEditMode(bool Mode);
        /// <summary>
        /// The int result is returned as-is. It takes the same X and Y widths as AnnoObjSelect, so
        /// the same point can be tested before selecting.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(23)]
        public virtual extern int AnnoObjPtInObj(int X, int Y);
        /// <summary>
        /// Page is a short here, but GetCurrentPage returns an int and AnnoSaveToTiffExt takes int
        /// pages. A page number read back above 32767 cannot be passed here without wrapping, for
        /// example (short)32768 becomes -32768.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(24)]
        public virtual extern void AnnoSelectPage(short Page);
        /// <summary>
        /// The three rotations are separate entry points with no angle argument and no return
        /// value. Turning by 270 degrees is one call to AnnoRotateObj270, not three calls to
        /// AnnoRotateObj90, unless the native side treats those as equal.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(25)]
        public virtual extern void AnnoRotateObj90();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(26)]
        public virtual extern void AnnoRotateObj180();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(27)]
        public virtual extern void AnnoRotateObj270();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(28)]
        public virtual extern void AnnoFlipHorizontalObj();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(29)]
        public virtual extern void AnnoFlipVerticalObj();
        /// <summary>
        /// Paint handling takes the device context to draw into and returns nothing. Painting
        /// problems therefore surface only through state read back later, such as GetLastAnnoError.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(30)]
        public virtual extern void AnnoUIOnPaint(long hDC);
        /// <summary>
        /// The AnnoUI rotation and flip calls take no arguments and return nothing. Their
        /// bool-returning counterparts are AnnoUIRotateObj90, AnnoUIRotateObj180 and
        /// AnnoUIRotateObj270 at DispIds 128 to 130.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(31)]
        public virtual extern void AnnoUIRotate90();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(32)]
        public virtual extern void AnnoUIRotate180();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(33)]
        public virtual extern void AnnoUIRotate270();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(34)]
        public virtual extern void AnnoUIFlipHorizontal();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(35)]
        public virtual extern void AnnoUIFlipVertical();
        /// <summary>
        /// The four mouse entry points share one signature: device context, Button and Shift as
        /// shorts, then X and Y as ints. Because they differ only by DispId (36 to 39), a caller
        /// routing window messages must pick the member by name. A mix-up would still compile and
        /// run.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(36)]
        public virtual extern bool OnMouseDown(long hDC, short Button, short Shift, int X, int Y);
        /// <summary>
        /// Same argument layout as OnMouseDown. The bool result is the only value handed back to
        /// the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(37)]
        public virtual extern bool OnMouseUp(long hDC, short Button, short Shift, int X, int Y);
        /// <summary>
        /// Move events can arrive many times per second. Each call is a full marshaled COM call
        /// carrying the same five arguments as the button calls.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(38)]
        public virtual extern bool OnMouseMove(long hDC, short Button, short Shift, int X, int Y);
        /// <summary>
        /// A double click reaches the control through this call as well as whatever the down and up
        /// calls receive; the caller decides which calls to make for one gesture.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(39)]
        public virtual extern bool OnMouseDblClick(long hDC, short Button, short Shift, int X, int Y);
        /// <summary>
        /// KeyCode and Shift are shorts. A key value held as an int or as a Keys enum has to be
        /// cast, and values above 32767 wrap.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(40)]
        public virtual extern bool AnnoUIOnKeyUp(long hDC, short KeyCode, short Shift);
        /// <summary>
        /// Key down and key up share this signature and differ only by DispId (41 against 40).
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(41)]
        public virtual extern bool AnnoUIOnKeyDown(long hDC, short KeyCode, short Shift);
        /// <summary>
        /// The AnnoUISet calls here return bool, while the AnnoObjSet calls with the same kind of
        /// argument return void. Only these setters give the caller a status.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(42)]
        public virtual extern bool AnnoUISetLineType(short Type);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(43)]
        public virtual extern bool AnnoUISetLineWidth(int Width);
        /// <summary>
        /// Dib is a 64-bit long passed by value. As with the stamp DIB, only the number is copied
        /// across, never the image memory.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(44)]
        public virtual extern bool AnnoUISetImage(long Dib);
        /// <summary>
        /// Type is a short like CreateAnnoObj's, but nothing comes back, so a rejected type gives
        /// no return value to check.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(45)]
        public virtual extern void AnnoUISetNewObject(short Type);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(46)]
        public virtual extern void AnnoUISelect(long hDC);
        /// <summary>
        /// The four bool switches below (change, enable UI, recalc, draw frames) each take one
        /// VARIANT_BOOL and return nothing. AnnoUIGetEnableUI reads back only the enable-UI switch.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(47)]
        public virtual extern void AnnoUISetChange(bool Flag);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(48)]
        public virtual extern void AnnoUIEnableUI(bool Flag);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(49)]
        public virtual extern void AnnoUISetRecalc(bool Flag);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(50)]
        public virtual extern void AnnoUIEnableDrawFrames(bool Flag);
        /// <summary>
        /// The getters up to AnnoUIGetEnableUI return their value directly. The widths match the
        /// setters: int for width and color, short for line type and object type.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(51)]
        public virtual extern int AnnoUIGetLineWidth();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(52)]
        public virtual extern short AnnoUIGetLineType();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(53)]
        public virtual extern int AnnoUIGetColor();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(54)]
        public virtual extern short AnnoUIGetType();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(55)]
        public virtual extern int AnnoUIGetMode();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(56)]
        public virtual extern bool AnnoUIGetSaved();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(57)]
        public virtual extern bool AnnoUIGetEnableUI();
        /// <summary>
        /// Mirrors AnnoUISetLineType and AnnoUISetLineWidth in returning bool, unlike
        /// AnnoObjSetColor, which returns void.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(58)]
        public virtual extern bool AnnoUISetColor(int Color);
        /// <summary>
        /// Each ref argument passes the address of a caller variable that the native side writes
        /// into. C# requires ref variables to be assigned first, for example int l = 0, t = 0, r =
        /// 0, b = 0. If the call fills in 10, 20, 110 and 70, then Right minus Left gives 100 and
        /// Bottom minus Top gives 50.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(59)]
        public virtual extern void AnnoUIGetUpdateRect(ref int Left, ref int Top, ref int Right, ref int Bottom);
        /// <summary>
        /// The returned BSTR is turned into a managed string and then freed by the marshaler, so
        /// the caller never frees anything. A null BSTR comes back as a null string, so check for
        /// null before using string members.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(60)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoGetVersion();
        /// <summary>
        /// Same four-ref shape as AnnoUIGetUpdateRect, with the same rule that every variable is
        /// assigned before the call. AnnoObjGetRectCoords returns the same kind of data one int per
        /// call.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(61)]
        public virtual extern void AnnoObjGetRect(ref int Left, ref int Top, ref int Right, ref int Bottom);
        /// <summary>
        /// A null return is possible whenever the native side hands back a null BSTR. String
        /// members such as Length should follow a null check.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(62)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoObjGetText();
        /// <summary>
        /// Two ref ints are written in one call. The single-value alternative is
        /// AnnoObjGetPosCoords, which takes a short selector and needs no ref locals.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(63)]
        public virtual extern void AnnoObjGetPos(ref int X, ref int Y);
        /// <summary>
        /// Same pattern as AnnoObjGetPos. AnnoObjGetSizeCoords is the per-value form, chosen by a
        /// short Direction.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(64)]
        public virtual extern void AnnoObjGetSize(ref int Width, ref int Height);
        /// <summary>
        /// The fourteen parameters follow the field order of the Win32 LOGFONT structure, from
        /// Height through FaceName. Positional calls are easy to shift by one, and a shift would
        /// compile whenever the two neighbouring parameters share a type. C# named arguments guard
        /// against that.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(65)]
        public virtual extern void AnnoObjSetFont(int Height, int Width, int Escapement, int Orientation, int Weight, bool Italic, bool Underline, bool StrikeOut, short CharSet, short OutPrecision, short ClipPrecision, short Quality, short PitchAndFamily, [MarshalAs(UnmanagedType.BStr)] string FaceName);
        /// <summary>
        /// Width and Height are ints with no status returned, like the other extent and size
        /// setters.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(66)]
        public virtual extern void AnnoUISetExtent(int Width, int Height);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(67)]
        public virtual extern bool AnnoUIOnChar(long hDC, short KeyCode);
        /// <summary>
        /// Loading from a TIFF takes a file name and a short tag number. The bool result is the
        /// only sign of success, and GetLastAnnoError returns an int that can be read afterwards.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(68)]
        public virtual extern bool AnnoLoadFromTiff([MarshalAs(UnmanagedType.BStr)] string FileName, short TagID);
        /// <summary>
        /// Plain file load: same BSTR rules as the other path parameters, with a bool result.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(69)]
        public virtual extern bool AnnoLoadFromFile([MarshalAs(UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// Save counterpart of AnnoLoadFromTiff, with the same argument types. AnnoSaveToTiffExt
        /// adds a saving type and two page numbers.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(70)]
        public virtual extern bool AnnoSaveToTiff([MarshalAs(UnmanagedType.BStr)] string FileName, short TagID);
        /// <summary>
        /// Takes only the file name. Compare AnnoObjSaveSelected, which has the same signature
        /// under a different DispId.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(71)]
        public virtual extern bool AnnoSaveToFile([MarshalAs(UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// Returns a 64-bit long, not the bool the save calls return. The value crosses as a plain
        /// number, so who owns the result is not settled by the marshaler.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(72)]
        public virtual extern long AnnoBurnin(long hDib);
        /// <summary>
        /// Page is a short, matching AnnoSelectPage and not the int that GetCurrentPage returns.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(73)]
        public virtual extern void DeleteObjectsFromPage(short Page);
        /// <summary>
        /// The DIB handle is the only input. Like the other hDib parameters, only the number
        /// crosses.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(74)]
        public virtual extern void AnnoSetDPI(long hDib);
        /// <summary>
        /// The same fourteen values as AnnoObjSetFont, in the same order, all by reference, so one
        /// set of locals can round-trip: read them, change one, pass them all to the setter.
        /// FaceName is an in/out BSTR. The marshaler sends the current string and replaces the
        /// local with what comes back, and every ref local must be assigned before the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(75)]
        public virtual extern bool AnnoObjGetFont(ref int Height, ref int Width, ref int Escapement, ref int Orientation, ref int Weight, ref bool Italic, ref bool Underline, ref bool StrikeOut, ref short CharSet, ref short OutPrecision, ref short ClipPrecision, ref short Quality, ref short PitchAndFamily, [MarshalAs(UnmanagedType.BStr)] ref string FaceName);
        /// <summary>
        /// Stamp mode is an int on these two methods, while the StampMode property below uses the
        /// StampMode enum. Converting between them is a cast in C#.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(76)]
        public virtual extern void AnnoObjSetStampMode(int StampMode);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(77)]
        public virtual extern int AnnoObjGetStampMode();
        /// <summary>
        /// Page comes back as an int, wider than the short that AnnoSelectPage and
        /// DeleteObjectsFromPage accept.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(78)]
        public virtual extern int GetCurrentPage();
        /// <summary>
        /// Layer is an int here and in GetCurrentLayer, but SetLayers, GetLayers and the indexed
        /// layer calls use shorts. Values above 32767 cannot pass through the short calls
        /// unchanged.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(79)]
        public virtual extern void SelectLayer(int Layer);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(80)]
        public virtual extern int GetCurrentLayer();
        /// <summary>
        /// Layers is passed by reference, so the native side receives the address of the caller's
        /// short variable. NumOfLayers travels by value beside it.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(81)]
        public virtual extern bool SetLayers(ref short Layers, short NumOfLayers);
        /// <summary>
        /// Same shape as SetLayers, with MaxLayer by value and a short result. The indexed calls
        /// SetLayerNumberAt and GetLayerNumberAt exchange one layer per call and need no ref
        /// variable.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(82)]
        public virtual extern short GetLayers(ref short Layers, short MaxLayer);
        /// <summary>
        /// Returns a short with no arguments, so the count it reports depends only on earlier layer
        /// calls on this instance.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(83)]
        public virtual extern short GetLayerNumber();
        /// <summary>
        /// The object's layer is an int both when set and when read back through AnnoObjGetLayer.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(84)]
        public virtual extern void AnnoObjSetLayer(int Layer);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(85)]
        public virtual extern int AnnoObjGetLayer();
        /// <summary>
        /// Unlike most AnnoObjSet calls, this one returns an int. The text crosses as a BSTR copy
        /// that is freed after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(86)]
        public virtual extern int AnnoObjSetText([MarshalAs(UnmanagedType.BStr)] string Text);
        /// <summary>
        /// The AnnoRotateObjFont calls and the AnnoOrientationObjFont calls are seven parameterless
        /// entry points, one per angle. The 0 degree form exists only in the orientation group.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(87)]
        public virtual extern void AnnoRotateObjFont90();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(88)]
        public virtual extern void AnnoRotateObjFont180();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(89)]
        public virtual extern void AnnoRotateObjFont270();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(90)]
        public virtual extern void AnnoOrientationObjFont0();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(91)]
        public virtual extern void AnnoOrientationObjFont90();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(92)]
        public virtual extern void AnnoOrientationObjFont180();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(93)]
        public virtual extern void AnnoOrientationObjFont270();
        /// <summary>
        /// Alignment is an int going in and coming back. The UI variant below returns bool on set,
        /// like the other AnnoUISet calls.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(94)]
        public virtual extern void AnnoObjSetTextAlign(int Align);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(95)]
        public virtual extern int AnnoObjGetTextAlign();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(96)]
        public virtual extern bool AnnoUISetTextAlign(int Align);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(97)]
        public virtual extern int AnnoUIGetTextAlign();
        /// <summary>
        /// The border is set with a bool but read back as an int from AnnoObjGetBorder and
        /// AnnoUIGetBorder, so compare the result with zero rather than casting it to bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(98)]
        public virtual extern void AnnoObjSetBorder(bool DrawBorder);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(99)]
        public virtual extern int AnnoObjGetBorder();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(100)]
        public virtual extern bool AnnoUISetBorder(bool DrawBorder);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(101)]
        public virtual extern int AnnoUIGetBorder();
        /// <summary>
        /// The opaque flag follows the border pattern: bool in, int out for both the object and the
        /// UI forms.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(102)]
        public virtual extern void AnnoObjSetOpaque(bool OpaqueNote);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(103)]
        public virtual extern int AnnoObjGetOpaque();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(104)]
        public virtual extern bool AnnoUISetOpaque(bool OpaqueNote);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(105)]
        public virtual extern int AnnoUIGetOpaque();
        /// <summary>
        /// The metafile path crosses as a BSTR with no status returned. AnnoUISetMetafile takes the
        /// same argument and returns bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(106)]
        public virtual extern void AnnoObjSetMetafile([MarshalAs(UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// RubberStampType is a short in both set calls and in the three getters, so values
        /// round-trip without widening.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(107)]
        public virtual extern void AnnoObjSetRubberStamp(short RubberStampType);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(108)]
        public virtual extern short AnnoObjGetRubberStamp();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(109)]
        public virtual extern short AnnoUIGetRubberStamp();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(110)]
        public virtual extern bool AnnoUISetMetafile([MarshalAs(UnmanagedType.BStr)] string FileName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(111)]
        public virtual extern bool AnnoUISetRubberStamp(short RubberStampType);
        /// <summary>
        /// Three ref ints are filled in one call, and the bool result can be tested before the
        /// values are used. The ref variables must be ints, since C# refuses to pass a short or a
        /// long by ref where an int is declared.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(112)]
        public virtual extern bool AnnoObjGetRGBColorComponents(ref int Red, ref int Green, ref int Blue);
        /// <summary>
        /// The setters take three ints by value and return nothing. The note text color methods use
        /// shorts for the same three channels, so reusing these variables there needs casts.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(113)]
        public virtual extern void AnnoObjSetRGBColorComponents(int Red, int Green, int Blue);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(114)]
        public virtual extern bool AnnoUIGetRGBColorComponents(ref int Red, ref int Green, ref int Blue);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(115)]
        public virtual extern void AnnoUISetRGBColorComponents(int Red, int Green, int Blue);
        /// <summary>
        /// Same argument type as AnnoSaveToFile under another DispId, so the two can be confused
        /// without any compile error.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(116)]
        public virtual extern bool AnnoObjSaveSelected([MarshalAs(UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// Level is a short, so an int depth needs an explicit cast, and (short)40000 would arrive
        /// as -25536. The level is read back with GetUndoLevel.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(117)]
        public virtual extern bool SetUndoLevel(short Level);
        /// <summary>
        /// Undo depth is a 16-bit value. SetUndoLevel returns whether the level was accepted.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(118)]
        public virtual extern short GetUndoLevel();
        /// <summary>
        /// Undo takes no arguments and reports with a bool. GetUndoSize returns a short, read
        /// separately from the undo level.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(119)]
        public virtual extern bool AnnoUIUndo();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(120)]
        public virtual extern short GetUndoSize();
        /// <summary>
        /// The three clipboard calls take no arguments and return bool. What they copy, cut or
        /// paste comes from selection state inside the native instance.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(121)]
        public virtual extern bool AnnoCopyToClipboard();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(122)]
        public virtual extern bool AnnoPasteFromClipboard();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(123)]
        public virtual extern bool AnnoCutToClipboard();
        /// <summary>
        /// These color components are refs to shorts, not ints. Callers need short locals; int
        /// variables from AnnoObjGetRGBColorComponents cannot be passed by ref here.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(124)]
        public virtual extern bool AnnoObjGetNoteTextColor(ref short Red, ref short Green, ref short Blue);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(125)]
        public virtual extern bool AnnoUIGetNoteTextColor(ref short Red, ref short Green, ref short Blue);
        /// <summary>
        /// The object setter returns void while AnnoUISetNoteTextColor returns bool, which matches
        /// the Obj and UI split elsewhere.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(126)]
        public virtual extern void AnnoObjSetNoteTextColor(short Red, short Green, short Blue);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(127)]
        public virtual extern bool AnnoUISetNoteTextColor(short Red, short Green, short Blue);
        /// <summary>
        /// These three UI rotations return bool, unlike AnnoUIRotate90 to AnnoUIRotate270, which
        /// return nothing.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(128)]
        public virtual extern bool AnnoUIRotateObj90();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(129)]
        public virtual extern bool AnnoUIRotateObj180();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(130)]
        public virtual extern bool AnnoUIRotateObj270();
        /// <summary>
        /// The UI setter takes the vertical alignment as an int and returns bool; the object setter
        /// and both getters use plain ints.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(131)]
        public virtual extern bool AnnoUISetTextVAlign(int lVAlign);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(132)]
        public virtual extern int AnnoObjGetTextVAlign();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(133)]
        public virtual extern void AnnoObjSetTextVAlign(int lVAlign);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(134)]
        public virtual extern int AnnoUIGetTextVAlign();
        /// <summary>
        /// User mode is a short both ways, and the setter reports with a bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(135)]
        public virtual extern short AnnoUIGetUserMode();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(136)]
        public virtual extern bool AnnoUISetUserMode(short Mode);
        /// <summary>
        /// Gives back two values from one call: the string as the return value and the link type
        /// written into HyperlinkType. HyperlinkType must be assigned before the call because it is
        /// a C# ref.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(137)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoObjGetHyperlink(ref short HyperlinkType);
        /// <summary>
        /// Type travels as a short by value here, matching the ref short that the getter fills.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(138)]
        public virtual extern bool AnnoObjSetHyperlink([MarshalAs(UnmanagedType.BStr)] string Hyperlink, short Type);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(139)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoUIGetHyperlink(ref short Type);
        /// <summary>
        /// The UI form of the hyperlink setter has the same signature as the object form and also
        /// returns bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(140)]
        public virtual extern bool AnnoUISetHyperlink([MarshalAs(UnmanagedType.BStr)] string Hyperlink, short Type);
        /// <summary>
        /// The GetEvent calls take no argument saying which event they describe. They read whatever
        /// event object state the native instance holds at the moment of the call, so they belong
        /// inside the matching event handler.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(141)]
        public virtual extern short GetEventObjType();
        /// <summary>
        /// Four ref ints are written in one call: X, Y, Width and Height, not left, top, right and
        /// bottom as in AnnoObjGetRect. To get the right edge, add Width to X: X 10 and Width 100
        /// give 110.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(142)]
        public virtual extern void GetEventObjArea(ref int X, ref int Y, ref int Width, ref int Height);
        /// <summary>
        /// StandardColor and the three components are all refs to shorts, written together, and the
        /// bool result can be tested first.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(143)]
        public virtual extern bool GetEventObjColorInf(ref short StandardColor, ref short Red, ref short Green, ref short Blue);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(144)]
        public virtual extern bool GetEventObjTextColor(ref short Red, ref short Green, ref short Blue);
        /// <summary>
        /// Line width comes back as a ref short here, narrower than the int that
        /// AnnoObjGetLineWidth returns.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(145)]
        public virtual extern bool GetEventLineWidth(ref short Width);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(146)]
        public virtual extern bool GetEventLineType(ref short Type);
        /// <summary>
        /// Page and layer for the event object come back as ints, wider than the short that
        /// AnnoSelectPage accepts.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(147)]
        public virtual extern int GetEventObjOnPage();
        /// <summary>
        /// Null BSTRs come back as null strings. Text and file name can be null when the event
        /// object carries none.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(148)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetEventObjText();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(149)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetEventObjFileName();
        /// <summary>
        /// The bitmap comes back as a 64-bit long. Only the number crosses, and the marshaler takes
        /// no ownership of what it refers to.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(150)]
        public virtual extern long GetEventObjBitmap();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(151)]
        public virtual extern int GetEventObjStampMode();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(152)]
        public virtual extern int GetEventObjOnLayer();
        /// <summary>
        /// Two alignment values are written through refs in one call, and the bool result can be
        /// tested before using them.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(153)]
        public virtual extern bool GetEventObjTextAlign(ref int HAlign, ref int VAlign);
        /// <summary>
        /// Border and opaque come back as refs to shorts for events, while the object getters
        /// return ints for the same properties.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(154)]
        public virtual extern bool GetEventObjBorder(ref short Border);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(155)]
        public virtual extern bool GetEventObjOpaque(ref short Opaque);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(156)]
        public virtual extern short GetEventObjRStampType();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(157)]
        public virtual extern short GetEventObjHyperlinkType();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(158)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetEventObjHyperlink();
        /// <summary>
        /// TagID and SavingType are shorts while AnnoPage and TiffPage are ints. Keep track of the
        /// two page arguments, which share a type, so swapping them compiles.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(159)]
        public virtual extern bool AnnoSaveToTiffExt([MarshalAs(UnmanagedType.BStr)] string FileName, short TagID, short SavingType, int AnnoPage, int TiffPage);
        /// <summary>
        /// The voice file path follows the usual BSTR pattern: a copy going in, and a converted and
        /// freed string coming back.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(160)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoObjGetVoiceFile();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(161)]
        public virtual extern void AnnoObjSetVoiceFile([MarshalAs(UnmanagedType.BStr)] string VoiceFile);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(162)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoUIGetVoiceFile();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(163)]
        public virtual extern bool AnnoUISetVoiceFile([MarshalAs(UnmanagedType.BStr)] string VoiceFile);
        /// <summary>
        /// One int per call, chosen by the short RectCorner. No ref locals are needed, so four
        /// calls replace one AnnoObjGetRect.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(164)]
        public virtual extern int AnnoObjGetRectCoords(short RectCorner);
        /// <summary>
        /// This is the single-value form of AnnoUIGetUpdateRect. RectCorner chooses which value one
        /// call returns, so the whole rectangle takes four calls.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(165)]
        public virtual extern int AnnoUIGetUpdateRectCoords(short RectCorner);
        /// <summary>
        /// Position and size each have a single-value reader chosen by a short argument.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(166)]
        public virtual extern int AnnoObjGetPosCoords(short Coordinate);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(167)]
        public virtual extern int AnnoObjGetSizeCoords(short Direction);
        /// <summary>
        /// Font properties come one int per call, chosen by a short. Only the face name needs its
        /// own reader, AnnoObjGetFontFaceName, because it is a string.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(168)]
        public virtual extern int AnnoObjGetFontProps(short PropertyType);
        /// <summary>
        /// Takes no arguments and returns an int, so the value reflects whatever the native
        /// instance recorded last. Read it right after the call it should describe, before another
        /// call can change it.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(169)]
        public virtual extern int GetLastAnnoError();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(170)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoObjGetFontFaceName();
        /// <summary>
        /// These per-component readers take a short selector and return an int, unlike the
        /// ref-based calls above that fill three values at once.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(171)]
        public virtual extern int AnnoObjGetRGBColorComponent(short Component);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(172)]
        public virtual extern int AnnoObjGetNoteTextColorComps(short Component);
        /// <summary>
        /// Hyperlink type and string are also available as two separate calls. Their return types
        /// match the two outputs of AnnoObjGetHyperlink.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(173)]
        public virtual extern short AnnoObjGetHyperlinkType();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(174)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoObjGetHyperlinkStr();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(175)]
        public virtual extern int AnnoUIGetRGBColorComponent(short Component);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(176)]
        public virtual extern int AnnoUIGetNoteTextColorComps(short Component);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(177)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoUIGetHyperlinkStr();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(178)]
        public virtual extern short AnnoUIGetHyperlinkType();
        /// <summary>
        /// The selector is a short and the result an int. The meaning of each selector value is set
        /// by the native side.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(179)]
        public virtual extern int GetEventObjProperties(short Property);
        /// <summary>
        /// Layer and Index are both shorts, so swapping them compiles. SetNumberOfLayers and
        /// SetLayersExt complete this by-value alternative to SetLayers.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(180)]
        public virtual extern bool SetLayerNumberAt(short Layer, short Index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(181)]
        public virtual extern short GetLayerNumberAt(short Index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(182)]
        public virtual extern bool SetNumberOfLayers(short nLayers);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(183)]
        public virtual extern bool SetLayersExt();
        /// <summary>
        /// Background color is read one component per call, as an int, and written as three shorts
        /// with a bool result for both the object and UI forms.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(184)]
        public virtual extern int AnnoObjGetBKColor(short Component);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(185)]
        public virtual extern int AnnoUIGetBKColor(short Component);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(186)]
        public virtual extern bool AnnoObjSetBKColor(short Red, short Green, short Blue);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(187)]
        public virtual extern bool AnnoUISetBKColor(short Red, short Green, short Blue);
        /// <summary>
        /// Fills three refs to shorts in one call, like GetEventObjTextColor.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(188)]
        public virtual extern bool GetEventObjBKColor(ref short Red, ref short Green, ref short Blue);
        /// <summary>
        /// Returns a 64-bit value that the following menu calls take as their Menu argument, and
        /// that OnMouseDownExt takes as hMenu. Create comes first, then items are added and changed
        /// through that value, and AnnoDeleteCustomMenu takes it last.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(189)]
        public virtual extern long AnnoCreateCustomMenu();
        /// <summary>
        /// Takes the value from AnnoCreateCustomMenu. After this call, later menu calls should not
        /// be given the same value again.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(190)]
        public virtual extern void AnnoDeleteCustomMenu(long Menu);
        /// <summary>
        /// Each item carries a name, enabled and checked flags, and an int RetValue. The item's
        /// return value can later be read with AnnoGetMenuItemReturnValue and changed with
        /// AnnoSetMenuItemReturnValue.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(191)]
        public virtual extern bool AnnoAddCustomMenuItem(long Menu, [MarshalAs(UnmanagedType.BStr)] string MenuItemName, bool Enabled, bool Checked, int RetValue);
        /// <summary>
        /// The check, enable and return-value calls address an item by the Menu value plus an int
        /// MenuItem. Each setter reports with a bool and each reader returns the current state.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(192)]
        public virtual extern bool AnnoCheckMenuItem(long Menu, int MenuItem, bool Checked);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(193)]
        public virtual extern bool AnnoIsMenuItemChecked(long Menu, int MenuItem);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(194)]
        public virtual extern bool AnnoEnableMenuItem(long Menu, int MenuItem, bool Enabled);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(195)]
        public virtual extern bool AnnoIsMenuItemEnabled(long Menu, int MenuItem);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(196)]
        public virtual extern bool AnnoSetMenuItemReturnValue(long Menu, int MenuItem, int RetValue);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(197)]
        public virtual extern int AnnoGetMenuItemReturnValue(long Menu, int MenuItem);
        /// <summary>
        /// The item name crosses as a BSTR in both directions; a null name comes back as a null
        /// string.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(198)]
        public virtual extern bool AnnoSetMenuItemName(long Menu, int MenuItem, [MarshalAs(UnmanagedType.BStr)] string MenuItemName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(199)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoGetMenuItemName(long Menu, int MenuItem);
        /// <summary>
        /// Returns the item count as an int for the given Menu value, which lets a loop walk the
        /// items.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(200)]
        public virtual extern int AnnoGetMenuItemsCount(long Menu);
        /// <summary>
        /// Same arguments as OnMouseDown with the custom menu value added in front, so a caller
        /// with a custom menu uses this entry point instead.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(201)]
        public virtual extern bool OnMouseDownExt(long hMenu, long hDC, short Button, short Shift, int X, int Y);
        /// <summary>
        /// Offset and size are four ints, and the bool result is the only status.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(202)]
        public virtual extern bool AnnoSetDisplayAreaSize(int lOffsetX, int lOffsetY, int lWidth, int lHeight);
        /// <summary>
        /// A window handle from IntPtr is passed as handle.ToInt64(), as with the device contexts.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(203)]
        public virtual extern bool AnnoSetDisplayWindow(long hwndDisplay);
        /// <summary>
        /// WangData is a 64-bit long sent next to an int size. When the long holds the address of
        /// managed memory, that memory must be pinned, for example with a GCHandle or fixed, for
        /// the whole call.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(204)]
        public virtual extern bool LoadWangAnnotations(long WangData, int WangDataSize, int PageNumber, int DPIX, int DPIY);
        /// <summary>
        /// Two BSTR paths and two ints. Both strings are copies that the marshaler frees after the
        /// call.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(205)]
        public virtual extern bool LoadWangAnnotationsFromTIFF([MarshalAs(UnmanagedType.BStr)] string szTiffFileName, int PageNumber, int TagNumber, [MarshalAs(UnmanagedType.BStr)] string szTiffDllName);
        /// <summary>
        /// ShapeType crosses as its underlying integer. A value not defined in the enum still casts
        /// in C# without error, for example (ShapeType)99.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(206)]
        public virtual extern ShapeType AnnoObjGetShapeType();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(207)]
        public virtual extern ShapeType AnnoUIGetShapeType();
        /// <summary>
        /// The object setter returns an int while the UI setter returns bool, so the two results
        /// cannot be checked the same way.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(208)]
        public virtual extern int AnnoObjSetShapeType(ShapeType ShapeType);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(209)]
        public virtual extern bool AnnoUISetShapeType(ShapeType ShapeType);
        /// <summary>
        /// The getter takes an RGBComponents value and returns one channel as a short. The setter
        /// takes all three channels as shorts.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(210)]
        public virtual extern short AnnoUIGetTextEditorBackground(RGBComponents Component);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(211)]
        public virtual extern void AnnoUISetTextEditorBackground(short Red, short Green, short Blue);
        /// <summary>
        /// Takes nothing and returns bool. A caller driving it from a timer makes one marshaled
        /// call per tick.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(212)]
        public virtual extern bool AnnoUIOnTimer();
        /// <summary>
        /// The transparent state has a reader and a setter with no arguments.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(213)]
        public virtual extern bool AnnoUIIsTextEditorBackgroundTransparent();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(214)]
        public virtual extern void AnnoUISetTextEditorBackgroundTransparent();
        /// <summary>
        /// The default checkbox size is an int going in and coming back.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(215)]
        public virtual extern void AnnoSetDefaultCheckBoxSize(int size);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(216)]
        public virtual extern int AnnoGetDefaultCheckBoxSize();
        /// <summary>
        /// The default checked state is a bool both ways.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(217)]
        public virtual extern void AnnoSetDefaultCheckBoxState(bool Checked);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(218)]
        public virtual extern bool AnnoGetDefaultCheckBoxState();
        /// <summary>
        /// The setter takes MarkType but the getter returns int, so reading back needs
        /// (MarkType)AnnoGetDefaultCheckBoxType(). The cast succeeds even for values that MarkType
        /// does not define.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(219)]
        public virtual extern void AnnoSetDefaultCheckBoxType(MarkType Type);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(220)]
        public virtual extern int AnnoGetDefaultCheckBoxType();
        /// <summary>
        /// Same MarkType in, int out pattern as the default checkbox type.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(221)]
        public virtual extern void AnnoObjSetCheckBoxType(MarkType Type);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(222)]
        public virtual extern int AnnoObjGetCheckBoxType();
        /// <summary>
        /// The checked state of the object is a bool both ways, unlike the border and opaque flags,
        /// which read back as int.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(223)]
        public virtual extern void AnnoObjSetCheckBoxChecked(bool Checked);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(224)]
        public virtual extern bool AnnoObjGetCheckBoxChecked();
        /// <summary>
        /// The checkbox string properties (field name, tooltip, group, note and value if checked)
        /// each have a BSTR setter and a BSTR getter, and any getter can return null.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(225)]
        public virtual extern void AnnoObjSetCheckBoxFieldName([MarshalAs(UnmanagedType.BStr)] string fieldName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(226)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoObjGetCheckBoxFieldName();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(227)]
        public virtual extern void AnnoObjSetCheckBoxRequired(bool required);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(228)]
        public virtual extern bool AnnoObjGetCheckBoxRequired();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(229)]
        public virtual extern void AnnoObjSetCheckBoxTooltip([MarshalAs(UnmanagedType.BStr)] string tooltip);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(230)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoObjGetCheckBoxTooltip();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(231)]
        public virtual extern void AnnoObjSetCheckBoxGroup([MarshalAs(UnmanagedType.BStr)] string group);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(232)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoObjGetCheckBoxGroup();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(233)]
        public virtual extern void AnnoObjSetCheckBoxNote([MarshalAs(UnmanagedType.BStr)] string note);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(234)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoObjGetCheckBoxNote();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(235)]
        public virtual extern void AnnoObjSetCheckBoxValueIfChecked([MarshalAs(UnmanagedType.BStr)] string value);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(236)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoObjGetCheckBoxValueIfChecked();
        /// <summary>
        /// Tab index and size in points are ints both ways.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(237)]
        public virtual extern void AnnoObjSetCheckBoxTabIndex(int TabIndex);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(238)]
        public virtual extern int AnnoObjGetCheckBoxTabIndex();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(239)]
        public virtual extern void AnnoObjSetCheckBoxSizeInPoints(int sizeInPoints);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(240)]
        public virtual extern int AnnoObjGetCheckBoxSizeInPoints();
        /// <summary>
        /// The color setters take three shorts, while the getters take an RGBComponents selector
        /// and return one channel as an int. A full color therefore needs three get calls.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(241)]
        public virtual extern void AnnoObjSetCheckBoxBackgroundColor(short Red, short Green, short Blue);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(242)]
        public virtual extern int AnnoObjGetCheckBoxBackgroundColor(RGBComponents Component);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(243)]
        public virtual extern void AnnoObjSetCheckBoxMarkColor(short Red, short Green, short Blue);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(244)]
        public virtual extern int AnnoObjGetCheckBoxMarkColor(RGBComponents Component);
        /// <summary>
        /// The textbox members repeat the checkbox pattern for strings, ints and bools, and add
        /// pattern, type, cell count and per-side border flags.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(245)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoObjGetTextboxFieldName();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(246)]
        public virtual extern void AnnoObjSetTextboxFieldName([MarshalAs(UnmanagedType.BStr)] string fieldName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(247)]
        public virtual extern void AnnoObjSetTextboxText([MarshalAs(UnmanagedType.BStr)] string Text);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(248)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoObjGetTextboxText();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(249)]
        public virtual extern void AnnoObjSetTextboxPlaceHolderText([MarshalAs(UnmanagedType.BStr)] string placeholderText);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(250)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoObjGetTextboxPlaceHolderText();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(251)]
        public virtual extern void AnnoObjSetTextboxMaxCharacters(int maxCharacters);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(252)]
        public virtual extern int AnnoObjGetTextboxMaxCharacters();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(253)]
        public virtual extern void AnnoObjSetTextboxRequired(bool required);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(254)]
        public virtual extern bool AnnoObjGetTextboxRequired();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(255)]
        public virtual extern void AnnoObjSetTextboxTooltip([MarshalAs(UnmanagedType.BStr)] string tooltip);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(256)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoObjGetTextboxTooltip();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(257)]
        public virtual extern void AnnoObjSetTextboxNote([MarshalAs(UnmanagedType.BStr)] string note);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(258)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoObjGetTextboxNote();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(259)]
        public virtual extern void AnnoObjSetTextboxPattern([MarshalAs(UnmanagedType.BStr)] string pattern);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(260)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoObjGetTextboxPattern();
        /// <summary>
        /// TextboxType goes in as an enum and comes back as an int, so reading it back needs a
        /// cast.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(261)]
        public virtual extern void AnnoObjSetTextboxType(TextboxType Type);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(262)]
        public virtual extern int AnnoObjGetTextboxType();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(263)]
        public virtual extern void AnnoObjSetTextboxTabIndex(int TabIndex);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(264)]
        public virtual extern int AnnoObjGetTextboxTabIndex();
        /// <summary>
        /// Each border side has its own bool setter and getter, so setting all four edges takes
        /// four calls.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(265)]
        public virtual extern void AnnoObjSetTextboxBorderLeft(bool BorderLeft);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(266)]
        public virtual extern bool AnnoObjGetTextboxBorderLeft();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(267)]
        public virtual extern void AnnoObjSetTextboxBorderTop(bool BorderTop);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(268)]
        public virtual extern bool AnnoObjGetTextboxBorderTop();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(269)]
        public virtual extern void AnnoObjSetTextboxBorderRight(bool BorderRight);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(270)]
        public virtual extern bool AnnoObjGetTextboxBorderRight();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(271)]
        public virtual extern void AnnoObjSetTextboxBorderBottom(bool BorderBottom);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(272)]
        public virtual extern bool AnnoObjGetTextboxBorderBottom();
        /// <summary>
        /// Border thickness is a double, passed by value as an 8-byte float, the only
        /// floating-point setting in the textbox group.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(273)]
        public virtual extern void AnnoObjSetTextboxBorderThickness(double BorderThickness);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(274)]
        public virtual extern double AnnoObjGetTextboxBorderThickness();
        /// <summary>
        /// The textbox colors follow the checkbox scheme: three shorts in, one int channel out per
        /// RGBComponents value.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(275)]
        public virtual extern void AnnoObjSetTextboxTextColor(short Red, short Green, short Blue);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(276)]
        public virtual extern int AnnoObjGetTextboxTextColor(RGBComponents Component);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(277)]
        public virtual extern void AnnoObjSetTextboxBackgroundColor(short Red, short Green, short Blue);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(278)]
        public virtual extern int AnnoObjGetTextboxBackgroundColor(RGBComponents Component);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(279)]
        public virtual extern void AnnoObjSetTextboxBorderColor(short Red, short Green, short Blue);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(280)]
        public virtual extern int AnnoObjGetTextboxBorderColor(RGBComponents Component);
        /// <summary>
        /// The cell count is an int both ways.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(281)]
        public virtual extern void AnnoObjSetTextboxNumberOfCells(int NumberOfCells);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(282)]
        public virtual extern int AnnoObjGetTextboxNumberOfCells();
        /// <summary>
        /// The multiline textbox members mirror the single-line textbox ones, with their own
        /// DispIds but without type or cell-count members. Code written for one group needs its
        /// method names changed to move to the other.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(283)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoObjGetMultilineTextboxFieldName();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(284)]
        public virtual extern void AnnoObjSetMultilineTextboxFieldName([MarshalAs(UnmanagedType.BStr)] string fieldName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(285)]
        public virtual extern void AnnoObjSetMultilineTextboxText([MarshalAs(UnmanagedType.BStr)] string Text);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(286)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoObjGetMultilineTextboxText();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(287)]
        public virtual extern void AnnoObjSetMultilineTextboxPlaceHolderText([MarshalAs(UnmanagedType.BStr)] string placeholderText);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(288)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoObjGetMultilineTextboxPlaceHolderText();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(289)]
        public virtual extern void AnnoObjSetMultilineTextboxMaxCharacters(int maxCharacters);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(290)]
        public virtual extern int AnnoObjGetMultilineTextboxMaxCharacters();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(291)]
        public virtual extern void AnnoObjSetMultilineTextboxRequired(bool required);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(292)]
        public virtual extern bool AnnoObjGetMultilineTextboxRequired();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(293)]
        public virtual extern void AnnoObjSetMultilineTextboxTooltip([MarshalAs(UnmanagedType.BStr)] string tooltip);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(294)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoObjGetMultilineTextboxTooltip();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(295)]
        public virtual extern void AnnoObjSetMultilineTextboxNote([MarshalAs(UnmanagedType.BStr)] string note);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(296)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoObjGetMultilineTextboxNote();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(297)]
        public virtual extern void AnnoObjSetMultilineTextboxPattern([MarshalAs(UnmanagedType.BStr)] string pattern);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(298)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoObjGetMultilineTextboxPattern();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(299)]
        public virtual extern void AnnoObjSetMultilineTextboxTabIndex(int TabIndex);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(300)]
        public virtual extern int AnnoObjGetMultilineTextboxTabIndex();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(301)]
        public virtual extern void AnnoObjSetMultilineTextboxBorderLeft(bool BorderLeft);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(302)]
        public virtual extern bool AnnoObjGetMultilineTextboxBorderLeft();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(303)]
        public virtual extern void AnnoObjSetMultilineTextboxBorderTop(bool BorderTop);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(304)]
        public virtual extern bool AnnoObjGetMultilineTextboxBorderTop();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(305)]
        public virtual extern void AnnoObjSetMultilineTextboxBorderRight(bool BorderRight);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(306)]
        public virtual extern bool AnnoObjGetMultilineTextboxBorderRight();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(307)]
        public virtual extern void AnnoObjSetMultilineTextboxBorderBottom(bool BorderBottom);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(308)]
        public virtual extern bool AnnoObjGetMultilineTextboxBorderBottom();
        /// <summary>
        /// Thickness is a double here as well.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(309)]
        public virtual extern void AnnoObjSetMultilineTextboxBorderThickness(double BorderThickness);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(310)]
        public virtual extern double AnnoObjGetMultilineTextboxBorderThickness();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(311)]
        public virtual extern void AnnoObjSetMultilineTextboxTextColor(short Red, short Green, short Blue);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(312)]
        public virtual extern int AnnoObjGetMultilineTextboxTextColor(RGBComponents Component);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(313)]
        public virtual extern void AnnoObjSetMultilineTextboxBackgroundColor(short Red, short Green, short Blue);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(314)]
        public virtual extern int AnnoObjGetMultilineTextboxBackgroundColor(RGBComponents Component);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(315)]
        public virtual extern void AnnoObjSetMultilineTextboxBorderColor(short Red, short Green, short Blue);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(316)]
        public virtual extern int AnnoObjGetMultilineTextboxBorderColor(RGBComponents Component);
        /// <summary>
        /// DateTime crosses as an OLE Automation DATE, which is a double with the day count in the
        /// whole part and the time of day in the fraction. A fraction of 0.25 is 06:00. DATE
        /// carries no time zone, so the returned value has Kind Unspecified, and sub-millisecond
        /// ticks do not survive.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(317)]
        public virtual extern DateTime AnnoObjGetDateTime();
        /// <summary>
        /// Any Kind or offset on the passed DateTime is dropped when it becomes a DATE, so the
        /// caller converts to the wanted zone first.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(318)]
        public virtual extern void AnnoObjSetDateTime(DateTime dateTime);
        /// <summary>
        /// Field name, text, note, the min and max limits, tooltip and placeholder are all strings.
        /// The limits are therefore text, separate from the DateTime value above.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(319)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoObjGetDateTimeFieldName();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(320)]
        public virtual extern void AnnoObjSetDateTimeFieldName([MarshalAs(UnmanagedType.BStr)] string fieldName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(321)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoObjGetDateTimeText();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(322)]
        public virtual extern void AnnoObjSetDateTimeText([MarshalAs(UnmanagedType.BStr)] string Text);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(323)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoObjGetDateTimeNote();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(324)]
        public virtual extern void AnnoObjSetDateTimeNote([MarshalAs(UnmanagedType.BStr)] string note);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(325)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoObjGetMinDateTimeText();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(326)]
        public virtual extern void AnnoObjSetMinDateTimeText([MarshalAs(UnmanagedType.BStr)] string Text);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(327)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoObjGetMaxDateTimeText();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(328)]
        public virtual extern void AnnoObjSetMaxDateTimeText([MarshalAs(UnmanagedType.BStr)] string Text);
        /// <summary>
        /// The format goes in as DateTimeFormat and comes back as an int, so reading it back needs
        /// a cast.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(329)]
        public virtual extern int AnnoObjGetDateTimeFormat();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(330)]
        public virtual extern void AnnoObjSetDateTimeFormat(DateTimeFormat format);
        /// <summary>
        /// Required is a bool both ways, and the tab index an int.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(331)]
        public virtual extern bool AnnoObjGetDateTimeRequired();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(332)]
        public virtual extern void AnnoObjSetDateTimeRequired(bool required);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(333)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoObjGetDateTimeTooltip();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(334)]
        public virtual extern void AnnoObjSetDateTimeTooltip([MarshalAs(UnmanagedType.BStr)] string tooltip);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(335)]
        public virtual extern int AnnoObjGetDateTimeTabIndex();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(336)]
        public virtual extern void AnnoObjSetDateTimeTabIndex(int TabIndex);
        /// <summary>
        /// Time style and date style go in as the TimeStyle and DateStyle enums and come back as
        /// ints, each needing a cast to read back.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(337)]
        public virtual extern int AnnoObjGetDateTime_TimeStyle();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(338)]
        public virtual extern void AnnoObjSetDateTime_TimeStyle(TimeStyle style);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(339)]
        public virtual extern int AnnoObjGetDateTimeStyle();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(340)]
        public virtual extern void AnnoObjSetDateTimeStyle(DateStyle style);
        /// <summary>
        /// The date time colors follow the same three shorts in, one int channel out scheme as the
        /// textbox colors.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(341)]
        public virtual extern void AnnoObjSetDateTimeBorderColor(short Red, short Green, short Blue);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(342)]
        public virtual extern int AnnoObjGetDateTimeBorderColor(RGBComponents Component);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(343)]
        public virtual extern void AnnoObjSetDateTimeBackgroundColor(short Red, short Green, short Blue);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(344)]
        public virtual extern int AnnoObjGetDateTimeBackgroundColor(RGBComponents Component);
        /// <summary>
        /// Four bool border sides and a double thickness, as in the textbox groups.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(345)]
        public virtual extern void AnnoObjSetDateTimeBorderLeft(bool BorderLeft);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(346)]
        public virtual extern bool AnnoObjGetDateTimeBorderLeft();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(347)]
        public virtual extern void AnnoObjSetDateTimeBorderTop(bool BorderTop);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(348)]
        public virtual extern bool AnnoObjGetDateTimeBorderTop();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(349)]
        public virtual extern void AnnoObjSetDateTimeBorderRight(bool BorderRight);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(350)]
        public virtual extern bool AnnoObjGetDateTimeBorderRight();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(351)]
        public virtual extern void AnnoObjSetDateTimeBorderBottom(bool BorderBottom);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(352)]
        public virtual extern bool AnnoObjGetDateTimeBorderBottom();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(353)]
        public virtual extern void AnnoObjSetDateTimeBorderThickness(double BorderThickness);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(354)]
        public virtual extern double AnnoObjGetDateTimeBorderThickness();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(355)]
        public virtual extern void AnnoObjSetDateTimeTextColor(short Red, short Green, short Blue);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(356)]
        public virtual extern int AnnoObjGetDateTimeTextColor(RGBComponents Component);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(357)]
        public virtual extern void AnnoObjSetDateTimePlaceHolderText([MarshalAs(UnmanagedType.BStr)] string placeholderText);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(358)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AnnoObjGetDateTimePlaceHolderText();
        /// <summary>
        /// The click count has a reader, a setter and a parameterless increment. The increment
        /// changes the count in one call, while reading with Get and writing Get plus one with Set
        /// takes two calls.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(359)]
        public virtual extern int AnnoObjGetDateTimeNumberOfClicks();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(360)]
        public virtual extern void AnnoObjIncDateTimeNumberOfClicks();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(361)]
        public virtual extern void AnnoObjSetDateTimeNumberOfClicks(int clicks);
        /// <summary>
        /// The argument is typed AnnoMenuItem, whose values are single bits. C# accepts a combined
        /// value such as mniLoad | mniSave, which is 320, and that integer crosses unchanged.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(362)]
        public virtual extern void AnnoUIEnableAnnoMenuItem(AnnoMenuItem item);
        /// <summary>
        /// Takes the same AnnoMenuItem argument as the enable call, so the same mask value can
        /// switch items back off.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(363)]
        public virtual extern void AnnoUIDisableAnnoMenuItem(AnnoMenuItem item);
        /// <summary>
        /// Getter and setter share DispId 1. A late-bound caller tells them apart by invoke kind,
        /// property get against property put, rather than by number.
        /// </summary>
        [DispId(1)]
        public virtual extern StampMode StampMode
        {
            // Unlike the methods, the accessors carry InternalCall without PreserveSig. A failing
            // HRESULT is therefore turned into an exception by the runtime rather than returned.
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            // Set takes the StampMode enum value and crosses as its underlying integer. An
            // undefined value such as (StampMode)99 still reaches the native side.
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// Adding or removing a handler goes through the event interface named in the base list.
        /// The delegate types must match the methods of the source interface named in
        /// ComSourceInterfaces.
        /// </summary>
        public virtual extern event _DRalnoLixEvents_AnnoDefinedEventHandler AnnoDefined;
        /// <summary>
        /// Same wiring as AnnoDefined, each event with its own delegate type.
        /// </summary>
        public virtual extern event _DRalnoLixEvents_UserDefinedEventHandler UserDefined;
        /// <summary>
        /// Raised for the custom menu built with AnnoCreateCustomMenu and AnnoAddCustomMenuItem,
        /// whose item return values are set there.
        /// </summary>
        public virtual extern event _DRalnoLixEvents_CustomMenuItemClickedEventHandler CustomMenuItemClicked;
        /// <summary>
        /// DispId -552 is the standard DISPID_ABOUTBOX. Containers look for that fixed ID to show
        /// the control's about dialog, so it must not be renumbered like the other members.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-552)]
        public virtual extern void AboutBox();
    }
}
