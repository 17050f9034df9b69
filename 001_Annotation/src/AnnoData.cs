/*
 * Wraps one native annotation layer, reached through a handle, and exposes its painting, mouse and
 * key input, selection, styling, saving, layer, date-time and custom-menu operations as managed
 * methods. Instances come only from the static factories Create, LoadFromTiff and LoadFromFile.
 * Each factory rejects a zero handle, turns recalculation on and marks the layer unchanged; the
 * two loaders also register the static message callbacks. The class stores nothing but the handle,
 * so page, layer, selection, undo and saved state all live behind it and are reached by forwarding
 * the handle to a P/Invoke entry point. Helper code converts between GDI handles,
 * device-independent bitmaps and managed Color, Rectangle and DateTime values. The static menu
 * helpers work on a separate native menu handle that callers create, hand to OnRButtonDownExt and
 * delete themselves.
 */
using System;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using System.IO;
using System.Text;

namespace Annotation
{
    /// <summary>
    /// This class owns one native annotation handle. Dispose destroys it. Every instance method
    /// passes the handle to RalnoLix.dll, so none may be called after Dispose.
    /// </summary>
    public class AnnoData : IDisposable
    {
        /// <summary>
        /// Set only by the private constructor, which is reached only after a factory has rejected
        /// zero, and reset to zero by Dispose; instance methods pass it on without checking it
        /// first.
        /// </summary>
        private IntPtr AnnoHandle;
        /// <summary>
        /// One constant names the module for every DllImport here and for LoadAnnoDll, so the
        /// explicit load in LoadAnnoDll and the platform's load on first call refer to the same
        /// library name.
        /// </summary>
        private const string RalnoLixDll = "RalnoLix.dll";
        /// <summary>
        /// TA_LEFT and TA_TOP are both 0, so an alignment value with none of these bits set means
        /// left and top together.
        /// </summary>
        public const int TA_LEFT = 0x0000;
        public const int TA_RIGHT = 0x0002;
        public const int TA_CENTER = 0x0006;
        public const int TA_TOP = 0x0000;
        public const int TA_BOTTOM = 0x0008;
        /// <summary>
        /// 0x18 contains the 0x08 bit of TA_BOTTOM, so a bit test such as (value &amp; TA_BOTTOM)
        /// != 0 is also true for TA_BASELINE; compare whole values to tell them apart.
        /// </summary>
        public const int TA_BASELINE = 0x0018;

        /// <summary>
        /// The native layer calls through this signature after SetAnnoMsgFunc registers it; that
        /// registration always passes IntPtr.Zero as the extra parameter.
        /// </summary>
        public delegate void AnnoMsgFn(IntPtr lpParam);
        public delegate void UserMsgFn(IntPtr lpParam1, IntPtr lpParam2);
        public const string ANNOTATION_MESSAGE_NAME = "BlackIce_Annotation_Window_Message";
        /// <summary>
        /// LoadFromTiff and LoadFromFile register these two static delegates on every handle they
        /// load, and Create does not; assign them before loading, because a handle keeps whatever
        /// was registered at load time. Keeping them in static fields also keeps the delegates
        /// reachable for as long as the fields reference them.
        /// </summary>
        public static AnnoData.AnnoMsgFn AnnoMsgCallback;
        public static AnnoData.UserMsgFn UserMsgCallback;

        #region Enum Declarations
        /// <summary>
        /// Cast to byte in SaveIntoTiffExt, so the values 1 and 2 travel as single bytes.
        /// </summary>
        public enum EnumAnnoSaveModes
        {
            SAVE_ANNO_CREATE = 0x01,    //Every time a save is done new annotations are created.
            SAVE_ANNO_APPEND = 0x02,    //Every time a save is done annotations are appended.
        }

        /// <summary>
        /// SetUserMode sends these as a byte; GetUserMode returns the raw byte rather than this
        /// enum.
        /// </summary>
        public enum EnumUserMode
        {
            A_MODE_DESIGN = 1,
            A_MODE_RUN = 2,
        }

        /// <summary>
        /// Passed as an int by SetDateTimeFormat; GetDateTimeFormat returns the raw int, which can
        /// be compared against these values.
        /// </summary>
        public enum EnumDateFormat
        {
            DATE_AND_TIME = 0,
            ONLY_DATE = 1,
            ONLY_TIME = 2,
        }

        /// <summary>
        /// Sent as an int by SetDateTimeStyle; values run from 0 to 13 with no gaps.
        /// </summary>
        public enum EnumDateStyle
        {
            DEFAULT = 0,
            MM_DD_YYYY = 1,
            MM_DD_YY = 2,
            YY_MM_DD = 3,
            YYYY_MM_DD = 4,
            YYYY_M_D = 5,
            YYYY_M_D_2 = 6,
            D_M_YYYY = 7,
            D_M_YYYY_2 = 8,
            D_M_YYYY_3 = 9,
            DD_MM_YYYY = 10,
            DD_MM_YYYY_2 = 11,
            DD_MM_YYYY_3 = 12,
            JULIAN = 13
        };

        /// <summary>
        /// Implicit numbering gives SYSTEM_DEFAULT 0, HH_MM_12 1, H_M_12 2, H_M_24 3, HH_MM_24 4
        /// and HH_MM_SS_24 5; inserting a member shifts every later value that is sent to the
        /// native layer.
        /// </summary>
        public enum EnumTimeStyle
        {
            SYSTEM_DEFAULT = 0,
            HH_MM_12,
            H_M_12,
            H_M_24,
            HH_MM_24,
            HH_MM_SS_24
        }

        /// <summary>
        /// These values go to SetNewObject as ints, and SetColor(Color) compares them against the
        /// int returned for the selected object, so both directions depend on the numbers staying
        /// fixed.
        /// </summary>
        public enum EnumAnnoType //constants are identical to BISTYPE.H
        {
            A_WOUT = 1,
            A_NOTE = 2,
            A_STAMP = 3,
            A_HIGHLIGHT = 4,
            A_LINE = 5,
            A_RECT = 6,
            A_CIRCLE = 7,
            A_ROUNDEDRECT = 8,
            A_TEXT = 9,
            A_FREEHAND = 10,
            A_META = 11,
            A_RUBBERSTAMP = 12,
            A_VOICE = 13,
            A_COMMENT = 14,
            A_CHECKBOX = 15,
            A_TEXTBOX = 16,
            A_MULTILINETEXTBOX = 17,
            A_TOOLTIP = 18,
            A_SIGNATURE = 19,
            A_DATETIME = 20,
            A_HYPERLINK = 21,
            A_SNOTE = 22,
            A_BARCODE = 23,
            A_POLYGON = 24,
            A_SHAPE = 25,
        }

        /// <summary>
        /// Index values for SetColor(EnumColor), which uses AnnoUISetColor; SetColor(Color) uses
        /// RGB and does not use this table.
        /// </summary>
        public enum EnumColor
        {
            A_BLACK = 0,
            A_GRAY = 1,
            A_BLUE = 2,
            A_RED = 3,
            A_PURPLE = 4,
            A_GREEN = 5,
            A_LBLUE = 6,
            A_YELLOW = 7,
            A_LGRAY = 8,
            A_WHITE = 9,
        }

        /// <summary>
        /// Implicit numbering starts at 1 and ends with A_RUBBER_STAMP_CLIENT at 28; SetRubberStamp
        /// casts to byte, so every value fits, and adding or reordering members changes the numbers
        /// sent.
        /// </summary>
        public enum EnumRubberStamp
        {
            A_RUBBER_STAMP_APPROVED = 1,
            A_RUBBER_STAMP_ASSIGNED,
            A_RUBBER_STAMP_CHECKED,
            A_RUBBER_STAMP_COPY,
            A_RUBBER_STAMP_DRAFT,
            A_RUBBER_STAMP_EXTENDED,
            A_RUBBER_STAMP_FAX,
            A_RUBBER_STAMP_FAXED,
            A_RUBBER_STAMP_IMPORTANT,
            A_RUBBER_STAMP_INVOICE,
            A_RUBBER_STAMP_NOTICE,
            A_RUBBER_STAMP_OFFICIAL,
            A_RUBBER_STAMP_ONFILE,
            A_RUBBER_STAMP_PAID,
            A_RUBBER_STAMP_PASSED,
            A_RUBBER_STAMP_PENDING,
            A_RUBBER_STAMP_PROCESSED,
            A_RUBBER_STAMP_RECEIVED,
            A_RUBBER_STAMP_REJECTED,
            A_RUBBER_STAMP_RELEASE,
            A_RUBBER_STAMP_SENT,
            A_RUBBER_STAMP_SHIPPED,
            A_RUBBER_STAMP_TOPSECRET,
            A_RUBBER_STAMP_URGENT,
            A_RUBBER_STAMP_VOID,
            A_RUBBER_STAMP_SECRET,
            A_RUBBER_STAMP_CONFIDENTIAL,
            A_RUBBER_STAMP_CLIENT,
        }

        /// <summary>
        /// Cast to int by SetLineType; GetLineType returns the raw int.
        /// </summary>
        public enum EnumLineType
        {
            A_SIMPLE = 0,
            A_ARROW = 1,
            A_FILLED_ARROW = 2,
            A_DB_ARROW = 3,
            A_DB_FILLED_ARROW = 4,
        }

        /// <summary>
        /// Implicit values 0 through 4, sent as ints by SetShapeType.
        /// </summary>
        public enum EnumShapeType
        {
            T_SHAPE_ARROW_RIGHT = 0,
            T_SHAPE_ARROW_LEFT,
            T_SHAPE_ARROW_UP,
            T_SHAPE_ARROW_DOWN,
            T_SHAPE_STAR5,
        }

        #endregion

        #region Structure Declarations

        /// <summary>
        /// Unicode layout passed by reference to the W font entry point: five ints (20 bytes),
        /// three one-byte bools and five bytes (28 bytes total so far), then a 32-character inline
        /// face name of 64 bytes, so 92 bytes in all.
        /// </summary>
        [StructLayout(LayoutKind.Sequential, CharSet=CharSet.Unicode)]
        public struct LOGFONT
        {
            public int lfHeight;
            public int lfWidth;
            public int lfEscapement;
            public int lfOrientation;
            public int lfWeight;
            /// <summary>
            /// U1 forces a one-byte bool here; without it struct marshalling would use a four-byte
            /// BOOL and shift every later field.
            /// </summary>
            [MarshalAs(UnmanagedType.U1)]
            public bool lfItalic;
            [MarshalAs(UnmanagedType.U1)]
            public bool lfUnderline;
            [MarshalAs(UnmanagedType.U1)]
            public bool lfStrikeOut;
            public byte lfCharSet;
            public byte lfOutPrecision;
            public byte lfClipPrecision;
            public byte lfQuality;
            public byte lfPitchAndFamily;
            /// <summary>
            /// ByValTStr makes the name an inline fixed buffer of 32 characters, which are two
            /// bytes each under this struct's Unicode char set.
            /// </summary>
            [MarshalAs(UnmanagedType.ByValTStr, SizeConst=32)]
            public string lfFaceName;
        }

        /// <summary>
        /// With no StructLayout attribute the struct is still sequential and its char set defaults
        /// to Ansi, so the same 32-character face name takes 32 bytes and the struct totals 60
        /// bytes rather than 92.
        /// </summary>
        public struct LOGFONTA
        {
            public int lfHeight;
            public int lfWidth;
            public int lfEscapement;
            public int lfOrientation;
            public int lfWeight;
            [MarshalAs(UnmanagedType.U1)]
            public bool lfItalic;
            [MarshalAs(UnmanagedType.U1)]
            public bool lfUnderline;
            [MarshalAs(UnmanagedType.U1)]
            public bool lfStrikeOut;
            public byte lfCharSet;
            public byte lfOutPrecision;
            public byte lfClipPrecision;
            public byte lfQuality;
            public byte lfPitchAndFamily;
            [MarshalAs(UnmanagedType.ByValTStr, SizeConst=32)]
            public string lfFaceName;
        }

        /// <summary>
        /// Pack = 1 removes all padding. Six ints end at offset 24 and the three colour bytes
        /// occupy 24 to 26, so lNoteTextColor starts at offset 27 rather than at an aligned 28.
        /// </summary>
        [StructLayout(LayoutKind.Sequential, Pack = 1)]
        public struct Anno_Prop_A
        {
            public int lObjType;
            public int lPosX;
            public int lPosY;
            public int lWidth;
            public int lHeight;
            public int lColor;
            public byte bRed;
            public byte bGreen;
            public byte bBlue;
            public uint lNoteTextColor;
            public int lLine_Width;
            public int lLine_Type;
            public int lOnPage;
            /// <summary>
            /// Pointer fields hold raw addresses; nothing in this class allocates, reads or frees
            /// what they point to.
            /// </summary>
            public IntPtr pszText;
            /// <summary>
            /// Embeds the 60-byte Ansi font struct, so this layout is meant for the Ansi form of
            /// the property data.
            /// </summary>
            public LOGFONTA sLogFont;
            public IntPtr lpFileName;
            public IntPtr hBitmap;
            public int lStampMode;
            public int lOnLayer;
            public int lHAlign;
            public int lVAlign;
            /// <summary>
            /// These bools carry no MarshalAs, so struct marshalling treats each as a four-byte
            /// BOOL, unlike the one-byte bools inside the font structs.
            /// </summary>
            public bool bBorder;
            public bool bOpaque;
            public byte bRubberStampType;
            public byte byHyperlinkType;
            public IntPtr pszHyperlink;
            public IntPtr pszVoiceFile;
            public uint lBKColor;
        }

        /// <summary>
        /// Same field sequence as Anno_Prop_A except that the embedded font is the 92-byte Unicode
        /// LOGFONT; GetProperties passes this struct by reference to AnnoObjGetPropertyW.
        /// </summary>
        [StructLayout(LayoutKind.Sequential, Pack = 1, CharSet = CharSet.Unicode)]
        public struct Anno_Prop
        {
            public int lObjType;
            public int lPosX;
            public int lPosY;
            public int lWidth;
            public int lHeight;
            public int lColor;
            /// <summary>
            /// With Pack = 1 these three bytes sit at offsets 24, 25 and 26, and the following uint
            /// begins at 27.
            /// </summary>
            public byte bRed;
            public byte bGreen;
            public byte bBlue;
            public uint lNoteTextColor;
            public int lLine_Width;
            public int lLine_Type;
            public int lOnPage;
            public IntPtr pszText;
            /// <summary>
            /// The inline Unicode font means every field after it starts 32 bytes later than in
            /// Anno_Prop_A.
            /// </summary>
            public LOGFONT sLogFont;
            public IntPtr lpFileName;
            public IntPtr hBitmap;
            public int lStampMode;
            public int lOnLayer;
            public int lHAlign;
            public int lVAlign;
            /// <summary>
            /// Four-byte BOOL marshalling, as in Anno_Prop_A.
            /// </summary>
            public bool bBorder;
            public bool bOpaque;
            public byte bRubberStampType;
            public byte byHyperlinkType;
            public IntPtr pszHyperlink;
            public IntPtr pszVoiceFile;
            public uint lBKColor;
        }

        /// <summary>
        /// Packed to 8 bytes: an int object type followed by a uint value.
        /// </summary>
        [StructLayout(LayoutKind.Sequential, Pack=1)]
        public struct ANNOTATION_MESSAGE
        {
            public int iObjType;
            public uint dwRet;
        }

        /// <summary>
        /// Eight ushorts in the order of the Win32 SYSTEMTIME structure, 16 bytes. It is the
        /// exchange format for GetDateTime and SetDateTime.
        /// </summary>
        public struct SYSTEMTIME
        {
            public ushort wYear;
            public ushort wMonth;
            public ushort wDayOfWeek;
            public ushort wDay;
            public ushort wHour;
            public ushort wMinute;
            public ushort wSecond;
            public ushort wMilliseconds;
        }

        #endregion

        /// <summary>
        /// Private, so the only way to get an instance is a factory that has already checked the
        /// handle for zero.
        /// </summary>
        private AnnoData(IntPtr handle)
        {
            AnnoHandle = handle;
        }
        
        /// <summary>
        /// Releases annotation layer. Use "using" construct to automatically dispose
        /// </summary>
        public void Dispose()
        {
            // Dispose clears the handle, so a second Dispose destroys nothing.
            if (AnnoHandle != IntPtr.Zero)
                DestroyAnnoHandle(AnnoHandle);
            AnnoHandle = IntPtr.Zero;
        }

        /// <summary>
        /// Stores the module handle from LoadLibrary in the static AnnoDllHandle; the P/Invoke
        /// declarations load the same library name on their own when first called.
        /// </summary>
        public static void LoadAnnoDll()
        {
            AnnoDllHandle = Win32.LoadLibrary(RalnoLixDll);
        }
        public static void UnloadAnnoDll()
        {
            // Frees whatever AnnoDllHandle holds. If LoadAnnoDll was never called, that value is
            // still zero.
            Win32.FreeLibrary(AnnoDllHandle);
        }

        #region Annotation creation functions

        /// <summary>
        /// Returns null instead of throwing when the native layer gives back a zero handle, so
        /// callers must check the result.
        /// </summary>
        public static AnnoData Create()
        {
            IntPtr handle = CreateAnnoHandle();
            if (handle == IntPtr.Zero)
                return null;

            AnnoData a = new AnnoData(handle);
            // Recalculation is turned on and the changed flag cleared before the caller sees the
            // object, so a new layer starts out reporting no unsaved edits.
            a.SetRecalc(true);
            a.SetChange(false);
            return a;
        }

        /// <summary>
        /// Loads an annotation layer from a TIFF file.
        /// </summary>
        public static AnnoData LoadFromTiff(string filename, uint tiffTagId)
        {
            // Same contract as Create: null when BiTiff yields a zero handle, otherwise
            // recalculation on and the changed flag cleared.
            IntPtr handle = BiTiff.LoadAnnotationFromTiff(filename, tiffTagId);
            if (handle == IntPtr.Zero)
                return null;

            AnnoData a = new AnnoData(handle);
            a.SetRecalc(true);
            a.SetChange(false);

            // Passing a null static delegate registers a null function pointer, because delegate
            // marshalling turns null into a zero pointer.
            a.SetAnnoMsgFunc(AnnoMsgCallback);
            a.SetUserMsgFunc(UserMsgCallback);

            return a;
        }

        /// <summary>
        /// Loads an annotation layer from a file.
        /// </summary>
        public static AnnoData LoadFromFile(string filename)
        {
            // The whole file is read into memory; ReadAllBytes throws for a missing or unreadable
            // file before anything native is called.
            byte[] data = File.ReadAllBytes(filename);
            // AnnoCreateOnLoad takes an unmanaged pointer and a length, so the bytes are copied
            // into an HGlobal block of exactly data.Length bytes.
            IntPtr p = Marshal.AllocHGlobal(data.Length);
            Marshal.Copy(data, 0, p, data.Length);
            IntPtr handle = AnnoCreateOnLoad(p, data.Length);
            // The block is freed as soon as AnnoCreateOnLoad returns, whether or not a handle came
            // back, so nothing may use p after this line.
            Marshal.FreeHGlobal(p);
            if (handle == IntPtr.Zero)
                return null;

            // A successful load gets the same setup as LoadFromTiff: recalculation on, changed
            // flag cleared and both static callbacks registered.
            AnnoData a = new AnnoData(handle);
            a.SetRecalc(true);
            a.SetChange(false);

            a.SetAnnoMsgFunc(AnnoMsgCallback);
            a.SetUserMsgFunc(UserMsgCallback);

            return a;
        }

        // DLL functions
        [DllImport(RalnoLixDll, EntryPoint="CreateAnnoHandle")]
        private static extern IntPtr CreateAnnoHandle();
        /// <summary>
        /// Dispose is the only caller; once it runs, the handle passed here must not reach any
        /// other entry point.
        /// </summary>
        [DllImport(RalnoLixDll, EntryPoint="DestroyAnnoHandle")]
        private static extern void DestroyAnnoHandle(IntPtr pAnno);
        [DllImport(RalnoLixDll, EntryPoint="AnnoUISetRecalc")]
        private static extern void AnnoUISetRecalc(IntPtr pAnno, bool b);
        [DllImport(RalnoLixDll, EntryPoint="AnnoUISetChange")]
        private static extern void AnnoUISetChange(IntPtr pAnno, bool b);
        [DllImport(RalnoLixDll, EntryPoint="AnnoSelectPage")]
        private static extern void AnnoSelectPage(IntPtr pAnno, Int32 lPage);
        /// <summary>
        /// The user mode goes out as a single byte; EnumUserMode's values 1 and 2 fit.
        /// </summary>
        [DllImport(RalnoLixDll, EntryPoint="AnnoUISetUserMode")]
        private static extern bool AnnoUISetUserMode(IntPtr pAnno, byte byMode);
        
        [DllImport(RalnoLixDll, EntryPoint="AnnoUIOnPaint")]
        private static extern void AnnoUIOnPaint(IntPtr pAnno, IntPtr hDC);
        [DllImport(RalnoLixDll, EntryPoint="AnnoSetDPI")]
        private static extern void AnnoSetDPI(IntPtr pAnno, int xDPI, int yDPI);
        [DllImport(RalnoLixDll, EntryPoint="AnnoUISetExtent")]
        private static extern void AnnoUISetExtent(IntPtr pAnno, uint dwW, uint dwH);

        [DllImport(RalnoLixDll, EntryPoint="AnnoUIEnableUI")]
        private static extern void AnnoUIEnableUI(IntPtr pAnno, bool b);
        [DllImport(RalnoLixDll, EntryPoint="AnnoUIEnableDrawFrames")]
        private static extern void AnnoUIEnableDrawFrames(IntPtr pAnno, bool b);

        [DllImport(RalnoLixDll, EntryPoint="AnnoSetDisplayWindow")]
        private static extern bool AnnoSetDisplayWindow(IntPtr pAnno, IntPtr hwndDisplay);
        [DllImport(RalnoLixDll, EntryPoint="AnnoSetDisplayAreaSize")]
        private static extern bool AnnoSetDisplayAreaSize(IntPtr pAnno, Int32 lOffsetX, Int32 lOffsetY, Int32 lWidth,  Int32 lHeight);

        /// <summary>
        /// POINT is passed by value, and every mouse wrapper sends 0 for nFlags.
        /// </summary>
        [DllImport(RalnoLixDll, EntryPoint="AnnoUIOnLButtonDown")]
        private static extern bool AnnoUIOnLButtonDown(IntPtr pAnno, IntPtr hDC, uint nFlags, BiDisp.POINT point);
        /// <summary>
        /// The device context comes before the annotation handle in this declaration, and
        /// OnLButtonDblClk passes its arguments in that same order.
        /// </summary>
        [DllImport(RalnoLixDll, EntryPoint="AnnoUIOnLButtonDblClk")]
        private static extern bool AnnoUIOnLButtonDblClk(IntPtr hDC, IntPtr pAnno, uint nFlags, BiDisp.POINT point);
        [DllImport(RalnoLixDll, EntryPoint="AnnoUIOnRButtonDown")]
        private static extern bool AnnoUIOnRButtonDown(IntPtr pAnno, IntPtr hDC, uint nFlags, BiDisp.POINT point);
        /// <summary>
        /// The extended form also takes a window handle and a custom menu handle from
        /// CreateCustomMenu; OnRButtonDownExt calls it only when the menu is nonzero.
        /// </summary>
        [DllImport(RalnoLixDll, EntryPoint="AnnoUIOnRButtonDownExt")]
        private static extern bool AnnoUIOnRButtonDownExt(IntPtr pAnno, IntPtr hWnd, IntPtr pMenu, IntPtr hDC, uint nFlags, BiDisp.POINT point);
        [DllImport(RalnoLixDll, EntryPoint="AnnoUIOnLButtonUp")]
        private static extern bool AnnoUIOnLButtonUp(IntPtr pAnno, IntPtr hDC, uint nFlags, BiDisp.POINT point);
        [DllImport(RalnoLixDll, EntryPoint="AnnoUIOnMouseMove")]
        private static extern bool AnnoUIOnMouseMove(IntPtr pAnno, IntPtr hDC, uint nFlags, BiDisp.POINT point);
        /// <summary>
        /// The key entry points share one shape: character code, repeat count and flags. The
        /// wrappers always send a repeat count of 1.
        /// </summary>
        [DllImport(RalnoLixDll, EntryPoint="AnnoUIOnKeyDown")]
        private static extern bool AnnoUIOnKeyDown(IntPtr pAnno, IntPtr hDC, uint nChar, uint nRepCnt, uint nFlags);
        [DllImport(RalnoLixDll, EntryPoint="AnnoUIOnChar")]
        private static extern bool AnnoUIOnChar(IntPtr pAnno, IntPtr hDC, uint nChar, uint nRepCnt, uint nFlags);
        [DllImport(RalnoLixDll, EntryPoint="AnnoUIOnKeyUp")]
        private static extern bool AnnoUIOnKeyUp(IntPtr pAnno, IntPtr hDC, uint nChar, uint nRepCnt, uint nFlags);

        [DllImport(RalnoLixDll, EntryPoint="AnnoUIGetSaved")]
        private static extern bool AnnoUIGetSaved(IntPtr pAnno);
        /// <summary>
        /// The byte count reported here sizes the buffer that AnnoGetSaveData fills in
        /// SaveIntoFile.
        /// </summary>
        [DllImport(RalnoLixDll, EntryPoint="AnnoGetSaveCount")]
        private static extern int AnnoGetSaveCount(IntPtr pAnno);
        /// <summary>
        /// Writes at most lMax bytes to ptr. SaveIntoFile discards the int it returns.
        /// </summary>
        [DllImport(RalnoLixDll, EntryPoint="AnnoGetSaveData")]
        private static extern int AnnoGetSaveData(IntPtr pAnno, IntPtr ptr, int lMax);

        [DllImport(RalnoLixDll, EntryPoint="AnnoUIGetType")]
        private static extern int AnnoUIGetType(IntPtr pAnno);
        [DllImport(RalnoLixDll, EntryPoint="AnnoUIGetUserMode")]
        private static extern byte AnnoUIGetUserMode(IntPtr pAnno);
        [DllImport(RalnoLixDll, EntryPoint="AnnoUIGetEnableUI")]
        private static extern bool AnnoUIGetEnableUI(IntPtr pAnno);
        [DllImport(RalnoLixDll, EntryPoint="AnnoUIGetShapeType")]
        private static extern Int32 AnnoUIGetShapeType(IntPtr pAnno);

        [DllImport(RalnoLixDll, EntryPoint = "AnnoObjDeselect")]
        private static extern void AnnoObjDeselect(IntPtr pAnno, IntPtr hDC);
        [DllImport(RalnoLixDll, EntryPoint="AnnoUISetNewObject")]
        private static extern void AnnoUISetNewObject(IntPtr pAnno, Int32 lNewObj);
        /// <summary>
        /// Declared with an explicit LPStr, so the file name goes out as a one-byte-per-character
        /// string.
        /// </summary>
        [DllImport(RalnoLixDll, EntryPoint = "AnnoUISetMetafile")]
        private static extern bool AnnoUISetMetafile(IntPtr pAnno, [MarshalAs(UnmanagedType.LPStr)] string szFileName);
        [DllImport(RalnoLixDll, EntryPoint="AnnoUISetImage")]
        private static extern bool AnnoUISetImage(IntPtr pAnno, IntPtr hBmp);
        [DllImport(RalnoLixDll, EntryPoint="AnnoUISetRubberStamp")]
        private static extern bool AnnoUISetRubberStamp(IntPtr pAnno, byte bRubberStampType);
        [DllImport(RalnoLixDll, EntryPoint="AnnoUIGetOpaque")]
        private static extern Int32 AnnoUIGetOpaque(IntPtr pAnno);
        [DllImport(RalnoLixDll, EntryPoint="AnnoUISetOpaque")]
        private static extern bool AnnoUISetOpaque(IntPtr pAnno, bool bNewOpaque);
        [DllImport(RalnoLixDll, EntryPoint="AnnoUISelect")]
        private static extern void AnnoUISelect(IntPtr pAnno, IntPtr hDC);
        
        [DllImport(RalnoLixDll, EntryPoint = "AnnoObjSelectNext")]
        private static extern Int32 AnnoObjSelectNext(IntPtr pAnno);
        /// <summary>
        /// Builds a new handle from a serialized buffer and its length. LoadFromFile is the only
        /// caller, and zero means the load failed.
        /// </summary>
        [DllImport(RalnoLixDll, EntryPoint="AnnoCreateOnLoad")]
        private static extern IntPtr AnnoCreateOnLoad(IntPtr ptr, Int32 lLength);
        [DllImport(RalnoLixDll, EntryPoint = "AnnoDeleteObjectsFromPage")]
        private static extern Int32 AnnoDeleteObjectsFromPage(IntPtr pAnno, Int32 lPage);
        [DllImport(RalnoLixDll, EntryPoint = "AnnoObjGetObjType")]
        private static extern Int32 AnnoObjGetObjType(IntPtr pAnno);

        [DllImport(RalnoLixDll, EntryPoint = "AnnoUISetColor")]
        private static extern Int32 AnnoUISetColor(IntPtr pAnno, Int32 lNewColor);
        [DllImport(RalnoLixDll, EntryPoint = "AnnoUISetRGBColorComponents")]
        private static extern void AnnoUISetRGBColorComponents(IntPtr pAnno, byte red, byte green, byte blue);
        [DllImport(RalnoLixDll, EntryPoint = "AnnoObjSetCheckboxMarkColor")]
        private static extern void AnnoObjSetCheckboxMarkColor(IntPtr pAnno, uint markColor);
        [DllImport(RalnoLixDll, EntryPoint="AnnoObjSetTextboxTextColor")]
        private static extern void AnnoObjSetTextboxTextColor(IntPtr pAnno, uint textColor);
        [DllImport(RalnoLixDll, EntryPoint="AnnoObjSetMultilineTextboxTextColor")]
        private static extern void AnnoObjSetMultilineTextboxTextColor(IntPtr pAnno, uint textColor);
        [DllImport(RalnoLixDll, EntryPoint="AnnoObjSetDateTimeTextColor")]
        private static extern void AnnoObjSetDateTimeTextColor(IntPtr pAnno, uint textColor);
        [DllImport(RalnoLixDll, EntryPoint = "AnnoUIGetColor")]
        private static extern Int32 AnnoUIGetColor(IntPtr pAnno);
        [DllImport(RalnoLixDll, EntryPoint="AnnoUIRotate90")]
        private static extern void AnnoUIRotate90(IntPtr pAnno);
        [DllImport(RalnoLixDll, EntryPoint="AnnoUIRotate180")]
        private static extern void AnnoUIRotate180(IntPtr pAnno);
        [DllImport(RalnoLixDll, EntryPoint="AnnoUIRotate270")]
        private static extern void AnnoUIRotate270(IntPtr pAnno);
        [DllImport(RalnoLixDll, EntryPoint="AnnoUIFlipHorizontal")]
        private static extern void AnnoUIFlipHorizontal(IntPtr pAnno);
        [DllImport(RalnoLixDll, EntryPoint="AnnoUIFlipVertical")]
        private static extern void AnnoUIFlipVertical(IntPtr pAnno);
        [DllImport(RalnoLixDll, EntryPoint="AnnoCopyToClipboard")]
        private static extern bool AnnoCopyToClipboard(IntPtr pAnno);
        [DllImport(RalnoLixDll, EntryPoint="AnnoCutToClipboard")]
        private static extern bool AnnoCutToClipboard(IntPtr pAnno);
        [DllImport(RalnoLixDll, EntryPoint="AnnoPasteFromClipboard")]
        private static extern bool AnnoPasteFromClipboard(IntPtr pAnno);
        [DllImport(RalnoLixDll, EntryPoint="AnnoUIRotateObj90")]
        private static extern bool AnnoUIRotateObj90(IntPtr pAnno);
        [DllImport(RalnoLixDll, EntryPoint="AnnoUIRotateObj180")]
        private static extern bool AnnoUIRotateObj180(IntPtr pAnno);
        [DllImport(RalnoLixDll, EntryPoint="AnnoUIRotateObj270")]
        private static extern bool AnnoUIRotateObj270(IntPtr pAnno);

        [DllImport(RalnoLixDll, EntryPoint = "AnnoUIGetMode")]
        private static extern Int32 AnnoUIGetMode(IntPtr pAnno);

        [DllImport(RalnoLixDll, EntryPoint = "AnnoUIGetLineWidth")]
        private static extern Int32 AnnoUIGetLineWidth(IntPtr pAnno);
        [DllImport(RalnoLixDll, EntryPoint = "AnnoUISetLineWidth")]
        private static extern bool AnnoUISetLineWidth(IntPtr pAnno, Int32 lNewLWidth);
        [DllImport(RalnoLixDll, EntryPoint = "AnnoUIGetLineType")]
        private static extern Int32 AnnoUIGetLineType(IntPtr pAnno);
        [DllImport(RalnoLixDll, EntryPoint = "AnnoUISetLineType")]
        private static extern bool AnnoUISetLineType(IntPtr pAnno, Int32 lNewType);
        [DllImport(RalnoLixDll, EntryPoint = "AnnoUIGetTextHAlign")]
        private static extern Int32 AnnoUIGetTextHAlign(IntPtr pAnno);
        [DllImport(RalnoLixDll, EntryPoint = "AnnoUISetTextHAlign")]
        private static extern bool AnnoUISetTextHAlign(IntPtr pAnno, Int32 lNewHAlign);
        [DllImport(RalnoLixDll, EntryPoint="AnnoUIGetTextVAlign")]
        private static extern Int32 AnnoUIGetTextVAlign(IntPtr pAnno);
        [DllImport(RalnoLixDll, EntryPoint="AnnoUISetTextVAlign")]
        private static extern bool AnnoUISetTextVAlign(IntPtr pAnno, Int32 lNewVAlign);

        /// <summary>
        /// The W entry point with a Unicode char set, paired with the Unicode Anno_Prop and LOGFONT
        /// structs.
        /// </summary>
        [DllImport(RalnoLixDll, EntryPoint="AnnoObjGetPropertyW", CharSet=CharSet.Unicode)]
        private static extern bool AnnoObjGetProperty(IntPtr pAnno, ref Anno_Prop pProp);
        [DllImport(RalnoLixDll, EntryPoint = "AnnoObjSetFontW", CharSet=CharSet.Unicode)]
        private static extern Int32 AnnoObjSetFont(IntPtr pAnno, ref LOGFONT plf);
        [DllImport(RalnoLixDll, EntryPoint = "AnnoUISetNoteTextColor")]
        private static extern bool AnnoUISetNoteTextColor(IntPtr pAnno, uint textColor);

        /// <summary>
        /// Ansi char set, so the file name is converted to one byte per character before the call.
        /// </summary>
        [DllImport(RalnoLixDll, EntryPoint = "AnnoObjSaveSelected", CharSet = CharSet.Ansi)]
        private static extern bool AnnoObjSaveSelected(IntPtr pAnno, string szFileName);

        [DllImport(RalnoLixDll, EntryPoint = "GetUndoSize")]
        private static extern Int32 GetUndoSize(IntPtr pAnno);

        [DllImport(RalnoLixDll, EntryPoint="AnnoGetCurrentLayer")]
        private static extern int AnnoGetCurrentLayer(IntPtr pAnno);
        /// <summary>
        /// [In, Out] copies the array into native memory and copies the results back into the same
        /// managed array after the call.
        /// </summary>
        [DllImport(RalnoLixDll, EntryPoint="AnnoGetLayers")]
        private static extern ushort AnnoGetLayers(IntPtr pAnno, [In, Out] ushort[] lpLayers, ushort wMaxLayer);
        /// <summary>
        /// The same copy-in/copy-out marshalling, here with the count of entries to apply.
        /// </summary>
        [DllImport(RalnoLixDll, EntryPoint="AnnoSetLayers")]
        private static extern bool AnnoSetLayers(IntPtr pAnno, [In, Out] ushort[] lpLayers, ushort wNumOfLayers);
        [DllImport(RalnoLixDll, EntryPoint="AnnoSelectLayer")]
        private static extern void AnnoSelectLayer(IntPtr pAnno, Int32 lLayer);
        [DllImport(RalnoLixDll, EntryPoint="AnnoUISetShapeType")]
        private static extern bool AnnoUISetShapeType(IntPtr pAnno, Int32 shape);

        //DateTime-specific functions
        [DllImport(RalnoLixDll, EntryPoint="AnnoObjGetDateTime")]
        private static extern void AnnoObjGetDateTime(IntPtr pAnno, ref SYSTEMTIME dateTime);
        [DllImport(RalnoLixDll, EntryPoint="AnnoObjGetDateTimeStyle")]
        private static extern Int32 AnnoObjGetDateTimeStyle(IntPtr pAnno);
        [DllImport(RalnoLixDll, EntryPoint="AnnoObjGetDateTime_TimeStyle")]
        private static extern Int32 AnnoObjGetDateTime_TimeStyle(IntPtr pAnno);
        [DllImport(RalnoLixDll, EntryPoint="AnnoObjGetDateTimeFormat")]
        private static extern Int32 AnnoObjGetDateTimeFormat(IntPtr pAnno);

        [DllImport(RalnoLixDll, EntryPoint = "AnnoObjSetDateTime")]
        private static extern void AnnoObjSetDateTime(IntPtr pAnno, ref SYSTEMTIME dateTime);
        [DllImport(RalnoLixDll, EntryPoint="AnnoObjSetDateTimeStyle")]
        private static extern void AnnoObjSetDateTimeStyle(IntPtr pAnno, Int32 style);
        [DllImport(RalnoLixDll, EntryPoint="AnnoObjSetDateTime_TimeStyle")]
        private static extern Int32 AnnoObjSetDateTime_TimeStyle(IntPtr pAnno, Int32 style);
        [DllImport(RalnoLixDll, EntryPoint="AnnoObjSetDateTimeFormat")]
        private static extern Int32 AnnoObjSetDateTimeFormat(IntPtr pAnno, Int32 format);

        // Client area and message handling
        [DllImport(RalnoLixDll, EntryPoint="AnnoUIGetUpdateRect")]
        private static extern void AnnoUIGetUpdateRect(IntPtr pAnno, ref BiDisp.RECT lpRect);
        /// <summary>
        /// The delegate is marshalled to a function pointer, which stays valid only while the
        /// managed delegate is still reachable.
        /// </summary>
        [DllImport(RalnoLixDll, EntryPoint="AnnoSetAnnoMsgFunc")]
        private static extern void AnnoSetAnnoMsgFunc(IntPtr pAnno, AnnoMsgFn pFunc, IntPtr lpParam);
        /// <summary>
        /// Same registration pattern as the message callback, for the two-parameter user callback.
        /// </summary>
        [DllImport(RalnoLixDll, EntryPoint="AnnoSetUserMsgFunc")]
        private static extern void AnnoSetUserMsgFunc(IntPtr pAnno, UserMsgFn pFunc, IntPtr lpParam);

        /// <summary>
        /// Takes no annotation handle, so it reports the library's last error rather than one tied
        /// to a specific instance.
        /// </summary>
        [DllImport(RalnoLixDll, EntryPoint="AnnoGetLastError")]
        private static extern uint AnnoGetLastError();

        [DllImport(RalnoLixDll, EntryPoint="AnnoUIUndo")]
        private static extern bool AnnoUIUndo(IntPtr pAnno);
        [DllImport(RalnoLixDll, EntryPoint="SetUndoLevel")]
        private static extern bool SetUndoLevel(IntPtr pAnno, byte bLevel);


        /// <summary>
        /// The menu functions from here on take a menu pointer instead of an annotation handle; the
        /// static wrappers below expose them.
        /// </summary>
        [DllImport(RalnoLixDll, EntryPoint="AnnoCreateCustomMenu")]
        private static extern IntPtr AnnoCreateCustomMenu();
        [DllImport(RalnoLixDll, EntryPoint="AnnoAddCustomMenuItemW", CharSet=CharSet.Unicode)]
        private static extern bool AnnoAddCustomMenuItem(IntPtr pMenu, string pMenuName, bool bEnabled, bool bChecked, uint dwReturnValue);
        [DllImport(RalnoLixDll, EntryPoint="AnnoGetMenuItemsCount")]
        private static extern bool AnnoGetMenuItemsCount(IntPtr pMenu, ref uint dwCount);
        [DllImport(RalnoLixDll, EntryPoint="AnnoDeleteCustomMenu")]
        private static extern void AnnoDeleteCustomMenu(IntPtr pMenu);
        [DllImport(RalnoLixDll, EntryPoint="AnnoGetMenuItemReturnValue")]
        private static extern bool AnnoGetMenuItemReturnValue(IntPtr pMenu, uint dwItem, ref uint dwRetValue);
        [DllImport(RalnoLixDll, EntryPoint="AnnoIsMenuItemChecked")]
        private static extern bool AnnoIsMenuItemChecked(IntPtr pMenu, uint dwItem, ref bool bChecked);
        [DllImport(RalnoLixDll, EntryPoint="AnnoIsMenuItemEnabled")]
        private static extern bool AnnoIsMenuItemEnabled(IntPtr pMenu, uint dwItem, ref bool bEnabled);
        /// <summary>
        /// Fills a caller-supplied Unicode buffer, and reports through dwSize the length needed,
        /// which GetMenuItemName uses to size its buffer.
        /// </summary>
        [DllImport(RalnoLixDll, EntryPoint="AnnoGetMenuItemNameW", CharSet=CharSet.Unicode)]
        private static extern bool AnnoGetMenuItemName(IntPtr pMenu, uint dwItem, StringBuilder pMenuName, ref uint dwSize);
        [DllImport(RalnoLixDll, EntryPoint="AnnoCheckMenuItem")]
        private static extern bool AnnoCheckMenuItem(IntPtr pMenu, uint dwItem, bool bChecked);
        [DllImport(RalnoLixDll, EntryPoint="AnnoEnableMenuItem")]
        private static extern bool AnnoEnableMenuItem(IntPtr pMenu, uint dwItem, bool bEnable);
        [DllImport(RalnoLixDll, EntryPoint="AnnoSetMenuItemReturnValue")]
        private static extern bool AnnoSetMenuItemReturnValue(IntPtr pMenu, uint dwItem, uint dwRetValue);
        [DllImport(RalnoLixDll, EntryPoint = "AnnoSetMenuItemNameW", CharSet = CharSet.Unicode)]
        private static extern bool AnnoSetMenuItemName(IntPtr pMenu, uint dwItem, string pMenuName);

        #endregion

        #region General purpose functions

        /// <summary>
        /// Written only by LoadAnnoDll and read only by UnloadAnnoDll; it is shared by the whole
        /// process, not held per instance.
        /// </summary>
        private static IntPtr AnnoDllHandle;

        /// <summary>
        /// Returns true if annotations of the given type can be given a color
        /// </summary>
        public static bool IsColorable(EnumAnnoType type)
        {
            // Sixteen types return true. A_META, A_RUBBERSTAMP, A_VOICE, A_TOOLTIP, A_SIGNATURE,
            // A_HYPERLINK, A_SNOTE, A_BARCODE and A_POLYGON return false.
            switch (type)
            {
                case EnumAnnoType.A_WOUT:
                case EnumAnnoType.A_NOTE:
                case EnumAnnoType.A_STAMP:
                case EnumAnnoType.A_HIGHLIGHT:
                case EnumAnnoType.A_LINE:
                case EnumAnnoType.A_RECT:
                case EnumAnnoType.A_CIRCLE:
                case EnumAnnoType.A_ROUNDEDRECT:
                case EnumAnnoType.A_TEXT:
                case EnumAnnoType.A_FREEHAND:
                case EnumAnnoType.A_COMMENT:
                case EnumAnnoType.A_CHECKBOX:
                case EnumAnnoType.A_TEXTBOX:
                case EnumAnnoType.A_MULTILINETEXTBOX:
                case EnumAnnoType.A_DATETIME:
                case EnumAnnoType.A_SHAPE:
                    return true;
                // Any value outside the listed cases, including integers that name no enum member,
                // is treated as not colorable.
                default:
                    return false;
            }
        }

        // Annotation overall properties

        /// <summary>
        /// Set this to true to have the callback function AnnoRecalcImageArea called
        /// when an annotation is added, deleted or changed.
        /// </summary>
        public void SetRecalc(bool needsRecalc)
        {
            // Create and both loaders call this with true right after construction.
            AnnoUISetRecalc(AnnoHandle, needsRecalc);
        }

        /// <summary>
        /// Set mChanged to FALSE to indicate that the annotation information has been saved
        /// </summary>
        public void SetChange(bool changed)
        {
            AnnoUISetChange(AnnoHandle, changed);
        }
        
        /// <summary>
        /// Determines on which page the annotation is display. Page index starts with 0.
        /// </summary>
        public void SelectPage(int pageIndex)
        {
            AnnoSelectPage(AnnoHandle, pageIndex);
        }

        /// <summary>
        /// Sets the user mode. Available user modes are Design and Run user mode.
        /// </summary>
        public bool SetUserMode(EnumUserMode userMode)
        {
            // The enum is narrowed to a byte for the native call; the bool result comes straight
            // from the native layer.
            return AnnoUISetUserMode(AnnoHandle, (byte)userMode);
        }

        /// <summary>
        /// Returns the current user mode.
        /// </summary>
        public byte GetUserMode()
        {
            // Returns the raw byte, which matches an EnumUserMode value when it is 1 or 2.
            return AnnoUIGetUserMode(AnnoHandle);
        }

        /// <summary>
        /// Returns whether the user interface is enabled.
        /// </summary>
        public bool GetEnableUI()
        {
            return AnnoUIGetEnableUI(AnnoHandle);
        }

        // Drawing method

        /// <summary>
        /// Draws the annotation in the specified graphics context
        /// </summary>
        public void OnPaint(Graphics graphics)
        {
            // GetHdc locks the Graphics object until ReleaseHdc is called, so the release must
            // follow the native paint before the Graphics is used again.
            AnnoUIOnPaint(AnnoHandle, graphics.GetHdc());
            graphics.ReleaseHdc();
        }

        /// <summary>
        /// Draws the annotation in the specified device context
        /// </summary>
        public void OnPaint(IntPtr hDC)
        {
            // The caller owns the device context; this overload neither obtains nor releases it.
            AnnoUIOnPaint(AnnoHandle, hDC);
        }

        /// <summary>
        /// Sets the DPI (dots per inch, i.e. resolution) of the underlying image
        /// </summary>
        public void SetDPI(IntPtr hDib)
        {
            BiDIB.BITMAPINFOHEADER bmInfoHeader = BiDIB.GetBitmapInfoHeader(hDib);
            // Pixels per meter become dots per inch by dividing by 39.37 inches per meter and
            // rounding; for example 11811 / 39.37 = 300, and 3780 / 39.37 = 96.01, which rounds to
            // 96.
            AnnoSetDPI(AnnoHandle, (int)Math.Round(bmInfoHeader.biXPelsPerMeter / 39.37), (int)Math.Round(bmInfoHeader.biYPelsPerMeter / 39.37));
        }

        /// <summary>
        /// Sets the size of the underlying image. 
        /// </summary>
        /// <param name="imageWidth">The width of the underlying image in pixels</param>
        /// <param name="imageHeight">The height of the underlying image in pixels</param>
        public void SetExtent(uint imageWidth, uint imageHeight)
        {
            // Width and height in pixels of the image the annotations overlay.
            AnnoUISetExtent(AnnoHandle, imageWidth, imageHeight);
        }

        /// <summary>
        /// If set to true, the control is visible, so that it can be clicked on to create 
        /// or modify annotations. Otherwise disable the annotations 
        /// by making them invisible.
        /// </summary>
        public void EnableUI(bool v)
        {
            AnnoUIEnableUI(AnnoHandle, v);
        }
        /// <summary>
        /// Determines whether the annotations should be drawn (true) or hidden (false)
        /// </summary>
        public void EnableDrawFrames(bool v)
        {
            AnnoUIEnableDrawFrames(AnnoHandle, v);
        }

        /// <summary>
        /// Specifies which window to draw the annotation into. Use 2D methods if you use this.
        /// </summary>
        public bool SetDisplayWindow(IntPtr windowHandle)
        {
            // Returns the native result unchanged; SetDisplayAreaSize depends on this call having
            // been made first.
            return AnnoSetDisplayWindow(AnnoHandle, windowHandle);
        }

        /// <summary>
        /// Only use this if you also used <see cref="SetDisplayWindow"/>.
        /// Specify where the annotation should be drawn into the display window.
        /// Use this if you have image controls on the window and only want annotations in
        /// certain areas.
        /// </summary>
        /// <param name="x">the X-coordinate of the starting point of the image</param>
        /// <param name="y">the Y-coordinate of the starting point of the image</param>
        /// <param name="imageWidth">the width of the image</param>
        /// <param name="imageHeight">the height of the image</param>
        public bool SetDisplayAreaSize(int x, int y, int imageWidth, int imageHeight)
        {
            return AnnoSetDisplayAreaSize(AnnoHandle, x, y, imageWidth, imageHeight);
        }


        // UI Handling methods

        public bool OnLButtonDown(IntPtr hDC, BiDisp.POINT point)
        {
            // Mouse wrappers always send 0 for the flags argument, so no modifier-key state
            // reaches the native layer this way.
            return AnnoUIOnLButtonDown(AnnoHandle, hDC, 0, point);
        }
        public bool OnLButtonDblClk(IntPtr hDC, BiDisp.POINT point)
        {
            // Arguments are passed device context first, matching this entry point's declared
            // order, unlike the other mouse wrappers.
            return AnnoUIOnLButtonDblClk(hDC, AnnoHandle, 0, point);
        }
        public bool OnRButtonDown(IntPtr hDC, BiDisp.POINT point)
        {
            return AnnoUIOnRButtonDown(AnnoHandle, hDC, 0, point);
        }

        /// <summary>
        /// Shows a context menu on the window with the specified handle at the specified point
        /// </summary>
        public bool OnRButtonDownExt(IntPtr hDC, IntPtr hWnd, IntPtr pMenu, BiDisp.POINT point)
        {
            // A zero menu handle falls back to the plain right-button handler, and the window
            // handle is then ignored.
            if (pMenu == IntPtr.Zero)
                return OnRButtonDown(hDC, point);
            else
                return AnnoUIOnRButtonDownExt(AnnoHandle, hWnd, pMenu, hDC, 0, point);
        }
        public bool OnLButtonUp(IntPtr hDC, BiDisp.POINT point)
        {
            return AnnoUIOnLButtonUp(AnnoHandle, hDC, 0, point);
        }
        public bool OnMouseMove(IntPtr hDC, BiDisp.POINT point)
        {
            return AnnoUIOnMouseMove(AnnoHandle, hDC, 0, point);
        }
        public bool OnKeyDown(IntPtr hDC, uint keyValue, bool shift)
        {
            // Repeat count is fixed at 1; the flags argument is 4 when shift is true and 0
            // otherwise.
            return AnnoUIOnKeyDown(AnnoHandle, hDC, keyValue, 1, (uint)(shift ? 4 : 0));
        }
        public bool OnChar(IntPtr hDC, uint keyValue)
        {
            // Character input always sends a repeat count of 1 and flags 0, so shift state is not
            // passed here.
            return AnnoUIOnChar(AnnoHandle, hDC, keyValue, 1, 0);
        }
        public bool OnKeyUp(IntPtr hDC, uint keyValue, bool shift)
        {
            // Same flag encoding as OnKeyDown: 4 for shift, otherwise 0.
            return AnnoUIOnKeyUp(AnnoHandle, hDC, keyValue, 1, (uint)(shift ? 4 : 0));
        }

        // Saving

        /// <summary>
        /// Saves the annotation into a TIFF file. Data is saved into the TIFF Tag #tiffTagId.
        /// </summary>
        public bool SaveIntoTiff(string filename, uint tiffTagId)
        {
            // Writing is delegated to BiTiff with this instance's handle; the changed flag is not
            // cleared here, unlike in SaveIntoFile.
            return BiTiff.SaveAnnotationIntoTiff(filename, AnnoHandle, tiffTagId);
        }

        public bool SaveIntoTiffExt(string filename, uint tiffTagId, EnumAnnoSaveModes saveMode, Int32 pageToSave, Int32 saveIndex)
        {
            // The save mode is narrowed to a byte, and the page and index are passed through
            // unchecked.
            return BiTiff.SaveAnnotationIntoTiffExt(filename, AnnoHandle, tiffTagId, (byte)saveMode, pageToSave, saveIndex);
        }

        /// <summary>
        /// Saves the annotation into a file. 
        /// Call SetChange( false ) after this call and call this function only if IsMarkedForSave();
        /// </summary>
        public bool SaveIntoFile(string filename)
        {
            // The size is asked for first so the unmanaged buffer matches exactly what
            // AnnoGetSaveData will write.
            int iSize = AnnoGetSaveCount(AnnoHandle);
            IntPtr p = Marshal.AllocHGlobal(iSize);
            // The native result is ignored; iSize bytes are copied out below whatever it returns.
            AnnoGetSaveData(AnnoHandle, p, iSize);
            byte[] data = new byte[iSize];
            // Copies the native bytes into a managed array so the HGlobal block can be freed
            // before any file I/O.
            Marshal.Copy(p, data, 0, iSize);
            Marshal.FreeHGlobal(p);
            // FileMode.Create truncates an existing file. If the write throws, the file is closed
            // and SetChange(false) is not reached.
            using (BinaryWriter file = new BinaryWriter(File.Open(filename, FileMode.Create)))
                file.Write(data, 0, iSize);
            // Runs only after the write has succeeded, so a failed write leaves the layer still
            // marked as changed.
            SetChange(false);

            // Always true once the method gets this far; failures surface as exceptions, not as
            // false.
            return true;
        }
        public bool SaveSelected(string fileName)
        {
            // Forwards the file name as-is; which objects count as selected is decided inside the
            // native layer.
            return AnnoObjSaveSelected(AnnoHandle, fileName);
        }
        public bool IsMarkedForSave()
        {
            return AnnoUIGetSaved(AnnoHandle);
        }

        /// <summary>
        /// Burns the annotation into the image represented by the handle, returns a new handle
        /// </summary>
        public IntPtr BurnIn(IntPtr hDib)
        {
            // The header is read before conversion so the source DIB's resolution can be copied
            // onto the result.
            BiDIB.BITMAPINFOHEADER bmInfoHeader = BiDIB.GetBitmapInfoHeader(hDib);
            IntPtr bitmap = BiDIB.ConvertDIBToBitmap(hDib);
            // A display DC serves only as the template for a compatible memory DC.
            IntPtr screenDC = Win32.CreateDC("DISPLAY", IntPtr.Zero, IntPtr.Zero, IntPtr.Zero);
            IntPtr bmDC = Win32.CreateCompatibleDC(screenDC);
            // Selecting the bitmap into the memory DC makes painting to bmDC draw onto the bitmap;
            // the previous object is kept so it can be put back.
            IntPtr original = Win32.SelectObject(bmDC, bitmap);
            // Select and then Deselect with a zero device context run before painting, so the
            // paint happens after deselection.
            Select(IntPtr.Zero);
            Deselect(IntPtr.Zero);
            // Paints the annotations onto the bitmap through the memory DC.
            OnPaint(bmDC);
            // Putting the original object back detaches the bitmap from bmDC before it is
            // converted and later deleted.
            Win32.SelectObject(bmDC, original);
            // The result is a new DIB; the input hDib is neither changed nor freed.
            IntPtr newHandle = BiDIB.ConvertBitmapToDIB(bitmap, IntPtr.Zero);
            // Applies the same pixels-per-meter to DPI conversion as SetDPI, so a 300 DPI source
            // yields a 300 DPI result.
            BiDIB.SetDIBDPI(newHandle, (uint)Math.Round(bmInfoHeader.biXPelsPerMeter / 39.37), 
                (uint)Math.Round(bmInfoHeader.biYPelsPerMeter / 39.37));
            // Both DCs and the intermediate bitmap are released here; only newHandle survives, and
            // it is not freed by this method.
            Win32.DeleteDC(bmDC);
            Win32.DeleteDC(screenDC);
            Win32.DeleteObject(bitmap);
            return newHandle;
        }

        // Methods that effect the object gotten from GetSelected
        public void Select(IntPtr hdc)
        {
            // Acts on the native layer's current selection; BurnIn passes a zero device context.
            AnnoUISelect(AnnoHandle, hdc);
        }
        public void Deselect(IntPtr hdc)
        {
            AnnoObjDeselect(AnnoHandle, hdc);
        }
        public Int32 GetAnnoType()
        {
            // Uses AnnoUIGetType, a different entry point from AnnoObjGetObjType, which
            // GetSelectedAnnoType and SetColor(Color) use.
            return AnnoUIGetType(AnnoHandle);
        }

        /// <summary>
        /// Returns the type of the currently selected shape
        /// </summary>
        public Int32 GetShapeType()
        {
            return AnnoUIGetShapeType(AnnoHandle);
        }
        public void SetNewObject(EnumAnnoType type)
        {
            // The enum is sent as its int value, so EnumAnnoType's numbers must match the native
            // ones.
            AnnoUISetNewObject(AnnoHandle, (int)type);
        }
        public bool SetImage(IntPtr hDib)
        {
            // The DIB is converted to a bitmap handle that is passed to the native layer and not
            // deleted here.
            return AnnoUISetImage(AnnoHandle, BiDIB.ConvertDIBToBitmap(hDib));
        }
        
        public bool SetMetafile(string fileName)
        {
            // The name is marshalled as an Ansi string, as declared on AnnoUISetMetafile.
            return AnnoUISetMetafile(AnnoHandle, fileName);
        }

        public bool SetRubberStamp(EnumRubberStamp rubberStamp)
        {
            // Every EnumRubberStamp value, 1 to 28, fits in the byte sent.
            return AnnoUISetRubberStamp(AnnoHandle, (byte)rubberStamp);
        }

        /// <summary>
        /// Sets the type of the currently selected shape
        /// </summary>
        public bool SetShapeType(EnumShapeType type)
        {
            // Shape values 0 to 4 are passed as ints.
            return AnnoUISetShapeType(AnnoHandle, (int)type);
        }
        
        public Int32 GetOpaque()
        {
            // Returns the raw Int32 from the native layer, not a bool.
            return AnnoUIGetOpaque(AnnoHandle);
        }
        public bool SetOpaque(bool opaque)
        {
            return AnnoUISetOpaque(AnnoHandle, opaque);
        }

        // Select next and delete
        public bool SelectNext()
        {
            // True only when the native result is exactly 1; any other value, including other
            // nonzero values, gives false.
            return AnnoObjSelectNext(AnnoHandle) == 1;
        }
        public void DeleteObjectsFromPage(Int32 page)
        {
            // The native return value is discarded, so the caller cannot tell how many objects
            // were removed.
            AnnoDeleteObjectsFromPage(AnnoHandle, page);
        }
        public Int32 GetSelectedAnnoType()
        {
            // SetColor(Color) relies on this value to choose which colour entry point to call.
            return AnnoObjGetObjType(AnnoHandle);
        }

        // Line width, style and color
        public bool SetColor(EnumColor newColor)
        {
            // As with SelectNext, success means a native result of exactly 1.
            return AnnoUISetColor(AnnoHandle, (int)newColor) == 1;
        }
        private static uint Colorref(Color newColor)
        {
            // Packs a COLORREF-style value as 0x00BBGGRR with alpha dropped; for example R=255,
            // G=128, B=0 gives 255 + (128 << 8) = 33023, or 0x80FF.
            return (uint)(newColor.R + (newColor.G << 8) + (newColor.B << 16));
        }
        public bool SetColor(Color newColor)
        {
            // The selected object's type decides which colour is set: four types have their own
            // entry points, and every other type, including no match at all, goes through the RGB
            // components call.
            switch (GetSelectedAnnoType())
            {
                case (int)EnumAnnoType.A_CHECKBOX:
                    AnnoObjSetCheckboxMarkColor(AnnoHandle, Colorref(newColor));
                    break;
                case (int)EnumAnnoType.A_TEXTBOX:
                    AnnoObjSetTextboxTextColor(AnnoHandle, Colorref(newColor));
                    break;
                case (int)EnumAnnoType.A_MULTILINETEXTBOX:
                    AnnoObjSetMultilineTextboxTextColor(AnnoHandle, Colorref(newColor));
                    break;
                case (int)EnumAnnoType.A_DATETIME:
                    AnnoObjSetDateTimeTextColor(AnnoHandle, Colorref(newColor));
                    break;
                default:
                    // Sends the three components as separate bytes; Color.A is ignored here just
                    // as in Colorref.
                    AnnoUISetRGBColorComponents(AnnoHandle,
                        newColor.R, newColor.G, newColor.B);
                    break;
            }
            // Always returns true, because none of the native calls in the switch report a result.
            return true;
        }

        public Int32 GetColor()
        {
            // Returns the raw int from the native layer; no conversion to EnumColor or Color is
            // made.
            return AnnoUIGetColor(AnnoHandle);
        }

        /// <summary>
        /// Rotates whole image 90 degrees 
        /// </summary>
        public void Rotate90()
        {
            // Unlike RotateObj90, this whole-layer rotation returns nothing, so success cannot be
            // checked.
            AnnoUIRotate90(AnnoHandle);
        }
        public void Rotate180()
        {
            AnnoUIRotate180(AnnoHandle);
        }
        public void Rotate270()
        {
            AnnoUIRotate270(AnnoHandle);
        }

        /// <summary>
        /// Flips whole image horizontally, similar to holding it up against a mirror.
        /// </summary>
        public void FlipHorizontal()
        {
            AnnoUIFlipHorizontal(AnnoHandle);
        }
        /// <summary>
        /// Flips whole image vertically, down to up.
        /// </summary>
        public void FlipVertical()
        {
            AnnoUIFlipVertical(AnnoHandle);
        }

        /// <summary>
        /// Object-specific rotation
        /// </summary>
        public bool RotateObj90()
        {
            // Object rotations return the native bool, unlike the whole-layer Rotate and Flip
            // methods, which return nothing.
            return AnnoUIRotateObj90(AnnoHandle);
        }
        public bool RotateObj180()
        {
            return AnnoUIRotateObj180(AnnoHandle);
        }
        public bool RotateObj270()
        {
            return AnnoUIRotateObj270(AnnoHandle);
        }

        // alignment

        public Int32 GetMode() { return AnnoUIGetMode(AnnoHandle); }

        public Int32 GetLineWidth()
        {
            return AnnoUIGetLineWidth(AnnoHandle);
        }
        public bool SetLineWidth(Int32 width)
        {
            return AnnoUISetLineWidth(AnnoHandle, width);
        }
        public Int32 GetLineType()
        {
            return AnnoUIGetLineType(AnnoHandle);
        }
        public bool SetLineType(EnumLineType style)
        {
            return AnnoUISetLineType(AnnoHandle, (int)style);
        }
        public Int32 GetTextHAlign()
        {
            return AnnoUIGetTextHAlign(AnnoHandle);
        }
        public bool SetTextHAlign(Int32 alignment)
        {
            // The alignment value passes through unchecked; nothing here limits it to the TA_
            // constants.
            return AnnoUISetTextHAlign(AnnoHandle, alignment);
        }
        public Int32 GetTextVAlign()
        {
            return AnnoUIGetTextVAlign(AnnoHandle);
        }
        public bool SetTextVAlign(Int32 alignment)
        {
            return AnnoUISetTextVAlign(AnnoHandle, alignment);
        }
        public bool GetProperties(ref Anno_Prop properties)
        {
            // The native call fills the caller's struct in place through the ref parameter.
            return AnnoObjGetProperty(AnnoHandle, ref properties);
        }
        public void SetFont(LOGFONT logFont)
        {
            // logFont arrives by value and is passed by reference only to satisfy the native
            // signature, so the caller's copy stays unchanged.
            AnnoObjSetFont(AnnoHandle, ref logFont);
        }
        public bool SetNoteTextColor(Color c)
        {
            // The note text colour uses the same 0x00BBGGRR packing as Colorref.
            return AnnoUISetNoteTextColor(AnnoHandle, Colorref(c));
        }

        // Undo
        public bool Undo()
        {
            // How many steps can be undone is governed by SetUndoLevel.
            return AnnoUIUndo(AnnoHandle);
        }
        public bool SetUndoLevel(byte undoHistoryCount)
        {
            // This resolves to the extern SetUndoLevel(IntPtr, byte), not to itself, because the
            // first argument is an IntPtr; renaming either method would change which one is
            // called.
            return SetUndoLevel(AnnoHandle, undoHistoryCount);
        }
        public Int32 GetUndoSize()
        {
            // Calls the one-argument extern GetUndoSize(IntPtr), not this parameterless method, so
            // the call does not recurse.
            return GetUndoSize(AnnoHandle);
        }

        // Clipboard
        public bool CopyToClipboard()
        {
            // Clipboard wrappers return the native bool unchanged.
            return AnnoCopyToClipboard(AnnoHandle);
        }
        public bool CutToClipboard()
        {
            return AnnoCutToClipboard(AnnoHandle);
        }
        public bool PasteFromClipboard()
        {
            return AnnoPasteFromClipboard(AnnoHandle);
        }

        //Layer functions
        public Int32 GetCurrentLayer()
        {
            return AnnoGetCurrentLayer(AnnoHandle);
        }
        public UInt16 GetLayers(ref UInt16[] layers)
        {
            // The array length doubles as the maximum count and the return value is the count
            // reported. A null array throws at .Length, and a length above 65535 wraps when cast
            // to ushort.
            return AnnoGetLayers(AnnoHandle, layers, (ushort)layers.Length);
        }
        public bool SetLayers(ref UInt16[] layers)
        {
            // Sends all of the array's entries, with the same ushort limit on the count as
            // GetLayers.
            return AnnoSetLayers(AnnoHandle, layers, (ushort)layers.Length);
        }
        public void SelectLayer(UInt16 layer)
        {
            // The ushort layer number widens to Int32 without loss.
            AnnoSelectLayer(AnnoHandle, layer);
        }

        // DateTime
        public DateTime? GetDateTime()
        {
            // Zero-initialized, so any field the native call leaves untouched stays 0.
            SYSTEMTIME dateTime = new SYSTEMTIME();
            AnnoObjGetDateTime(AnnoHandle, ref dateTime);
            try 
            {
                // A month or day of 0, or any other out-of-range field, makes the DateTime
                // constructor throw; an all-zero SYSTEMTIME lands here.
                return new DateTime(dateTime.wYear, dateTime.wMonth, dateTime.wDay,
                    dateTime.wHour, dateTime.wMinute, dateTime.wSecond, dateTime.wMilliseconds);
            }
            catch(ArgumentOutOfRangeException) 
            {
                // Invalid native date values become null instead of an exception.
                return null;
            }
        }
        public Int32 GetDateTimeDateStyle()
        {
            return AnnoObjGetDateTimeStyle(AnnoHandle);
        }
        public Int32 GetDateTimeTimeStyle()
        {
            return AnnoObjGetDateTime_TimeStyle(AnnoHandle);
        }
        public Int32 GetDateTimeFormat()
        {
            return AnnoObjGetDateTimeFormat(AnnoHandle);
        }
        public void SetDateTime(DateTime dateTime)
        {
            // Copies each component as it stands, with no time-zone conversion and DateTime.Kind
            // ignored; every field fits in a ushort because years stop at 9999 and milliseconds at
            // 999.
            SYSTEMTIME sys = new SYSTEMTIME()
            {
                wYear = (ushort) dateTime.Year, wMonth = (ushort) dateTime.Month,
                wDay = (ushort) dateTime.Day, wHour = (ushort) dateTime.Hour,
                wMinute = (ushort) dateTime.Minute, wSecond = (ushort) dateTime.Second,
                wMilliseconds = (ushort) dateTime.Millisecond
            };
            // The struct goes by reference only to match the native signature; the local copy is
            // discarded afterwards.
            AnnoObjSetDateTime(AnnoHandle, ref sys);
        }
        public void SetDateTimeStyle(EnumDateStyle dateStyle)
        {
            AnnoObjSetDateTimeStyle(AnnoHandle, (int)dateStyle);
        }
        public void SetDateTime_TimeStyle(EnumTimeStyle timeStyle)
        {
            // The int returned by the native setter is discarded.
            AnnoObjSetDateTime_TimeStyle(AnnoHandle, (int)timeStyle);
        }
        public void SetDateTimeFormat(EnumDateFormat dateTimeFormat)
        {
            // The format's int result is discarded as well.
            AnnoObjSetDateTimeFormat(AnnoHandle, (int)dateTimeFormat);
        }

        // Client area and message handling
        public Rectangle GetUpdateRect()
        {
            BiDisp.RECT r = new BiDisp.RECT();
            AnnoUIGetUpdateRect(AnnoHandle, ref r);
            // Converts edge coordinates to origin plus size; for example left 10, top 20, right
            // 110, bottom 70 gives a 100 by 50 rectangle at (10, 20).
            return new Rectangle(r.left, r.top, r.right - r.left, r.bottom - r.top);
        }
        public Rectangle GetUpdateRect(IntPtr hDC)
        {
            BiDisp.RECT r = new BiDisp.RECT();
            AnnoUIGetUpdateRect(AnnoHandle, ref r);
            // The same rectangle, but first converted from image coordinates to client coordinates
            // for the given device context through BiDisp.
            r = BiDisp.ImageCoordToClientCoord(hDC, r);
            return new Rectangle(r.left, r.top, r.right - r.left, r.bottom - r.top);
        }
        public void SetAnnoMsgFunc(AnnoMsgFn func)
        {
            // Always registers IntPtr.Zero as the extra parameter, and passing null registers no
            // function.
            AnnoSetAnnoMsgFunc(AnnoHandle, func, IntPtr.Zero);
        }
        public void SetUserMsgFunc(UserMsgFn func)
        {
            AnnoSetUserMsgFunc(AnnoHandle, func, IntPtr.Zero);
        }

        public static uint GetLastError()
        {
            // Static because the native call takes no handle; the value is not tied to a
            // particular AnnoData.
            return AnnoGetLastError();
        }

        // custom menus are useful to add functionality like
        // "make font larger" to the UI
        public static IntPtr CreateCustomMenu()
        {
            // The caller owns the returned menu handle and must release it with DeleteCustomMenu.
            return AnnoCreateCustomMenu();
        }
        public static bool AddCustomMenuItem(IntPtr menu, string name, bool enabled, bool chked, uint returnValue)
        {
            // The return value stored for the item is the number the menu gives back when that
            // item is chosen.
            return AnnoAddCustomMenuItem(menu, name, enabled, chked, returnValue);
        }
        public static uint GetMenuItemsCount(IntPtr menu)
        {
            uint dwCount = 0;
            // dwCount starts at 0, so a failed native call reports an empty menu.
            AnnoGetMenuItemsCount(menu, ref dwCount);
            return dwCount;
        }
        public static void DeleteCustomMenu(IntPtr menu)
        {

            // Once this has run, the handle must not be passed to any menu function or to
            // OnRButtonDownExt.
            AnnoDeleteCustomMenu(menu);
        }
        public static uint GetMenuItemReturnValue(IntPtr menu, uint i)
        {
            uint returnValue = 0;
            // A failed call returns 0, which cannot be told apart from an item whose stored value
            // really is 0.
            AnnoGetMenuItemReturnValue(menu, i, ref returnValue);
            return returnValue;
        }
        public static bool SetMenuItemReturnValue(IntPtr menu, uint i, uint returnValue)
        {

            // Returns the native bool unchanged.
            return AnnoSetMenuItemReturnValue(menu, i, returnValue);
        }
        public static bool IsMenuItemChecked(IntPtr menu, uint i)
        {
            bool isChecked = false;
            // Starts as false, so a failed lookup reports the item as unchecked.
            AnnoIsMenuItemChecked(menu, i, ref isChecked);

            return isChecked;
        }
        public static bool CheckMenuItem(IntPtr menu, uint i, bool chked)
        {
            // Returns the native bool unchanged.
            return AnnoCheckMenuItem(menu, i, chked);

        }
        public static string GetMenuItemName(IntPtr menu, uint i)
        {
            uint size = 0;
            // The first call passes an empty buffer only to learn the required length in size. The
            // second call fills a buffer of that size.
            AnnoGetMenuItemName(menu, i, new StringBuilder(0), ref size);
            // Capacity is the size reported by the first call; if that size is 0, the method
            // returns an empty string.
            StringBuilder text = new StringBuilder((int)size);
            AnnoGetMenuItemName(menu, i, text, ref size);
            return text.ToString();
        }
        public static bool SetMenuItemName(IntPtr menu, uint i, string name)
        {
            // The new name is marshalled as a Unicode string.
            return AnnoSetMenuItemName(menu, i, name);

        }
        public static bool IsMenuItemEnabled(IntPtr menu, uint i)
        {
            bool isEnabled = true;
            // If the native call fails, this reports true, because isEnabled starts as true.
            AnnoIsMenuItemEnabled(menu, i, ref isEnabled);

            return isEnabled;
        }
        public static bool EnableMenuItem(IntPtr menu, uint i, bool enabled)
        {
            // Returns the native bool unchanged.
            return AnnoEnableMenuItem(menu, i, enabled);
        }
		#endregion
    }   
}
