/*
 * Hosts a COM control in Windows Forms and exposes its members as typed .NET methods. AxHost
 * creates the control from the class ID, then calls AttachInterfaces to store the typed interface
 * in ocx, and CreateSink to connect an event multicaster; DetachSink ends that connection on
 * teardown. Every property and method throws InvalidActiveXStateException while ocx is null.
 * Otherwise it passes its arguments unchanged to the control and returns the result unchanged,
 * with no conversion, check or cache. Control events reach the three public events through
 * internal Raise methods that invoke private delegate fields.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.ComponentModel;
using System.Windows.Forms;

namespace AxSyneVel
{
    /// <summary>
    /// Registers the wrapper as a designer-visible control whose default event is AnnoDefined. The
    /// class ID here must match the one passed to the base constructor, or the designer and the
    /// runtime would host different controls.
    /// </summary>
    [DesignTimeVisible(true), DefaultEvent("AnnoDefined"), AxHost.Clsid("{b27dc3ce-ff81-4dcf-9b80-0e69d61bed2a}")]
    public class AxRalnoLix : AxHost
    {
        /// <summary>
        /// The base constructor creates the ActiveX control from this class ID. The control's
        /// interfaces are not usable until AttachInterfaces has run, so every member below checks
        /// ocx first.
        /// </summary>
        public AxRalnoLix() : base("b27dc3ce-ff81-4dcf-9b80-0e69d61bed2a")
        {
            // Routes the designer's About command to AboutBox. AboutBox throws if it is invoked
            // before the control has been attached.
            SetAboutBoxDelegate(new System.Windows.Forms.AxHost.AboutBoxDelegate(AboutBox));
        }

        /// <summary>
        /// Typed interface onto the hosted control. It stays null until AttachInterfaces succeeds.
        /// While it is null, every property and method throws InvalidActiveXStateException instead
        /// of calling into the control.
        /// </summary>
        private SyneVel._DRalnoLix ocx = null;
        /// <summary>
        /// Receives the control's events and forwards them to the Raise methods below. It is
        /// created in CreateSink and rebuilt each time CreateSink runs.
        /// </summary>
        private AxRalnoLixEventMulticaster eventMulticaster = null;
        /// <summary>
        /// Connection to the control's event interface. DetachSink uses it to stop event delivery.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;

        /// <summary>
        /// AxHost calls this after the control is created, to connect its event source to the
        /// multicaster. Any failure is caught and dropped. In that case no event reaches the
        /// handlers, while the property and method calls still work.
        /// </summary>
        protected override void CreateSink()
        {
            // The multicaster is assigned before the cookie is built. If advising throws,
            // eventMulticaster already holds the new object while cookie keeps its earlier value,
            // which is null on the first call. In that state no event reaches the Raise methods
            // and nothing reports it.
            try
            {
                // The multicaster is given this wrapper so that events arriving from the control
                // are raised on the wrapper's own events.
                this.eventMulticaster = new AxRalnoLixEventMulticaster(this);
                // Advises the control on the _DRalnoLixEvents connection point. This relies on ocx
                // having been set by AttachInterfaces before AxHost calls CreateSink.
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(SyneVel._DRalnoLixEvents));
            }
            catch (System.Exception)
            {

            }
        }

        /// <summary>
        /// AxHost calls this when the control is torn down or re-created. Exceptions are swallowed,
        /// including the case where CreateSink never set cookie, so teardown does not fail here.
        /// </summary>
        protected override void DetachSink()
        {
            // cookie is not set back to null after Disconnect, so it keeps the disconnected object
            // until a later CreateSink replaces it.
            try
            {
                // Ends event delivery. Without this call the control would keep a reference to the
                // multicaster after the wrapper is gone.
                this.cookie.Disconnect();
            }
            catch (System.Exception)
            {

            }
        }

        /// <summary>
        /// AxHost calls this once the underlying control object exists. If the cast fails, the
        /// exception is swallowed and ocx stays null, so later calls throw
        /// InvalidActiveXStateException rather than failing at this point.
        /// </summary>
        protected override void AttachInterfaces()
        {
            // ocx is assigned only here. If this cast throws on a later call, ocx keeps the object
            // from the earlier successful cast instead of going back to null.
            try
            {
                // Casts the raw control object to the typed dispatch interface used by every
                // member of this class.
                this.ocx = (SyneVel._DRalnoLix)this.GetOcx();
                
            }
            catch (System.Exception)
            {
                
            }
        }

        /// <summary>
        /// Design-time property that forwards to the control. It is hidden from designer
        /// serialization, so its value is never written into generated form code and always comes
        /// from the control at run time.
        /// </summary>
        [DispId(1)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual SyneVel.StampMode StampMode {
			// Each read crosses to the control and the wrapper keeps no copy, so the result
			// reflects the control's current value.
			get {
				// Every member uses this same guard. Accessing the wrapper before the control is
				// attached, or after attachment failed, throws instead of dereferencing null.
				if ((this.ocx == null))
				{
					// The exception names the property and marks the access as a get, so the
					// failing access can be identified.
					throw new AxHost.InvalidActiveXStateException("StampMode", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// A number with no named StampMode member comes back as is, because a C# enum can
				// hold any value of its underlying type.
				return this.ocx.StampMode;
			}
			set {
				if ((this.ocx == null))
				{
					// Same guard for the setter, marked as a set.
					throw new AxHost.InvalidActiveXStateException("StampMode", AxHost.ActiveXInvokeKind.PropertySet);
				}
				// Any StampMode value is forwarded, including numbers outside the named members,
				// since nothing here checks the range. AnnoObjSetStampMode and AnnoObjGetStampMode
				// further down use a plain int instead of this enum.
				this.ocx.StampMode = value;
			}
		}

        /// <summary>
        /// Each AnnoObj member acts on the object the control currently treats as selected. Which
        /// object that is depends on earlier select or create calls, not on anything passed here.
        /// </summary>
        public virtual void AnnoObjSetDateTimeStyle(SyneVel.DateStyle style) {
			// Methods report ActiveXInvokeKind.MethodInvoke, while the property above reports
			// PropertyGet or PropertySet, so the exception shows which kind of member was reached
			// too early.
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetDateTimeStyle", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// To compare the style later with the result of AnnoObjGetDateTimeStyle, cast the
			// DateStyle member to int, because that getter does not return the enum.
			this.ocx.AnnoObjSetDateTimeStyle(style);
		}
		
		/// <summary>
		/// Colors are set as three separate short components. The getters return one component at a
		/// time, chosen by RGBComponents.
		/// </summary>
		public virtual void AnnoObjSetDateTimeBorderColor(short red, short green, short blue) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetDateTimeBorderColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The shorts are passed in red, green, blue order without a range check, so negative
			// values or values above 255 reach the control unchanged. Nothing is returned, so a
			// color the control rejects is not reported here.
			this.ocx.AnnoObjSetDateTimeBorderColor(red, green, blue);
		}

        /// <summary>
        /// Reading a whole color takes three calls, one per RGBComponents value.
        /// </summary>
        public virtual int AnnoObjGetDateTimeBorderColor(SyneVel.RGBComponents component) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetDateTimeBorderColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// The int is returned unchanged; the wrapper neither merges it with the other two
			// components nor keeps it between calls.
			return this.ocx.AnnoObjGetDateTimeBorderColor(component);
		}

        /// <summary>
        /// Same shape as the border color setter above: three shorts in red, green, blue order and
        /// no result.
        /// </summary>
        public virtual void AnnoObjSetDateTimeBackgroundColor(short red, short green, short blue) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetDateTimeBackgroundColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetDateTimeBackgroundColor(red, green, blue);
		}

        /// <summary>
        /// Reads back one component of the color set by AnnoObjSetDateTimeBackgroundColor; pass
        /// each RGBComponents member in turn to get the whole color.
        /// </summary>
        public virtual int AnnoObjGetDateTimeBackgroundColor(SyneVel.RGBComponents component) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetDateTimeBackgroundColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetDateTimeBackgroundColor(component);
		}

        /// <summary>
        /// Booleans are marshalled as 4-byte Win32 BOOL values, which is the size the control
        /// expects for each border flag.
        /// </summary>
        public virtual void AnnoObjSetDateTimeBorderLeft([MarshalAs(UnmanagedType.Bool)] bool borderLeft) {
			// Each side has its own call, so turning on all four borders of a date field takes
			// four setter calls.
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetDateTimeBorderLeft", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetDateTimeBorderLeft(borderLeft);
		}

        /// <summary>
        /// Returns the left flag as the control reports it, which lets a caller confirm what the
        /// setter above stored.
        /// </summary>
        public virtual bool AnnoObjGetDateTimeBorderLeft() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetDateTimeBorderLeft", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetDateTimeBorderLeft();
		}

        public virtual void AnnoObjSetDateTimeBorderTop([MarshalAs(UnmanagedType.Bool)] bool borderTop) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetDateTimeBorderTop", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetDateTimeBorderTop(borderTop);
		}

        public virtual bool AnnoObjGetDateTimeBorderTop() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetDateTimeBorderTop", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetDateTimeBorderTop();
		}

        /// <summary>
        /// Like the other side setters this returns nothing; the matching getter below is the only
        /// way to read the flag back.
        /// </summary>
        public virtual void AnnoObjSetDateTimeBorderRight([MarshalAs(UnmanagedType.Bool)] bool borderRight) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetDateTimeBorderRight", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetDateTimeBorderRight(borderRight);
		}

        public virtual bool AnnoObjGetDateTimeBorderRight() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetDateTimeBorderRight", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetDateTimeBorderRight();
		}

        public virtual void AnnoObjSetDateTimeBorderBottom([MarshalAs(UnmanagedType.Bool)] bool borderBottom) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetDateTimeBorderBottom", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetDateTimeBorderBottom(borderBottom);
		}

        /// <summary>
        /// Last of the four side pairs for date fields. The text box and multiline text box groups
        /// further down repeat the same four pairs under their own names.
        /// </summary>
        public virtual bool AnnoObjGetDateTimeBorderBottom() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetDateTimeBorderBottom", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetDateTimeBorderBottom();
		}

        /// <summary>
        /// A double, so fractional thicknesses such as 0.5 pass through; the wrapper neither rounds
        /// nor limits the value.
        /// </summary>
        public virtual void AnnoObjSetDateTimeBorderThickness(double borderThickness) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetDateTimeBorderThickness", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetDateTimeBorderThickness(borderThickness);
		}

        /// <summary>
        /// Read back as the same double type the setter takes, so no conversion happens on the
        /// managed side.
        /// </summary>
        public virtual double AnnoObjGetDateTimeBorderThickness() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetDateTimeBorderThickness", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetDateTimeBorderThickness();
		}

        /// <summary>
        /// The date field text color follows the same pattern as its border and background colors:
        /// a three-short setter and a getter that returns one component per call.
        /// </summary>
        public virtual void AnnoObjSetDateTimeTextColor(short red, short green, short blue) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetDateTimeTextColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetDateTimeTextColor(red, green, blue);
		}

        public virtual int AnnoObjGetDateTimeTextColor(SyneVel.RGBComponents component) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetDateTimeTextColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetDateTimeTextColor(component);
		}

        /// <summary>
        /// The string is forwarded as given; nothing here replaces a null reference with an empty
        /// string.
        /// </summary>
        public virtual void AnnoObjSetDateTimePlaceHolderText(string placeholderText) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetDateTimePlaceHolderText", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetDateTimePlaceHolderText(placeholderText);
		}

        /// <summary>
        /// The control's string is returned as received, with no trimming and no replacement of
        /// null.
        /// </summary>
        public virtual string AnnoObjGetDateTimePlaceHolderText() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetDateTimePlaceHolderText", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetDateTimePlaceHolderText();
		}

        /// <summary>
        /// The click counter is kept by the control. Inc and Set change the same value that this
        /// getter reads.
        /// </summary>
        public virtual int AnnoObjGetDateTimeNumberOfClicks() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetDateTimeNumberOfClicks", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetDateTimeNumberOfClicks();
		}

        /// <summary>
        /// Takes no amount and returns no value; read the new count with
        /// AnnoObjGetDateTimeNumberOfClicks.
        /// </summary>
        public virtual void AnnoObjIncDateTimeNumberOfClicks() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjIncDateTimeNumberOfClicks", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjIncDateTimeNumberOfClicks();
		}

        /// <summary>
        /// Writes an absolute count that replaces whatever earlier increments produced; the int
        /// goes through without a check for negative values.
        /// </summary>
        public virtual void AnnoObjSetDateTimeNumberOfClicks(int clicks) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetDateTimeNumberOfClicks", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetDateTimeNumberOfClicks(clicks);
		}

        /// <summary>
        /// Enabling and disabling apply to the control's built-in annotation menu. Custom menus use
        /// the AnnoCreateCustomMenu family instead.
        /// </summary>
        public virtual void AnnoUIEnableAnnoMenuItem(SyneVel.AnnoMenuItem item) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIEnableAnnoMenuItem", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoUIEnableAnnoMenuItem(item);
		}

        /// <summary>
        /// Counterpart of AnnoUIEnableAnnoMenuItem with the same AnnoMenuItem argument. Neither
        /// call returns a result, so the wrapper cannot tell whether the item was found.
        /// </summary>
        public virtual void AnnoUIDisableAnnoMenuItem(SyneVel.AnnoMenuItem item) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIDisableAnnoMenuItem", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoUIDisableAnnoMenuItem(item);
		}
		
		/// <summary>
		/// Shows the control's own About dialog. The constructor wires this method to the
		/// designer's About command.
		/// </summary>
		public virtual void AboutBox() {
			// Takes no argument and returns nothing; the dialog and its content come entirely from
			// the control.
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AboutBox();
		}

        /// <summary>
        /// The text box members below act on the control's selected object like the date field
        /// ones, and each getter pairs with the setter of the same name.
        /// </summary>
        public virtual void AnnoObjSetTextboxTooltip(string tooltip) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetTextboxTooltip", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetTextboxTooltip(tooltip);
		}

        public virtual string AnnoObjGetTextboxTooltip() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetTextboxTooltip", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetTextboxTooltip();
		}

        public virtual void AnnoObjSetTextboxNote(string note) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetTextboxNote", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetTextboxNote(note);
		}

        public virtual string AnnoObjGetTextboxNote() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetTextboxNote", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetTextboxNote();
		}

        /// <summary>
        /// The pattern string is handed over unparsed. The wrapper does not check its syntax, so
        /// any error would have to come from the control.
        /// </summary>
        public virtual void AnnoObjSetTextboxPattern(string pattern) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetTextboxPattern", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetTextboxPattern(pattern);
		}

        public virtual string AnnoObjGetTextboxPattern() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetTextboxPattern", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetTextboxPattern();
		}

        /// <summary>
        /// The TextboxType member is sent without a range check; when reading it back, cast the
        /// enum member to int before comparing.
        /// </summary>
        public virtual void AnnoObjSetTextboxType(SyneVel.TextboxType type) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetTextboxType", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetTextboxType(type);
		}

        /// <summary>
        /// The setter takes a TextboxType enum, but the getter returns a plain int. Compare the
        /// result against the enum's numeric values.
        /// </summary>
        public virtual int AnnoObjGetTextboxType() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetTextboxType", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetTextboxType();
		}

        /// <summary>
        /// A plain int; the wrapper does not keep the tab indices of different fields unique or
        /// ordered.
        /// </summary>
        public virtual void AnnoObjSetTextboxTabIndex(int tabIndex) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetTextboxTabIndex", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetTextboxTabIndex(tabIndex);
		}

        public virtual int AnnoObjGetTextboxTabIndex() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetTextboxTabIndex", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetTextboxTabIndex();
		}

        /// <summary>
        /// Text box borders mirror the date field borders: one bool setter and one getter per side,
        /// each forwarded unchanged.
        /// </summary>
        public virtual void AnnoObjSetTextboxBorderLeft([MarshalAs(UnmanagedType.Bool)] bool borderLeft) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetTextboxBorderLeft", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetTextboxBorderLeft(borderLeft);
		}

        public virtual bool AnnoObjGetTextboxBorderLeft() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetTextboxBorderLeft", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetTextboxBorderLeft();
		}

        public virtual void AnnoObjSetTextboxBorderTop([MarshalAs(UnmanagedType.Bool)] bool borderTop) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetTextboxBorderTop", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetTextboxBorderTop(borderTop);
		}

        public virtual bool AnnoObjGetTextboxBorderTop() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetTextboxBorderTop", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetTextboxBorderTop();
		}

        public virtual void AnnoObjSetTextboxBorderRight([MarshalAs(UnmanagedType.Bool)] bool borderRight) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetTextboxBorderRight", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetTextboxBorderRight(borderRight);
		}

        public virtual bool AnnoObjGetTextboxBorderRight() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetTextboxBorderRight", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetTextboxBorderRight();
		}

        public virtual void AnnoObjSetTextboxBorderBottom([MarshalAs(UnmanagedType.Bool)] bool borderBottom) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetTextboxBorderBottom", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetTextboxBorderBottom(borderBottom);
		}

        public virtual bool AnnoObjGetTextboxBorderBottom() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetTextboxBorderBottom", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetTextboxBorderBottom();
		}

        /// <summary>
        /// Same double thickness as the date field and multiline text box setters; the value is not
        /// rounded or limited here.
        /// </summary>
        public virtual void AnnoObjSetTextboxBorderThickness(double borderThickness) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetTextboxBorderThickness", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetTextboxBorderThickness(borderThickness);
		}

        public virtual double AnnoObjGetTextboxBorderThickness() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetTextboxBorderThickness", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetTextboxBorderThickness();
		}

        /// <summary>
        /// Text, background and border colors of a text box are three separate setters, each taking
        /// shorts in red, green, blue order.
        /// </summary>
        public virtual void AnnoObjSetTextboxTextColor(short red, short green, short blue) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetTextboxTextColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetTextboxTextColor(red, green, blue);
		}

        public virtual int AnnoObjGetTextboxTextColor(SyneVel.RGBComponents component) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetTextboxTextColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetTextboxTextColor(component);
		}

        public virtual void AnnoObjSetTextboxBackgroundColor(short red, short green, short blue) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetTextboxBackgroundColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetTextboxBackgroundColor(red, green, blue);
		}

        public virtual int AnnoObjGetTextboxBackgroundColor(SyneVel.RGBComponents component) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetTextboxBackgroundColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetTextboxBackgroundColor(component);
		}

        public virtual void AnnoObjSetTextboxBorderColor(short red, short green, short blue) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetTextboxBorderColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetTextboxBorderColor(red, green, blue);
		}

        public virtual int AnnoObjGetTextboxBorderColor(SyneVel.RGBComponents component) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetTextboxBorderColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetTextboxBorderColor(component);
		}

        /// <summary>
        /// Sets how many cells the text box has.
        /// </summary>
        public virtual void AnnoObjSetTextboxNumberOfCells(int numberOfCells) {
			// The cell count is an int sent unchecked, so zero or negative numbers reach the
			// control as given.
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetTextboxNumberOfCells", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetTextboxNumberOfCells(numberOfCells);
		}

        public virtual int AnnoObjGetTextboxNumberOfCells() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetTextboxNumberOfCells", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetTextboxNumberOfCells();
		}

        /// <summary>
        /// The multiline text box members repeat the single-line text box getters and setters under
        /// names containing Multiline, with the same argument types.
        /// </summary>
        public virtual string AnnoObjGetMultilineTextboxFieldName() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetMultilineTextboxFieldName", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetMultilineTextboxFieldName();
		}

        public virtual void AnnoObjSetMultilineTextboxFieldName(string fieldName) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetMultilineTextboxFieldName", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetMultilineTextboxFieldName(fieldName);
		}

        /// <summary>
        /// The string is passed whole; the wrapper does not split it into lines or check it against
        /// the maximum character count.
        /// </summary>
        public virtual void AnnoObjSetMultilineTextboxText(string text) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetMultilineTextboxText", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetMultilineTextboxText(text);
		}

        public virtual string AnnoObjGetMultilineTextboxText() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetMultilineTextboxText", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetMultilineTextboxText();
		}

        public virtual void AnnoObjSetMultilineTextboxPlaceHolderText(string placeholderText) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetMultilineTextboxPlaceHolderText", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetMultilineTextboxPlaceHolderText(placeholderText);
		}

        public virtual string AnnoObjGetMultilineTextboxPlaceHolderText() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetMultilineTextboxPlaceHolderText", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetMultilineTextboxPlaceHolderText();
		}

        /// <summary>
        /// Changing the maximum does nothing in the wrapper to text already set through
        /// AnnoObjSetMultilineTextboxText; only the control can react to the new limit.
        /// </summary>
        public virtual void AnnoObjSetMultilineTextboxMaxCharacters(int maxCharacters) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetMultilineTextboxMaxCharacters", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetMultilineTextboxMaxCharacters(maxCharacters);
		}

        public virtual int AnnoObjGetMultilineTextboxMaxCharacters() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetMultilineTextboxMaxCharacters", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetMultilineTextboxMaxCharacters();
		}

        /// <summary>
        /// The required flag is marshalled as a 4-byte BOOL like the border flags, and the getter
        /// below returns the control's bool unchanged.
        /// </summary>
        public virtual void AnnoObjSetMultilineTextboxRequired([MarshalAs(UnmanagedType.Bool)] bool required) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetMultilineTextboxRequired", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetMultilineTextboxRequired(required);
		}

        public virtual bool AnnoObjGetMultilineTextboxRequired() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetMultilineTextboxRequired", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetMultilineTextboxRequired();
		}

        public virtual void AnnoObjSetMultilineTextboxTooltip(string tooltip) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetMultilineTextboxTooltip", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetMultilineTextboxTooltip(tooltip);
		}

        public virtual string AnnoObjGetMultilineTextboxTooltip() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetMultilineTextboxTooltip", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetMultilineTextboxTooltip();
		}

        public virtual void AnnoObjSetMultilineTextboxNote(string note) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetMultilineTextboxNote", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetMultilineTextboxNote(note);
		}

        public virtual string AnnoObjGetMultilineTextboxNote() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetMultilineTextboxNote", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetMultilineTextboxNote();
		}

        public virtual void AnnoObjSetMultilineTextboxPattern(string pattern) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetMultilineTextboxPattern", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetMultilineTextboxPattern(pattern);
		}

        public virtual string AnnoObjGetMultilineTextboxPattern() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetMultilineTextboxPattern", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetMultilineTextboxPattern();
		}

        /// <summary>
        /// Tab index of the multiline text box, an int forwarded without checks like the
        /// single-line version.
        /// </summary>
        public virtual void AnnoObjSetMultilineTextboxTabIndex(int tabIndex) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetMultilineTextboxTabIndex", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetMultilineTextboxTabIndex(tabIndex);
		}

        public virtual int AnnoObjGetMultilineTextboxTabIndex() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetMultilineTextboxTabIndex", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetMultilineTextboxTabIndex();
		}

        public virtual void AnnoObjSetMultilineTextboxBorderLeft([MarshalAs(UnmanagedType.Bool)] bool borderLeft) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetMultilineTextboxBorderLeft", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetMultilineTextboxBorderLeft(borderLeft);
		}

        public virtual bool AnnoObjGetMultilineTextboxBorderLeft() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetMultilineTextboxBorderLeft", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetMultilineTextboxBorderLeft();
		}

        public virtual void AnnoObjSetMultilineTextboxBorderTop([MarshalAs(UnmanagedType.Bool)] bool borderTop) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetMultilineTextboxBorderTop", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetMultilineTextboxBorderTop(borderTop);
		}

        public virtual bool AnnoObjGetMultilineTextboxBorderTop() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetMultilineTextboxBorderTop", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetMultilineTextboxBorderTop();
		}

        public virtual void AnnoObjSetMultilineTextboxBorderRight([MarshalAs(UnmanagedType.Bool)] bool borderRight) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetMultilineTextboxBorderRight", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetMultilineTextboxBorderRight(borderRight);
		}

        public virtual bool AnnoObjGetMultilineTextboxBorderRight() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetMultilineTextboxBorderRight", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetMultilineTextboxBorderRight();
		}

        public virtual void AnnoObjSetMultilineTextboxBorderBottom([MarshalAs(UnmanagedType.Bool)] bool borderBottom) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetMultilineTextboxBorderBottom", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetMultilineTextboxBorderBottom(borderBottom);
		}

        public virtual bool AnnoObjGetMultilineTextboxBorderBottom() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetMultilineTextboxBorderBottom", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetMultilineTextboxBorderBottom();
		}

        /// <summary>
        /// Double thickness, forwarded as is, like the other two thickness setters.
        /// </summary>
        public virtual void AnnoObjSetMultilineTextboxBorderThickness(double borderThickness) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetMultilineTextboxBorderThickness", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetMultilineTextboxBorderThickness(borderThickness);
		}

        public virtual double AnnoObjGetMultilineTextboxBorderThickness() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetMultilineTextboxBorderThickness", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetMultilineTextboxBorderThickness();
		}

        /// <summary>
        /// The multiline text box colors take the same three-short arguments as the single-line
        /// ones and return nothing.
        /// </summary>
        public virtual void AnnoObjSetMultilineTextboxTextColor(short red, short green, short blue) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetMultilineTextboxTextColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetMultilineTextboxTextColor(red, green, blue);
		}

        public virtual int AnnoObjGetMultilineTextboxTextColor(SyneVel.RGBComponents component) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetMultilineTextboxTextColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetMultilineTextboxTextColor(component);
		}

        public virtual void AnnoObjSetMultilineTextboxBackgroundColor(short red, short green, short blue) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetMultilineTextboxBackgroundColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetMultilineTextboxBackgroundColor(red, green, blue);
		}

        public virtual int AnnoObjGetMultilineTextboxBackgroundColor(SyneVel.RGBComponents component) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetMultilineTextboxBackgroundColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetMultilineTextboxBackgroundColor(component);
		}

        public virtual void AnnoObjSetMultilineTextboxBorderColor(short red, short green, short blue) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetMultilineTextboxBorderColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetMultilineTextboxBorderColor(red, green, blue);
		}

        public virtual int AnnoObjGetMultilineTextboxBorderColor(SyneVel.RGBComponents component) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetMultilineTextboxBorderColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetMultilineTextboxBorderColor(component);
		}

        /// <summary>
        /// The date value is marshalled as a System.DateTime in both directions.
        /// </summary>
        public virtual System.DateTime AnnoObjGetDateTime() {
			// The control's date value comes back as a System.DateTime; its text form is read
			// separately through AnnoObjGetDateTimeText.
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetDateTime", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetDateTime();
		}

        /// <summary>
        /// The text members below are separate calls, and the wrapper does not keep the DateTime
        /// and text forms in step.
        /// </summary>
        public virtual void AnnoObjSetDateTime(System.DateTime dateTime) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetDateTime", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetDateTime(dateTime);
		}

        public virtual string AnnoObjGetDateTimeFieldName() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetDateTimeFieldName", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetDateTimeFieldName();
		}

        public virtual void AnnoObjSetDateTimeFieldName(string fieldName) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetDateTimeFieldName", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetDateTimeFieldName(fieldName);
		}

        /// <summary>
        /// Reads the date field text, which the wrapper neither parses nor compares with
        /// AnnoObjGetDateTime.
        /// </summary>
        public virtual string AnnoObjGetDateTimeText() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetDateTimeText", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetDateTimeText();
		}

        public virtual void AnnoObjSetDateTimeText(string text) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetDateTimeText", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetDateTimeText(text);
		}

        public virtual string AnnoObjGetDateTimeNote() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetDateTimeNote", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetDateTimeNote();
		}

        public virtual void AnnoObjSetDateTimeNote(string note) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetDateTimeNote", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetDateTimeNote(note);
		}

        /// <summary>
        /// The minimum and maximum dates are passed as text, not as DateTime values.
        /// </summary>
        public virtual string AnnoObjGetMinDateTimeText() {
			// Minimum and maximum date texts are separate getter and setter pairs; each getter
			// returns the string the control holds.
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetMinDateTimeText", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetMinDateTimeText();
		}

        /// <summary>
        /// The minimum is sent as text. The wrapper checks neither that it parses as a date nor
        /// that it comes before the maximum.
        /// </summary>
        public virtual void AnnoObjSetMinDateTimeText(string text) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetMinDateTimeText", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetMinDateTimeText(text);
		}

        public virtual string AnnoObjGetMaxDateTimeText() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetMaxDateTimeText", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetMaxDateTimeText();
		}

        /// <summary>
        /// The maximum is sent as text and gets the same lack of checks as the minimum above.
        /// </summary>
        public virtual void AnnoObjSetMaxDateTimeText(string text) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetMaxDateTimeText", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetMaxDateTimeText(text);
		}

        /// <summary>
        /// The setter takes a DateTimeFormat enum, but this getter returns it as an int.
        /// </summary>
        public virtual int AnnoObjGetDateTimeFormat() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetDateTimeFormat", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetDateTimeFormat();
		}

        /// <summary>
        /// Takes the DateTimeFormat enum; compare the int from AnnoObjGetDateTimeFormat with the
        /// member cast to int.
        /// </summary>
        public virtual void AnnoObjSetDateTimeFormat(SyneVel.DateTimeFormat format) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetDateTimeFormat", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetDateTimeFormat(format);
		}

        public virtual bool AnnoObjGetDateTimeRequired() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetDateTimeRequired", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetDateTimeRequired();
		}

        /// <summary>
        /// The flag is marshalled as a 4-byte BOOL, like the other bool setters in this class.
        /// </summary>
        public virtual void AnnoObjSetDateTimeRequired([MarshalAs(UnmanagedType.Bool)] bool required) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetDateTimeRequired", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetDateTimeRequired(required);
		}

        public virtual string AnnoObjGetDateTimeTooltip() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetDateTimeTooltip", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetDateTimeTooltip();
		}

        public virtual void AnnoObjSetDateTimeTooltip(string tooltip) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetDateTimeTooltip", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetDateTimeTooltip(tooltip);
		}

        public virtual int AnnoObjGetDateTimeTabIndex() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetDateTimeTabIndex", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetDateTimeTabIndex();
		}

        /// <summary>
        /// Int tab index, forwarded without checks.
        /// </summary>
        public virtual void AnnoObjSetDateTimeTabIndex(int tabIndex) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetDateTimeTabIndex", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetDateTimeTabIndex(tabIndex);
		}

        /// <summary>
        /// This covers the time part of the date field. It is separate from
        /// AnnoObjGetDateTimeStyle, which covers the date style.
        /// </summary>
        public virtual int AnnoObjGetDateTime_TimeStyle() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetDateTime_TimeStyle", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetDateTime_TimeStyle();
		}

        /// <summary>
        /// Takes the TimeStyle enum, which AnnoObjGetDateTime_TimeStyle above returns as an int.
        /// </summary>
        public virtual void AnnoObjSetDateTime_TimeStyle(SyneVel.TimeStyle style) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetDateTime_TimeStyle", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetDateTime_TimeStyle(style);
		}

        /// <summary>
        /// The getter for AnnoObjSetDateTimeStyle. It returns the DateStyle as an int.
        /// </summary>
        public virtual int AnnoObjGetDateTimeStyle() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetDateTimeStyle", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetDateTimeStyle();
		}

        /// <summary>
        /// Returns only the face name. The full font, including size and style, is read with
        /// AnnoObjGetFont, whose last ref argument also receives the face name.
        /// </summary>
        public virtual string AnnoObjGetFontFaceName() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetFontFaceName", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetFontFaceName();
		}

        /// <summary>
        /// The component argument is a plain short here, not RGBComponents. Pass the same numeric
        /// value that an RGBComponents member would have.
        /// </summary>
        public virtual int AnnoObjGetRGBColorComponent(short component) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetRGBColorComponent", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetRGBColorComponent(component);
		}

        /// <summary>
        /// Uses the same short component code as AnnoObjGetRGBColorComponent, here for the note
        /// text color; AnnoObjGetNoteTextColor returns all three components in one call.
        /// </summary>
        public virtual int AnnoObjGetNoteTextColorComps(short component) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetNoteTextColorComps", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetNoteTextColorComps(component);
		}

        /// <summary>
        /// The hyperlink type comes back as a short code; AnnoObjGetHyperlink returns the type and
        /// the link text together in one call.
        /// </summary>
        public virtual short AnnoObjGetHyperlinkType() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetHyperlinkType", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetHyperlinkType();
		}

        public virtual string AnnoObjGetHyperlinkStr() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetHyperlinkStr", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetHyperlinkStr();
		}

        /// <summary>
        /// The AnnoUI getters in this group mirror the AnnoObj ones above with the same short
        /// component codes, and the wrapper forwards both groups the same way.
        /// </summary>
        public virtual int AnnoUIGetRGBColorComponent(short component) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIGetRGBColorComponent", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIGetRGBColorComponent(component);
		}

        public virtual int AnnoUIGetNoteTextColorComps(short component) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIGetNoteTextColorComps", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIGetNoteTextColorComps(component);
		}

        public virtual string AnnoUIGetHyperlinkStr() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIGetHyperlinkStr", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIGetHyperlinkStr();
		}

        public virtual short AnnoUIGetHyperlinkType() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIGetHyperlinkType", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIGetHyperlinkType();
		}

        /// <summary>
        /// The meaning of the returned int depends on the property code passed in.
        /// </summary>
        public virtual int GetEventObjProperties(short property) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetEventObjProperties", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.GetEventObjProperties(property);
		}

        /// <summary>
        /// Returns the control's success flag. A false result means the layer was not set, so check
        /// it.
        /// </summary>
        public virtual bool SetLayerNumberAt(short layer, short index) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("SetLayerNumberAt", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.SetLayerNumberAt(layer, index);
		}

        /// <summary>
        /// The index is a short. The layer number at that index is returned unchanged, and
        /// SetLayerNumberAt writes the same slot.
        /// </summary>
        public virtual short GetLayerNumberAt(short index) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetLayerNumberAt", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.GetLayerNumberAt(index);
		}

        /// <summary>
        /// The layer count is a short, so at most 32767 layers can be requested through this call.
        /// </summary>
        public virtual bool SetNumberOfLayers(short nLayers) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("SetNumberOfLayers", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.SetNumberOfLayers(nLayers);
		}

        /// <summary>
        /// Takes no arguments; the bool is the control's own result.
        /// </summary>
        public virtual bool SetLayersExt() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("SetLayersExt", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.SetLayersExt();
		}

        /// <summary>
        /// The background color getters take a short component code rather than RGBComponents, like
        /// AnnoObjGetRGBColorComponent.
        /// </summary>
        public virtual int AnnoObjGetBKColor(short component) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetBKColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetBKColor(component);
		}

        /// <summary>
        /// AnnoUI counterpart of AnnoObjGetBKColor with the same short component code.
        /// </summary>
        public virtual int AnnoUIGetBKColor(short component) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIGetBKColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIGetBKColor(component);
		}

        /// <summary>
        /// The BKColor setters report success as a bool. Most other color setters in this class
        /// return nothing.
        /// </summary>
        public virtual bool AnnoObjSetBKColor(short red, short green, short blue) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetBKColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjSetBKColor(red, green, blue);
		}

        /// <summary>
        /// The AnnoUI background setter has the same three shorts and bool result as
        /// AnnoObjSetBKColor.
        /// </summary>
        public virtual bool AnnoUISetBKColor(short red, short green, short blue) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUISetBKColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUISetBKColor(red, green, blue);
		}

        /// <summary>
        /// The three ref arguments are filled in by the control. Their values on entry are
        /// overwritten.
        /// </summary>
        public virtual bool GetEventObjBKColor(ref short red, ref short green, ref short blue) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetEventObjBKColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.GetEventObjBKColor(ref red, ref green, ref blue);
		}

        /// <summary>
        /// Returns a handle to a new custom menu as a long. That handle must be passed to every
        /// AnnoXxxMenuItem call and finally to AnnoDeleteCustomMenu.
        /// </summary>
        public virtual long AnnoCreateCustomMenu() {
			// The handle is a 64-bit long whatever the process bitness; keep the value unchanged
			// for the later menu calls.
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoCreateCustomMenu", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoCreateCustomMenu();
		}

        /// <summary>
        /// Frees a menu created by AnnoCreateCustomMenu. Do not use the handle after this call.
        /// </summary>
        public virtual void AnnoDeleteCustomMenu(long menu) {
			// The wrapper keeps no list of menus, so it cannot tell a freed handle from a live
			// one; the handle goes to the control as given.
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoDeleteCustomMenu", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoDeleteCustomMenu(menu);
		}

        /// <summary>
        /// retValue is the value stored with the new item, not a result of this call. The item's
        /// value can be read back with AnnoGetMenuItemReturnValue. The call's own success is the
        /// bool that is returned.
        /// </summary>
        public virtual bool AnnoAddCustomMenuItem(long menu, string menuItemName, [MarshalAs(UnmanagedType.Bool)] bool enabled, [MarshalAs(UnmanagedType.Bool)] bool @checked, int retValue) {
			// Both flags are marshalled as 4-byte BOOLs, and the item name string is passed as
			// given.
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoAddCustomMenuItem", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoAddCustomMenuItem(menu, menuItemName, enabled, @checked, retValue);
		}

        /// <summary>
        /// menuItem selects an item within the given custom menu.
        /// </summary>
        public virtual bool AnnoCheckMenuItem(long menu, int menuItem, [MarshalAs(UnmanagedType.Bool)] bool @checked) {
			// Checks or clears one item; the bool is the control's result for the given menu and
			// item.
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoCheckMenuItem", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoCheckMenuItem(menu, menuItem, @checked);
		}

        /// <summary>
        /// Reads the checked state set by AnnoCheckMenuItem or given when the item was added.
        /// </summary>
        public virtual bool AnnoIsMenuItemChecked(long menu, int menuItem) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoIsMenuItemChecked", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoIsMenuItemChecked(menu, menuItem);
		}

        /// <summary>
        /// Enables or disables one item of a custom menu; AnnoIsMenuItemEnabled reads the state
        /// back.
        /// </summary>
        public virtual bool AnnoEnableMenuItem(long menu, int menuItem, [MarshalAs(UnmanagedType.Bool)] bool enabled) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoEnableMenuItem", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoEnableMenuItem(menu, menuItem, enabled);
		}

        public virtual bool AnnoIsMenuItemEnabled(long menu, int menuItem) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoIsMenuItemEnabled", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoIsMenuItemEnabled(menu, menuItem);
		}

        /// <summary>
        /// Replaces the value that was stored with the item when it was added.
        /// </summary>
        public virtual bool AnnoSetMenuItemReturnValue(long menu, int menuItem, int retValue) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoSetMenuItemReturnValue", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoSetMenuItemReturnValue(menu, menuItem, retValue);
		}

        /// <summary>
        /// Returns the value stored with the item when it was added or last replaced through
        /// AnnoSetMenuItemReturnValue.
        /// </summary>
        public virtual int AnnoGetMenuItemReturnValue(long menu, int menuItem) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoGetMenuItemReturnValue", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoGetMenuItemReturnValue(menu, menuItem);
		}

        /// <summary>
        /// Renames an existing item; AnnoGetMenuItemName below reads the name back.
        /// </summary>
        public virtual bool AnnoSetMenuItemName(long menu, int menuItem, string menuItemName) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoSetMenuItemName", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoSetMenuItemName(menu, menuItem, menuItemName);
		}

        public virtual string AnnoGetMenuItemName(long menu, int menuItem) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoGetMenuItemName", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoGetMenuItemName(menu, menuItem);
		}

        /// <summary>
        /// Use this count to bound menuItem in the other custom menu calls.
        /// </summary>
        public virtual int AnnoGetMenuItemsCount(long menu) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoGetMenuItemsCount", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoGetMenuItemsCount(menu);
		}

        /// <summary>
        /// Mouse-down handling that also takes a custom menu handle. Pass the same long handle
        /// returned by AnnoCreateCustomMenu.
        /// </summary>
        public virtual bool OnMouseDownExt(long hMenu, long hDC, short button, short shift, int x, int y) {
			// hDC is a long device context, the same type OnMouseDown takes, and the bool is the
			// control's result.
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("OnMouseDownExt", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.OnMouseDownExt(hMenu, hDC, button, shift, x, y);
		}

        /// <summary>
        /// Offsets and size are given in the control's coordinate units. They define the area that
        /// annotations are mapped to.
        /// </summary>
        public virtual bool AnnoSetDisplayAreaSize(int lOffsetX, int lOffsetY, int lWidth, int lHeight) {
			// All four values are ints forwarded unchanged; the wrapper does not check for
			// negative width or height.
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoSetDisplayAreaSize", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoSetDisplayAreaSize(lOffsetX, lOffsetY, lWidth, lHeight);
		}

        /// <summary>
        /// The window handle is passed as a long.
        /// </summary>
        public virtual bool AnnoSetDisplayWindow(long hwndDisplay) {
			// A Control.Handle is an IntPtr and converts to this long parameter with ToInt64.
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoSetDisplayWindow", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoSetDisplayWindow(hwndDisplay);
		}

        /// <summary>
        /// wangData is passed as a long together with an explicit byte count. The dPIX and dPIY
        /// values give the page resolution the control uses to place the annotations.
        /// </summary>
        public virtual bool LoadWangAnnotations(long wangData, int wangDataSize, int pageNumber, int dPIX, int dPIY) {
			// The data handle and the byte count are forwarded separately, and the wrapper does
			// not check that they agree.
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("LoadWangAnnotations", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.LoadWangAnnotations(wangData, wangDataSize, pageNumber, dPIX, dPIY);
		}

        /// <summary>
        /// Reads annotations stored in the given TIFF tag of the given page. The last argument
        /// names a DLL that is passed through to the control.
        /// </summary>
        public virtual bool LoadWangAnnotationsFromTIFF(string szTiffFileName, int pageNumber, int tagNumber, string szTiffDllName) {
			// The TIFF file name, page, tag number and DLL name are forwarded as given; the bool
			// is the control's result.
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("LoadWangAnnotationsFromTIFF", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.LoadWangAnnotationsFromTIFF(szTiffFileName, pageNumber, tagNumber, szTiffDllName);
		}

        /// <summary>
        /// The shape type comes back as the ShapeType enum, unlike most getters here, which return
        /// enum values as plain ints.
        /// </summary>
        public virtual SyneVel.ShapeType AnnoObjGetShapeType() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetShapeType", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetShapeType();
		}

        public virtual SyneVel.ShapeType AnnoUIGetShapeType() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIGetShapeType", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIGetShapeType();
		}

        /// <summary>
        /// Unlike AnnoUISetShapeType, this setter returns an int, not a bool.
        /// </summary>
        public virtual int AnnoObjSetShapeType(SyneVel.ShapeType shapeType) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetShapeType", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjSetShapeType(shapeType);
		}

        /// <summary>
        /// Returns the control's bool, where AnnoObjSetShapeType returns an int for the same enum
        /// argument.
        /// </summary>
        public virtual bool AnnoUISetShapeType(SyneVel.ShapeType shapeType) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUISetShapeType", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUISetShapeType(shapeType);
		}

        /// <summary>
        /// Returns a single color component as a short, while the other component getters return an
        /// int.
        /// </summary>
        public virtual short AnnoUIGetTextEditorBackground(SyneVel.RGBComponents component) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIGetTextEditorBackground", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIGetTextEditorBackground(component);
		}

        /// <summary>
        /// Takes three shorts and returns nothing; AnnoUIGetTextEditorBackground reads back one
        /// component per call.
        /// </summary>
        public virtual void AnnoUISetTextEditorBackground(short red, short green, short blue) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUISetTextEditorBackground", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoUISetTextEditorBackground(red, green, blue);
		}

        /// <summary>
        /// Returns the control's bool result.
        /// </summary>
        public virtual bool AnnoUIOnTimer() {
			// Takes no arguments. This wrapper starts no timer of its own, so the call runs only
			// when the host makes it.
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIOnTimer", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIOnTimer();
		}

        /// <summary>
        /// There is no bool setter for this state; the only calls that touch the text editor
        /// background are the color setter above and the transparent setter below.
        /// </summary>
        public virtual bool AnnoUIIsTextEditorBackgroundTransparent() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIIsTextEditorBackgroundTransparent", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIIsTextEditorBackgroundTransparent();
		}

        /// <summary>
        /// Switches the text editor background to transparent.
        /// AnnoUIIsTextEditorBackgroundTransparent reports the current state.
        /// </summary>
        public virtual void AnnoUISetTextEditorBackgroundTransparent() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUISetTextEditorBackgroundTransparent", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoUISetTextEditorBackgroundTransparent();
		}

        /// <summary>
        /// The AnnoSetDefaultCheckBox members set defaults for check boxes created afterwards.
        /// AnnoObjSetCheckBox members change the selected check box.
        /// </summary>
        public virtual void AnnoSetDefaultCheckBoxSize(int size) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoSetDefaultCheckBoxSize", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoSetDefaultCheckBoxSize(size);
		}

        /// <summary>
        /// Returns the default size for new check boxes as the control holds it.
        /// </summary>
        public virtual int AnnoGetDefaultCheckBoxSize() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoGetDefaultCheckBoxSize", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoGetDefaultCheckBoxSize();
		}

        public virtual void AnnoSetDefaultCheckBoxState([MarshalAs(UnmanagedType.Bool)] bool @checked) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoSetDefaultCheckBoxState", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoSetDefaultCheckBoxState(@checked);
		}

        /// <summary>
        /// Returns the default checked state for new check boxes.
        /// </summary>
        public virtual bool AnnoGetDefaultCheckBoxState() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoGetDefaultCheckBoxState", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoGetDefaultCheckBoxState();
		}

        /// <summary>
        /// Takes the MarkType enum; compare the int from AnnoGetDefaultCheckBoxType with the member
        /// cast to int.
        /// </summary>
        public virtual void AnnoSetDefaultCheckBoxType(SyneVel.MarkType type) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoSetDefaultCheckBoxType", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoSetDefaultCheckBoxType(type);
		}

        /// <summary>
        /// The setter takes a MarkType enum, but this getter returns an int.
        /// </summary>
        public virtual int AnnoGetDefaultCheckBoxType() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoGetDefaultCheckBoxType", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoGetDefaultCheckBoxType();
		}

        /// <summary>
        /// Acts on the selected check box; the default for new ones is set with
        /// AnnoSetDefaultCheckBoxType.
        /// </summary>
        public virtual void AnnoObjSetCheckBoxType(SyneVel.MarkType type) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetCheckBoxType", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetCheckBoxType(type);
		}

        public virtual int AnnoObjGetCheckBoxType() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetCheckBoxType", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetCheckBoxType();
		}

        /// <summary>
        /// The checked state of the selected check box is marshalled as a 4-byte BOOL.
        /// </summary>
        public virtual void AnnoObjSetCheckBoxChecked([MarshalAs(UnmanagedType.Bool)] bool @checked) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetCheckBoxChecked", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetCheckBoxChecked(@checked);
		}

        public virtual bool AnnoObjGetCheckBoxChecked() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetCheckBoxChecked", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetCheckBoxChecked();
		}

        /// <summary>
        /// Field name of the selected check box, forwarded as given.
        /// </summary>
        public virtual void AnnoObjSetCheckBoxFieldName(string fieldName) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetCheckBoxFieldName", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetCheckBoxFieldName(fieldName);
		}

        public virtual string AnnoObjGetCheckBoxFieldName() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetCheckBoxFieldName", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetCheckBoxFieldName();
		}

        public virtual void AnnoObjSetCheckBoxRequired([MarshalAs(UnmanagedType.Bool)] bool required) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetCheckBoxRequired", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetCheckBoxRequired(required);
		}

        public virtual bool AnnoObjGetCheckBoxRequired() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetCheckBoxRequired", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetCheckBoxRequired();
		}

        public virtual void AnnoObjSetCheckBoxTooltip(string tooltip) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetCheckBoxTooltip", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetCheckBoxTooltip(tooltip);
		}

        public virtual string AnnoObjGetCheckBoxTooltip() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetCheckBoxTooltip", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetCheckBoxTooltip();
		}

        /// <summary>
        /// The group is a string name passed unchanged; the wrapper does not look at other check
        /// boxes in the same group.
        /// </summary>
        public virtual void AnnoObjSetCheckBoxGroup(string group) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetCheckBoxGroup", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetCheckBoxGroup(group);
		}

        public virtual string AnnoObjGetCheckBoxGroup() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetCheckBoxGroup", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetCheckBoxGroup();
		}

        public virtual void AnnoObjSetCheckBoxNote(string note) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetCheckBoxNote", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetCheckBoxNote(note);
		}

        public virtual string AnnoObjGetCheckBoxNote() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetCheckBoxNote", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetCheckBoxNote();
		}

        /// <summary>
        /// The text that the check box supplies as its value when it is checked.
        /// </summary>
        public virtual void AnnoObjSetCheckBoxValueIfChecked(string value) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetCheckBoxValueIfChecked", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetCheckBoxValueIfChecked(value);
		}

        /// <summary>
        /// Returns the text stored by AnnoObjSetCheckBoxValueIfChecked.
        /// </summary>
        public virtual string AnnoObjGetCheckBoxValueIfChecked() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetCheckBoxValueIfChecked", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetCheckBoxValueIfChecked();
		}

        public virtual void AnnoObjSetCheckBoxTabIndex(int tabIndex) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetCheckBoxTabIndex", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetCheckBoxTabIndex(tabIndex);
		}

        public virtual int AnnoObjGetCheckBoxTabIndex() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetCheckBoxTabIndex", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetCheckBoxTabIndex();
		}

        /// <summary>
        /// An int size in points for the selected check box; AnnoSetDefaultCheckBoxSize sets the
        /// size for check boxes created later.
        /// </summary>
        public virtual void AnnoObjSetCheckBoxSizeInPoints(int sizeInPoints) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetCheckBoxSizeInPoints", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetCheckBoxSizeInPoints(sizeInPoints);
		}

        public virtual int AnnoObjGetCheckBoxSizeInPoints() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetCheckBoxSizeInPoints", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetCheckBoxSizeInPoints();
		}

        /// <summary>
        /// The background and mark colors of a check box each take three shorts and are read back
        /// one component at a time.
        /// </summary>
        public virtual void AnnoObjSetCheckBoxBackgroundColor(short red, short green, short blue) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetCheckBoxBackgroundColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetCheckBoxBackgroundColor(red, green, blue);
		}

        public virtual int AnnoObjGetCheckBoxBackgroundColor(SyneVel.RGBComponents component) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetCheckBoxBackgroundColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetCheckBoxBackgroundColor(component);
		}

        public virtual void AnnoObjSetCheckBoxMarkColor(short red, short green, short blue) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetCheckBoxMarkColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetCheckBoxMarkColor(red, green, blue);
		}

        public virtual int AnnoObjGetCheckBoxMarkColor(SyneVel.RGBComponents component) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetCheckBoxMarkColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetCheckBoxMarkColor(component);
		}

        /// <summary>
        /// Field name members for the single-line text box; the multiline box has its own pair
        /// above.
        /// </summary>
        public virtual string AnnoObjGetTextboxFieldName() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetTextboxFieldName", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetTextboxFieldName();
		}

        public virtual void AnnoObjSetTextboxFieldName(string fieldName) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetTextboxFieldName", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetTextboxFieldName(fieldName);
		}

        /// <summary>
        /// The string goes through whole, with no check against AnnoObjGetTextboxMaxCharacters.
        /// </summary>
        public virtual void AnnoObjSetTextboxText(string text) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetTextboxText", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetTextboxText(text);
		}

        public virtual string AnnoObjGetTextboxText() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetTextboxText", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetTextboxText();
		}

        public virtual void AnnoObjSetTextboxPlaceHolderText(string placeholderText) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetTextboxPlaceHolderText", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetTextboxPlaceHolderText(placeholderText);
		}

        public virtual string AnnoObjGetTextboxPlaceHolderText() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetTextboxPlaceHolderText", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetTextboxPlaceHolderText();
		}

        /// <summary>
        /// The maximum is an int forwarded without checks, and the wrapper does not cut existing
        /// text to it.
        /// </summary>
        public virtual void AnnoObjSetTextboxMaxCharacters(int maxCharacters) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetTextboxMaxCharacters", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetTextboxMaxCharacters(maxCharacters);
		}

        public virtual int AnnoObjGetTextboxMaxCharacters() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetTextboxMaxCharacters", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetTextboxMaxCharacters();
		}

        public virtual void AnnoObjSetTextboxRequired([MarshalAs(UnmanagedType.Bool)] bool required) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetTextboxRequired", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetTextboxRequired(required);
		}

        public virtual bool AnnoObjGetTextboxRequired() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetTextboxRequired", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetTextboxRequired();
		}

        /// <summary>
        /// Returns the layer number of the selected object as an int; AnnoObjSetLayer near the end
        /// of the class sets it.
        /// </summary>
        public virtual int AnnoObjGetLayer() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetLayer", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetLayer();
		}

        /// <summary>
        /// Returns the control's int result, unlike most text setters, which return nothing.
        /// </summary>
        public virtual int AnnoObjSetText(string text) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetText", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjSetText(text);
		}

        /// <summary>
        /// Each call rotates the font of the selected object by the named amount. The
        /// AnnoOrientationObjFont methods set the orientation directly, so they can be repeated
        /// with the same result.
        /// </summary>
        public virtual void AnnoRotateObjFont90() {
			// These calls take no arguments and return nothing, so nothing here tells whether the
			// control applied the rotation.
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoRotateObjFont90", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoRotateObjFont90();
		}

        public virtual void AnnoRotateObjFont180() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoRotateObjFont180", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoRotateObjFont180();
		}

        public virtual void AnnoRotateObjFont270() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoRotateObjFont270", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoRotateObjFont270();
		}

        public virtual void AnnoOrientationObjFont0() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoOrientationObjFont0", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoOrientationObjFont0();
		}

        public virtual void AnnoOrientationObjFont90() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoOrientationObjFont90", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoOrientationObjFont90();
		}

        public virtual void AnnoOrientationObjFont180() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoOrientationObjFont180", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoOrientationObjFont180();
		}

        public virtual void AnnoOrientationObjFont270() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoOrientationObjFont270", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoOrientationObjFont270();
		}

        /// <summary>
        /// The alignment is an int code passed unchanged; the wrapper gives its values no names.
        /// </summary>
        public virtual void AnnoObjSetTextAlign(int align) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetTextAlign", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetTextAlign(align);
		}

        public virtual int AnnoObjGetTextAlign() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetTextAlign", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetTextAlign();
		}

        /// <summary>
        /// The AnnoUI alignment setter returns the control's bool, while AnnoObjSetTextAlign
        /// returns nothing.
        /// </summary>
        public virtual bool AnnoUISetTextAlign(int align) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUISetTextAlign", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUISetTextAlign(align);
		}

        public virtual int AnnoUIGetTextAlign() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIGetTextAlign", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIGetTextAlign();
		}

        /// <summary>
        /// The setter takes a bool marshalled as a 4-byte BOOL, and AnnoObjGetBorder returns the
        /// state as an int.
        /// </summary>
        public virtual void AnnoObjSetBorder([MarshalAs(UnmanagedType.Bool)] bool drawBorder) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetBorder", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetBorder(drawBorder);
		}

        /// <summary>
        /// The setter takes a bool, but the getter returns an int.
        /// </summary>
        public virtual int AnnoObjGetBorder() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetBorder", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetBorder();
		}

        /// <summary>
        /// AnnoUI border setter with a bool result, unlike AnnoObjSetBorder.
        /// </summary>
        public virtual bool AnnoUISetBorder([MarshalAs(UnmanagedType.Bool)] bool drawBorder) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUISetBorder", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUISetBorder(drawBorder);
		}

        public virtual int AnnoUIGetBorder() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIGetBorder", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIGetBorder();
		}

        /// <summary>
        /// Opaque flag for the selected object; the getter below returns it as an int, not a bool.
        /// </summary>
        public virtual void AnnoObjSetOpaque([MarshalAs(UnmanagedType.Bool)] bool opaqueNote) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetOpaque", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetOpaque(opaqueNote);
		}

        /// <summary>
        /// The setter takes a bool, but this getter returns an int.
        /// </summary>
        public virtual int AnnoObjGetOpaque() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetOpaque", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetOpaque();
		}

        /// <summary>
        /// Returns the control's bool; AnnoUIGetOpaque reads the state back as an int.
        /// </summary>
        public virtual bool AnnoUISetOpaque([MarshalAs(UnmanagedType.Bool)] bool opaqueNote) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUISetOpaque", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUISetOpaque(opaqueNote);
		}

        public virtual int AnnoUIGetOpaque() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIGetOpaque", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIGetOpaque();
		}

        /// <summary>
        /// The file name is forwarded without checking that the file exists. This setter returns
        /// nothing, while AnnoUISetMetafile returns a bool.
        /// </summary>
        public virtual void AnnoObjSetMetafile(string fileName) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetMetafile", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetMetafile(fileName);
		}

        /// <summary>
        /// The stamp type is a short code that is passed to the control unchanged.
        /// </summary>
        public virtual void AnnoObjSetRubberStamp(short rubberStampType) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetRubberStamp", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetRubberStamp(rubberStampType);
		}

        /// <summary>
        /// Returns the short stamp code stored by AnnoObjSetRubberStamp.
        /// </summary>
        public virtual short AnnoObjGetRubberStamp() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetRubberStamp", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetRubberStamp();
		}

        public virtual short AnnoUIGetRubberStamp() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIGetRubberStamp", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIGetRubberStamp();
		}

        /// <summary>
        /// AnnoUI metafile setter with a bool result, where AnnoObjSetMetafile returns nothing.
        /// </summary>
        public virtual bool AnnoUISetMetafile(string fileName) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUISetMetafile", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUISetMetafile(fileName);
		}

        /// <summary>
        /// Same short stamp code as AnnoObjSetRubberStamp, with the control's bool returned.
        /// </summary>
        public virtual bool AnnoUISetRubberStamp(short rubberStampType) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUISetRubberStamp", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUISetRubberStamp(rubberStampType);
		}

        /// <summary>
        /// The three ints are overwritten with the selected object's color components. The bool
        /// reports whether the control filled them.
        /// </summary>
        public virtual bool AnnoObjGetRGBColorComponents(ref int red, ref int green, ref int blue) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetRGBColorComponents", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetRGBColorComponents(ref red, ref green, ref blue);
		}
		
		/// <summary>
		/// Takes ints rather than the shorts used by most color setters, and returns nothing.
		/// </summary>
		public virtual void AnnoObjSetRGBColorComponents(int red, int green, int blue) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetRGBColorComponents", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetRGBColorComponents(red, green, blue);
		}

        /// <summary>
        /// AnnoUI counterpart of AnnoObjGetRGBColorComponents with the same three ref ints and bool
        /// result.
        /// </summary>
        public virtual bool AnnoUIGetRGBColorComponents(ref int red, ref int green, ref int blue) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIGetRGBColorComponents", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIGetRGBColorComponents(ref red, ref green, ref blue);
		}
		
		/// <summary>
		/// AnnoUI counterpart of the int setter above; no result is returned.
		/// </summary>
		public virtual void AnnoUISetRGBColorComponents(int red, int green, int blue) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUISetRGBColorComponents", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoUISetRGBColorComponents(red, green, blue);
		}

        /// <summary>
        /// Saves only the current selection to the named file.
        /// </summary>
        public virtual bool AnnoObjSaveSelected(string fileName) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSaveSelected", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjSaveSelected(fileName);
		}

        /// <summary>
        /// The undo level is a short. GetUndoSize reports how many undo steps are currently held.
        /// </summary>
        public virtual bool SetUndoLevel(short level) {
			// The bool is the control's result. The level is a short, so the wrapper accepts
			// values from -32768 to 32767.
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("SetUndoLevel", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.SetUndoLevel(level);
		}

        public virtual short GetUndoLevel() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetUndoLevel", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.GetUndoLevel();
		}

        /// <summary>
        /// Takes no arguments and returns the control's bool for the undo request.
        /// </summary>
        public virtual bool AnnoUIUndo() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIUndo", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIUndo();
		}

        /// <summary>
        /// Returns a short, as GetUndoLevel does.
        /// </summary>
        public virtual short GetUndoSize() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetUndoSize", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.GetUndoSize();
		}

        /// <summary>
        /// The clipboard calls take no arguments and return the control's bool; the wrapper itself
        /// never touches the clipboard.
        /// </summary>
        public virtual bool AnnoCopyToClipboard() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoCopyToClipboard", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoCopyToClipboard();
		}

        public virtual bool AnnoPasteFromClipboard() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoPasteFromClipboard", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoPasteFromClipboard();
		}

        /// <summary>
        /// Same form as the copy call above; the bool is the control's result.
        /// </summary>
        public virtual bool AnnoCutToClipboard() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoCutToClipboard", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoCutToClipboard();
		}

        /// <summary>
        /// The ref arguments receive the note text color. Check the bool before using them.
        /// </summary>
        public virtual bool AnnoObjGetNoteTextColor(ref short red, ref short green, ref short blue) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetNoteTextColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetNoteTextColor(ref red, ref green, ref blue);
		}

        /// <summary>
        /// AnnoUI counterpart of AnnoObjGetNoteTextColor with the same three ref shorts.
        /// </summary>
        public virtual bool AnnoUIGetNoteTextColor(ref short red, ref short green, ref short blue) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIGetNoteTextColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIGetNoteTextColor(ref red, ref green, ref blue);
		}

        /// <summary>
        /// Takes shorts in red, green, blue order and returns nothing, while the AnnoUI version
        /// below returns a bool.
        /// </summary>
        public virtual void AnnoObjSetNoteTextColor(short red, short green, short blue) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetNoteTextColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetNoteTextColor(red, green, blue);
		}

        /// <summary>
        /// AnnoUI note text color setter that returns the control's bool.
        /// </summary>
        public virtual bool AnnoUISetNoteTextColor(short red, short green, short blue) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUISetNoteTextColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUISetNoteTextColor(red, green, blue);
		}

        /// <summary>
        /// The AnnoUI object rotations return the control's bool, unlike the AnnoObj font and
        /// object rotations, which return nothing.
        /// </summary>
        public virtual bool AnnoUIRotateObj90() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIRotateObj90", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIRotateObj90();
		}

        public virtual bool AnnoUIRotateObj180() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIRotateObj180", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIRotateObj180();
		}

        public virtual bool AnnoUIRotateObj270() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIRotateObj270", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIRotateObj270();
		}

        /// <summary>
        /// The vertical alignment is an int code. This AnnoUI setter returns a bool, and the
        /// AnnoObj setter below returns nothing.
        /// </summary>
        public virtual bool AnnoUISetTextVAlign(int lVAlign) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUISetTextVAlign", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUISetTextVAlign(lVAlign);
		}

        /// <summary>
        /// Returns the vertical alignment as an int code.
        /// </summary>
        public virtual int AnnoObjGetTextVAlign() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetTextVAlign", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetTextVAlign();
		}

        public virtual void AnnoObjSetTextVAlign(int lVAlign) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetTextVAlign", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetTextVAlign(lVAlign);
		}

        public virtual int AnnoUIGetTextVAlign() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIGetTextVAlign", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIGetTextVAlign();
		}

        /// <summary>
        /// Returns the mode as a short, the same type AnnoUISetUserMode takes.
        /// </summary>
        public virtual short AnnoUIGetUserMode() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIGetUserMode", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIGetUserMode();
		}

        /// <summary>
        /// MainWindow.SetUserMode calls this for every open view with a SyneVel.UserModes value
        /// cast to short and ignores the bool it returns.
        /// </summary>
        public virtual bool AnnoUISetUserMode(short mode) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUISetUserMode", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUISetUserMode(mode);
		}

        /// <summary>
        /// hyperlinkType is filled in by the control along with the returned link text.
        /// </summary>
        public virtual string AnnoObjGetHyperlink(ref short hyperlinkType) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetHyperlink", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetHyperlink(ref hyperlinkType);
		}

        /// <summary>
        /// The link text and its short type code are set together; the bool is the control's
        /// result.
        /// </summary>
        public virtual bool AnnoObjSetHyperlink(string hyperlink, short type) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetHyperlink", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjSetHyperlink(hyperlink, type);
		}

        /// <summary>
        /// AnnoUI counterpart of AnnoObjGetHyperlink: type is overwritten and the link text is
        /// returned.
        /// </summary>
        public virtual string AnnoUIGetHyperlink(ref short type) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIGetHyperlink", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIGetHyperlink(ref type);
		}

        /// <summary>
        /// AnnoUI hyperlink setter with the same string and short type arguments as
        /// AnnoObjSetHyperlink.
        /// </summary>
        public virtual bool AnnoUISetHyperlink(string hyperlink, short type) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUISetHyperlink", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUISetHyperlink(hyperlink, type);
		}

        /// <summary>
        /// The GetEventObj members read the object tied to the most recent control event. Call them
        /// from inside an event handler.
        /// </summary>
        public virtual short GetEventObjType() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetEventObjType", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.GetEventObjType();
		}
		
		/// <summary>
		/// All four ref values are overwritten by the control. No result is returned, so nothing
		/// signals a failure.
		/// </summary>
		public virtual void GetEventObjArea(ref int x, ref int y, ref int width, ref int height) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetEventObjArea", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.GetEventObjArea(ref x, ref y, ref width, ref height);
		}

        /// <summary>
        /// standardColor is filled in together with the separate RGB components.
        /// </summary>
        public virtual bool GetEventObjColorInf(ref short standardColor, ref short red, ref short green, ref short blue) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetEventObjColorInf", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.GetEventObjColorInf(ref standardColor, ref red, ref green, ref blue);
		}

        /// <summary>
        /// As with the other GetEventObj color calls, the shorts are overwritten and the bool is
        /// the control's result.
        /// </summary>
        public virtual bool GetEventObjTextColor(ref short red, ref short green, ref short blue) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetEventObjTextColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.GetEventObjTextColor(ref red, ref green, ref blue);
		}

        /// <summary>
        /// The width comes back in the ref short; check the bool before using it.
        /// </summary>
        public virtual bool GetEventLineWidth(ref short width) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetEventLineWidth", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.GetEventLineWidth(ref width);
		}

        public virtual bool GetEventLineType(ref short type) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetEventLineType", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.GetEventLineType(ref type);
		}

        /// <summary>
        /// Returns the page as an int, while AnnoSelectPage takes a short, so values above 32767
        /// cannot be passed back there unchanged.
        /// </summary>
        public virtual int GetEventObjOnPage() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetEventObjOnPage", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.GetEventObjOnPage();
		}

        /// <summary>
        /// Returns the event object's text as the control reports it.
        /// </summary>
        public virtual string GetEventObjText() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetEventObjText", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.GetEventObjText();
		}

        /// <summary>
        /// Returns the event object's file name unchanged.
        /// </summary>
        public virtual string GetEventObjFileName() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetEventObjFileName", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.GetEventObjFileName();
		}

        /// <summary>
        /// The bitmap is returned as a long handle.
        /// </summary>
        public virtual long GetEventObjBitmap() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetEventObjBitmap", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.GetEventObjBitmap();
		}

        /// <summary>
        /// Returns the stamp mode as an int, like AnnoObjGetStampMode rather than the StampMode
        /// property's enum.
        /// </summary>
        public virtual int GetEventObjStampMode() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetEventObjStampMode", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.GetEventObjStampMode();
		}

        /// <summary>
        /// Returns the layer as an int, the type SelectLayer takes.
        /// </summary>
        public virtual int GetEventObjOnLayer() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetEventObjOnLayer", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.GetEventObjOnLayer();
		}

        /// <summary>
        /// Fills the horizontal and vertical alignment codes in one call; they are the same int
        /// codes the text align setters take.
        /// </summary>
        public virtual bool GetEventObjTextAlign(ref int hAlign, ref int vAlign) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetEventObjTextAlign", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.GetEventObjTextAlign(ref hAlign, ref vAlign);
		}

        /// <summary>
        /// border and opaque arrive as shorts here, while AnnoObjGetBorder and AnnoObjGetOpaque
        /// return ints.
        /// </summary>
        public virtual bool GetEventObjBorder(ref short border) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetEventObjBorder", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.GetEventObjBorder(ref border);
		}

        public virtual bool GetEventObjOpaque(ref short opaque) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetEventObjOpaque", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.GetEventObjOpaque(ref opaque);
		}

        /// <summary>
        /// Returns the short stamp code, the same type AnnoObjSetRubberStamp takes.
        /// </summary>
        public virtual short GetEventObjRStampType() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetEventObjRStampType", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.GetEventObjRStampType();
		}

        public virtual short GetEventObjHyperlinkType() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetEventObjHyperlinkType", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.GetEventObjHyperlinkType();
		}

        /// <summary>
        /// Returns the link text; GetEventObjHyperlinkType gives its short type code.
        /// </summary>
        public virtual string GetEventObjHyperlink() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetEventObjHyperlink", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.GetEventObjHyperlink();
		}

        /// <summary>
        /// Like AnnoSaveToTiff, but with a savingType and separate annotation and TIFF page
        /// numbers, so one annotation page can be written to a different TIFF page.
        /// </summary>
        public virtual bool AnnoSaveToTiffExt(string fileName, short tagID, short savingType, int annoPage, int tiffPage) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoSaveToTiffExt", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoSaveToTiffExt(fileName, tagID, savingType, annoPage, tiffPage);
		}
		
		/// <summary>
		/// The voice file members pass file names as strings, and the wrapper does not check that
		/// the files exist.
		/// </summary>
		public virtual string AnnoObjGetVoiceFile() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetVoiceFile", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetVoiceFile();
		}
		
		public virtual void AnnoObjSetVoiceFile(string voiceFile) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetVoiceFile", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetVoiceFile(voiceFile);
		}
		
		public virtual string AnnoUIGetVoiceFile() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIGetVoiceFile", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIGetVoiceFile();
		}
		
		/// <summary>
		/// AnnoUI voice file setter with a bool result; AnnoObjSetVoiceFile returns nothing.
		/// </summary>
		public virtual bool AnnoUISetVoiceFile(string voiceFile) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUISetVoiceFile", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUISetVoiceFile(voiceFile);
		}
		
		/// <summary>
		/// The short argument chooses which corner or coordinate to return. Reading all of them
		/// takes one call per value.
		/// </summary>
		public virtual int AnnoObjGetRectCoords(short rectCorner) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetRectCoords", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetRectCoords(rectCorner);
		}
		
		/// <summary>
		/// Same short selector as AnnoObjGetRectCoords, applied to the update rectangle;
		/// AnnoUIGetUpdateRect returns all four sides in one call.
		/// </summary>
		public virtual int AnnoUIGetUpdateRectCoords(short rectCorner) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIGetUpdateRectCoords", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIGetUpdateRectCoords(rectCorner);
		}
		
		/// <summary>
		/// One coordinate per call, chosen by the short; AnnoObjGetPos returns both at once through
		/// ref ints.
		/// </summary>
		public virtual int AnnoObjGetPosCoords(short coordinate) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetPosCoords", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetPosCoords(coordinate);
		}
		
		/// <summary>
		/// One size value per call; AnnoObjGetSize returns width and height together.
		/// </summary>
		public virtual int AnnoObjGetSizeCoords(short direction) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetSizeCoords", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetSizeCoords(direction);
		}
		
		/// <summary>
		/// One font property per call, chosen by the short; the int is returned unchanged.
		/// </summary>
		public virtual int AnnoObjGetFontProps(short propertyType) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetFontProps", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetFontProps(propertyType);
		}
		
		/// <summary>
		/// Returns the control's last error code. Read it after a call has returned false.
		/// </summary>
		public virtual int GetLastAnnoError() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetLastAnnoError", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.GetLastAnnoError();
		}
		
		/// <summary>
		/// The device context is passed as a long. It is presumably used to redraw after the
		/// delete.
		/// </summary>
		public virtual bool DeleteAnnoObj(long hDC) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("DeleteAnnoObj", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.DeleteAnnoObj(hDC);
		}
		
		/// <summary>
		/// Every device context parameter in this class is a long; an IntPtr from Graphics.GetHdc
		/// converts with ToInt64.
		/// </summary>
		public virtual void AnnoDrawAll(long hDC) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoDrawAll", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoDrawAll(hDC);
		}
		
		/// <summary>
		/// Same long device context argument as AnnoDrawAll, with no result.
		/// </summary>
		public virtual void AnnoObjDraw(long hDC) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjDraw", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjDraw(hDC);
		}
		
		/// <summary>
		/// Takes the same long device context as AnnoObjDraw and returns nothing.
		/// </summary>
		public virtual void AnnoObjDrawFrame(long hDC) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjDrawFrame", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjDrawFrame(hDC);
		}
		
		/// <summary>
		/// Returns the control's result for the given point as an int.
		/// </summary>
		public virtual int AnnoObjSelect(int x, int y) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSelect", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjSelect(x, y);
		}
		
		/// <summary>
		/// The short type code selects what kind of annotation the control creates.
		/// </summary>
		public virtual int CreateAnnoObj(short type) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("CreateAnnoObj", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.CreateAnnoObj(type);
		}

        /// <summary>
        /// Walks through the objects one at a time from the current selection.
        /// </summary>
        public virtual int AnnoObjSelectNext() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSelectNext", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjSelectNext();
		}
		
		/// <summary>
		/// Takes a long device context, like AnnoUISelect, and returns nothing.
		/// </summary>
		public virtual void AnnoObjDeselect(long hDC) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjDeselect", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjDeselect(hDC);
		}
		
		/// <summary>
		/// Position and size are set in two separate calls with int arguments; AnnoObjGetPos and
		/// AnnoObjGetSize read them back through ref ints.
		/// </summary>
		public virtual void AnnoObjSetPos(int x, int y) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetPos", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetPos(x, y);
		}
		
		public virtual void AnnoObjSetSize(int width, int height) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetSize", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetSize(width, height);
		}
		
		/// <summary>
		/// The color is passed as a single int, whereas the RGB setters above take separate
		/// components.
		/// </summary>
		public virtual void AnnoObjSetColor(int color) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetColor(color);
		}
		
		/// <summary>
		/// Line width is an int here, while AnnoUISetLineWidth returns a bool for the same int
		/// argument.
		/// </summary>
		public virtual void AnnoObjSetLineWidth(int width) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetLineWidth", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetLineWidth(width);
		}
		
		/// <summary>
		/// The line type is a short code, the same type AnnoObjGetLineType returns.
		/// </summary>
		public virtual void AnnoObjSetLineType(short type) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetLineType", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetLineType(type);
		}
		
		/// <summary>
		/// The stamp image comes from a file name here, or from a DIB handle through
		/// AnnoObjSetStampDIB below.
		/// </summary>
		public virtual void AnnoObjSetStampFile(string fileName) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetStampFile", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetStampFile(fileName);
		}
		
		/// <summary>
		/// The DIB is passed as a long handle.
		/// </summary>
		public virtual void AnnoObjSetStampDIB(long hDib) {
			// Only the handle value is passed; the wrapper neither copies the DIB nor frees it.
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetStampDIB", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetStampDIB(hDib);
		}
		
		/// <summary>
		/// Returns the color as a single int, the same form AnnoObjSetColor takes.
		/// </summary>
		public virtual int AnnoObjGetColor() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetColor();
		}
		
		public virtual int AnnoObjGetLineWidth() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetLineWidth", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetLineWidth();
		}
		
		public virtual short AnnoObjGetLineType() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetLineType", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetLineType();
		}
		
		public virtual short AnnoObjGetObjType() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetObjType", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetObjType();
		}
		
		/// <summary>
		/// The character is passed as a short code, one per call.
		/// </summary>
		public virtual void AnnoObjAddChar(short @char) {
			// Text is added one character per call. A C# char converts to short with a cast, which
			// wraps values above 32767 in an unchecked context.
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjAddChar", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjAddChar(@char);
		}
		
		/// <summary>
		/// Edit mode is a 4-byte BOOL flag with no result.
		/// </summary>
		public virtual void AnnoObjSetEditMode([MarshalAs(UnmanagedType.Bool)] bool mode) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetEditMode", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetEditMode(mode);
		}
		
		/// <summary>
		/// Returns the control's int for the point; the wrapper gives its values no names.
		/// </summary>
		public virtual int AnnoObjPtInObj(int x, int y) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjPtInObj", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjPtInObj(x, y);
		}
		
		/// <summary>
		/// The page number is a short, so pages above 32767 cannot be selected through this call.
		/// </summary>
		public virtual void AnnoSelectPage(short page) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoSelectPage", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoSelectPage(page);
		}
		
		/// <summary>
		/// The object rotations and flips take no arguments and return nothing.
		/// </summary>
		public virtual void AnnoRotateObj90() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoRotateObj90", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoRotateObj90();
		}
		
		public virtual void AnnoRotateObj180() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoRotateObj180", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoRotateObj180();
		}
		
		public virtual void AnnoRotateObj270() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoRotateObj270", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoRotateObj270();
		}
		
		public virtual void AnnoFlipHorizontalObj() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoFlipHorizontalObj", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoFlipHorizontalObj();
		}
		
		public virtual void AnnoFlipVerticalObj() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoFlipVerticalObj", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoFlipVerticalObj();
		}
		
		/// <summary>
		/// The host should forward its paint device context here so the control can draw its
		/// annotations.
		/// </summary>
		public virtual void AnnoUIOnPaint(long hDC) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIOnPaint", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoUIOnPaint(hDC);
		}
		
		/// <summary>
		/// These AnnoUI rotations and flips return nothing, while AnnoUIRotateObj90 and its
		/// siblings return bools.
		/// </summary>
		public virtual void AnnoUIRotate90() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIRotate90", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoUIRotate90();
		}
		
		public virtual void AnnoUIRotate180() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIRotate180", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoUIRotate180();
		}
		
		public virtual void AnnoUIRotate270() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIRotate270", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoUIRotate270();
		}
		
		public virtual void AnnoUIFlipHorizontal() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIFlipHorizontal", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoUIFlipHorizontal();
		}
		
		public virtual void AnnoUIFlipVertical() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIFlipVertical", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoUIFlipVertical();
		}
		
		/// <summary>
		/// The mouse handlers take the host's device context, button and shift state, and the
		/// position. Each returns the control's bool result.
		/// </summary>
		public virtual bool OnMouseDown(long hDC, short button, short shift, int x, int y) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("OnMouseDown", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.OnMouseDown(hDC, button, shift, x, y);
		}

        /// <summary>
        /// Up, move and double-click take the same arguments in the same order as OnMouseDown.
        /// </summary>
        public virtual bool OnMouseUp(long hDC, short button, short shift, int x, int y) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("OnMouseUp", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.OnMouseUp(hDC, button, shift, x, y);
		}

        public virtual bool OnMouseMove(long hDC, short button, short shift, int x, int y) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("OnMouseMove", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.OnMouseMove(hDC, button, shift, x, y);
		}

        public virtual bool OnMouseDblClick(long hDC, short button, short shift, int x, int y) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("OnMouseDblClick", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.OnMouseDblClick(hDC, button, shift, x, y);
		}

        /// <summary>
        /// The key handlers pass the key code and shift state through as shorts.
        /// </summary>
        public virtual bool AnnoUIOnKeyUp(long hDC, short keyCode, short shift) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIOnKeyUp", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIOnKeyUp(hDC, keyCode, shift);
		}

        /// <summary>
        /// Takes the same device context, key code and shift arguments as AnnoUIOnKeyUp.
        /// </summary>
        public virtual bool AnnoUIOnKeyDown(long hDC, short keyCode, short shift) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIOnKeyDown", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIOnKeyDown(hDC, keyCode, shift);
		}

        /// <summary>
        /// The AnnoUI line setters return bools; AnnoUIGetLineType and AnnoUIGetLineWidth read the
        /// values back.
        /// </summary>
        public virtual bool AnnoUISetLineType(short type) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUISetLineType", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUISetLineType(type);
		}

        public virtual bool AnnoUISetLineWidth(int width) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUISetLineWidth", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUISetLineWidth(width);
		}

        /// <summary>
        /// The DIB is passed as a long handle.
        /// </summary>
        public virtual bool AnnoUISetImage(long dib) {
			// The DIB handle is passed as a long, and the bool is the control's result.
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUISetImage", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUISetImage(dib);
		}
		
		/// <summary>
		/// Takes the object type as a short; the tests pass SyneVel.ObjectType.aotRect cast to
		/// short and then drag on the view to make a rectangle.
		/// </summary>
		public virtual void AnnoUISetNewObject(short type) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUISetNewObject", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoUISetNewObject(type);
		}
		
		/// <summary>
		/// Takes a long device context and returns nothing.
		/// </summary>
		public virtual void AnnoUISelect(long hDC) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUISelect", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoUISelect(hDC);
		}

        /// <summary>
        /// The change, enable, recalc and draw-frame flags are each a 4-byte BOOL with no result;
        /// of the four, only the enable flag has a getter, AnnoUIGetEnableUI.
        /// </summary>
        public virtual void AnnoUISetChange([MarshalAs(UnmanagedType.Bool)] bool flag) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUISetChange", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoUISetChange(flag);
		}

        public virtual void AnnoUIEnableUI([MarshalAs(UnmanagedType.Bool)] bool flag) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIEnableUI", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoUIEnableUI(flag);
		}
		
		/// <summary>
		/// Passes the flag straight to the control.
		/// </summary>
		public virtual void AnnoUISetRecalc([MarshalAs(UnmanagedType.Bool)] bool flag) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUISetRecalc", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoUISetRecalc(flag);
		}

        public virtual void AnnoUIEnableDrawFrames([MarshalAs(UnmanagedType.Bool)] bool flag) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIEnableDrawFrames", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoUIEnableDrawFrames(flag);
		}

        /// <summary>
        /// Returns the width as an int, the type AnnoUISetLineWidth takes.
        /// </summary>
        public virtual int AnnoUIGetLineWidth() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIGetLineWidth", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIGetLineWidth();
		}

        public virtual short AnnoUIGetLineType() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIGetLineType", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIGetLineType();
		}

        /// <summary>
        /// Returns the color as an int, the same form AnnoUISetColor takes.
        /// </summary>
        public virtual int AnnoUIGetColor() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIGetColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIGetColor();
		}

        /// <summary>
        /// Returns the type as a short, the type AnnoUISetNewObject takes.
        /// </summary>
        public virtual short AnnoUIGetType() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIGetType", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIGetType();
		}
		
		/// <summary>
		/// Returns the mode as an int, unlike AnnoUIGetUserMode, which returns a short.
		/// </summary>
		public virtual int AnnoUIGetMode() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIGetMode", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIGetMode();
		}

        /// <summary>
        /// Returns the control's saved flag as a bool.
        /// </summary>
        public virtual bool AnnoUIGetSaved() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIGetSaved", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIGetSaved();
		}

        public virtual bool AnnoUIGetEnableUI() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIGetEnableUI", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIGetEnableUI();
		}

        /// <summary>
        /// Takes the color as one int and returns the control's bool.
        /// </summary>
        public virtual bool AnnoUISetColor(int color) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUISetColor", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUISetColor(color);
		}

        /// <summary>
        /// The four ref arguments are overwritten with the control's update rectangle.
        /// </summary>
        public virtual void AnnoUIGetUpdateRect(ref int left, ref int top, ref int right, ref int bottom) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIGetUpdateRect", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoUIGetUpdateRect(ref left, ref top, ref right, ref bottom);
		}

        /// <summary>
        /// Returns the control's version string unchanged.
        /// </summary>
        public virtual string AnnoGetVersion() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoGetVersion", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoGetVersion();
		}

        /// <summary>
        /// Fills left, top, right and bottom through ref ints and returns nothing, so nothing
        /// signals a failure.
        /// </summary>
        public virtual void AnnoObjGetRect(ref int left, ref int top, ref int right, ref int bottom) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetRect", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjGetRect(ref left, ref top, ref right, ref bottom);
		}

        /// <summary>
        /// Returns the selected object's text as the control reports it; AnnoObjSetText above sets
        /// it.
        /// </summary>
        public virtual string AnnoObjGetText() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetText", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetText();
		}

        public virtual void AnnoObjGetPos(ref int x, ref int y) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetPos", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjGetPos(ref x, ref y);
		}

        public virtual void AnnoObjGetSize(ref int width, ref int height) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetSize", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjGetSize(ref width, ref height);
		}

        /// <summary>
        /// The arguments follow the order of a Win32 LOGFONT: height, width, escapement,
        /// orientation, weight, italic, underline, strike-out, character set, output precision,
        /// clip precision, quality, pitch and family, and face name.
        /// </summary>
        public virtual void AnnoObjSetFont(int height, int width, int escapement, int orientation, int weight, [MarshalAs(UnmanagedType.Bool)] bool italic, [MarshalAs(UnmanagedType.Bool)] bool underline, [MarshalAs(UnmanagedType.Bool)] bool strikeOut, short charSet, short outPrecision, short clipPrecision, short quality, short pitchAndFamily, string faceName) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetFont", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetFont(height, width, escapement, orientation, weight, italic, underline, strikeOut, charSet, outPrecision, clipPrecision, quality, pitchAndFamily, faceName);
		}

        /// <summary>
        /// Width and height are ints forwarded unchanged.
        /// </summary>
        public virtual void AnnoUISetExtent(int width, int height) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUISetExtent", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoUISetExtent(width, height);
		}

        /// <summary>
        /// Character input takes only a device context and a short key code, without the shift
        /// state the key calls take.
        /// </summary>
        public virtual bool AnnoUIOnChar(long hDC, short keyCode) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoUIOnChar", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoUIOnChar(hDC, keyCode);
		}

        /// <summary>
        /// The tag ID is a short, and the bool is the control's result.
        /// </summary>
        public virtual bool AnnoLoadFromTiff(string fileName, short tagID) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoLoadFromTiff", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoLoadFromTiff(fileName, tagID);
		}

        /// <summary>
        /// The file name is forwarded unchanged, and the bool is the control's result.
        /// </summary>
        public virtual bool AnnoLoadFromFile(string fileName) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoLoadFromFile", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoLoadFromFile(fileName);
		}

        /// <summary>
        /// Uses the same short tag ID as AnnoLoadFromTiff; AnnoSaveToTiffExt adds a saving type and
        /// separate page numbers.
        /// </summary>
        public virtual bool AnnoSaveToTiff(string fileName, short tagID) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoSaveToTiff", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoSaveToTiff(fileName, tagID);
		}

        /// <summary>
        /// The tests save picture.ann beside a copied bitmap, expect true here, and expect the
        /// annotation to show again when that bitmap is reopened.
        /// </summary>
        public virtual bool AnnoSaveToFile(string fileName) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoSaveToFile", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoSaveToFile(fileName);
		}

        /// <summary>
        /// Takes a DIB handle and returns a DIB handle as a long. The result is whatever handle the
        /// control returns.
        /// </summary>
        public virtual long AnnoBurnin(long hDib) {
			// Both handles are longs, and the wrapper frees neither the input nor the result.
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoBurnin", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoBurnin(hDib);
		}

        /// <summary>
        /// The page is a short passed unchanged, and nothing is returned.
        /// </summary>
        public virtual void DeleteObjectsFromPage(short page) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("DeleteObjectsFromPage", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.DeleteObjectsFromPage(page);
		}

        /// <summary>
        /// Takes a DIB handle as a long.
        /// </summary>
        public virtual void AnnoSetDPI(long hDib) {
			// Only the DIB handle is passed; the wrapper works out no resolution itself.
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoSetDPI", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoSetDPI(hDib);
		}

        /// <summary>
        /// Every argument is a ref that the control overwrites. They follow the same order as
        /// AnnoObjSetFont.
        /// </summary>
        public virtual bool AnnoObjGetFont(ref int height, ref int width, ref int escapement, ref int orientation, ref int weight, ref bool italic, ref bool underline, ref bool strikeOut, ref short charSet, ref short outPrecision, ref short clipPrecision, ref short quality, ref short pitchAndFamily, ref string faceName) {
			// The three bools come back as managed bools, and faceName is replaced by the
			// control's string.
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetFont", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetFont(ref height, ref width, ref escapement, ref orientation, ref weight, ref italic, ref underline, ref strikeOut, ref charSet, ref outPrecision, ref clipPrecision, ref quality, ref pitchAndFamily, ref faceName);
		}

        /// <summary>
        /// The stamp mode is an int here, while the StampMode property at the top of the class uses
        /// the SyneVel.StampMode enum.
        /// </summary>
        public virtual void AnnoObjSetStampMode(int stampMode) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetStampMode", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetStampMode(stampMode);
		}

        public virtual int AnnoObjGetStampMode() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjGetStampMode", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.AnnoObjGetStampMode();
		}

        /// <summary>
        /// Returns the current page as an int, where AnnoSelectPage takes a short.
        /// </summary>
        public virtual int GetCurrentPage() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetCurrentPage", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.GetCurrentPage();
		}

        /// <summary>
        /// Layer numbers are ints here, while SetLayerNumberAt and GetLayerNumberAt use shorts.
        /// </summary>
        public virtual void SelectLayer(int layer) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("SelectLayer", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.SelectLayer(layer);
		}

        /// <summary>
        /// Returns an int, the same type SelectLayer takes.
        /// </summary>
        public virtual int GetCurrentLayer() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetCurrentLayer", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.GetCurrentLayer();
		}

        /// <summary>
        /// layers is passed by reference as the first element of an array of numOfLayers shorts.
        /// The caller must pass the first element of an array at least that long.
        /// </summary>
        public virtual bool SetLayers(ref short layers, short numOfLayers) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("SetLayers", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.SetLayers(ref layers, numOfLayers);
		}

        /// <summary>
        /// The control writes layer numbers starting at the referenced element, up to maxLayer
        /// entries, and the short result is returned to the caller.
        /// </summary>
        public virtual short GetLayers(ref short layers, short maxLayer) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetLayers", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.GetLayers(ref layers, maxLayer);
		}

        public virtual short GetLayerNumber() {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("GetLayerNumber", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return this.ocx.GetLayerNumber();
		}

        /// <summary>
        /// Acts on the selected object; AnnoObjGetLayer reads the value back as an int.
        /// </summary>
        public virtual void AnnoObjSetLayer(int layer) {
			if ((this.ocx == null))
			{
				throw new AxHost.InvalidActiveXStateException("AnnoObjSetLayer", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AnnoObjSetLayer(layer);
		}



        /// <summary>
        /// The event accessors are written out explicitly so that the Raise methods below can read
        /// the private delegate fields.
        /// </summary>
        public event System.EventHandler AnnoDefined
        {
            // += combines delegates, so adding the same handler twice makes it run twice for each
            // event.
            add { this.onAnnoDefinedEvent += value; }
            // -= removes the last matching occurrence. Removing the only handler sets the field
            // back to null, so the Raise method skips the call.
            remove { this.onAnnoDefinedEvent -= value; }
        }

        public event System.EventHandler UserDefined
        {
            add { this.onUserDefinedEvent += value; }
            remove { this.onUserDefinedEvent -= value; }
        }

        /// <summary>
        /// CustomMenuItemClicked uses its own delegate type, so handlers receive the control's
        /// event-argument object instead of System.EventArgs.
        /// </summary>
        public event _DRalnoLixEvents_CustomMenuItemClickedEventHandler CustomMenuItemClicked
        {
            add { this.onCustomMenuItemClickedEvent += value; }
            remove { this.onCustomMenuItemClickedEvent -= value; }
        }
        
        /// <summary>
        /// These fields are null until a handler subscribes. The Raise methods check for null
        /// before invoking.
        /// </summary>
        private System.EventHandler onAnnoDefinedEvent;
        /// <summary>
        /// Stays null until UserDefined has a subscriber.
        /// </summary>
        private System.EventHandler onUserDefinedEvent;
        /// <summary>
        /// Holds the CustomMenuItemClicked handlers and is null until one is added.
        /// </summary>
        private _DRalnoLixEvents_CustomMenuItemClickedEventHandler onCustomMenuItemClickedEvent;


        /// <summary>
        /// The multicaster calls this when the control fires the event. Without subscribers nothing
        /// happens.
        /// </summary>
        internal void RaiseOnAnnoDefined(object sender, System.EventArgs e)
        {
            // The field is read twice, once for the check and once for the call. If another thread
            // unsubscribes in between, the call can throw.
            if (this.onAnnoDefinedEvent != null)
            {
                // Handlers run synchronously on the thread that called this method. An exception
                // from a handler propagates to the caller and stops the handlers after it in the
                // list.
                this.onAnnoDefinedEvent(sender, e);
            }
        }

        /// <summary>
        /// Same pattern as RaiseOnAnnoDefined, for the UserDefined event.
        /// </summary>
        internal void RaiseOnUserDefined(object sender, System.EventArgs e)
        {
            if (this.onUserDefinedEvent != null)
            {
                this.onUserDefinedEvent(sender, e);
            }
        }

        /// <summary>
        /// Passes on the control's event arguments unchanged. They carry the data for the menu item
        /// that was clicked.
        /// </summary>
        internal void RaiseOnCustomMenuItemClicked(object sender, _DRalnoLixEvents_CustomMenuItemClickedEvent e)
        {
            if (this.onCustomMenuItemClickedEvent != null)
            {
                // Handlers run in subscription order, with the sender and arguments passed on
                // unchanged.
                this.onCustomMenuItemClickedEvent(sender, e);
            }
        }
    }
}
