/*
 * Receives callbacks through the SyneVel._DRalnoLixEvents interface and forwards each one to the
 * AxRalnoLix given at construction, calling its matching Raise method with that instance as
 * sender. Callbacks without data pass a new, empty System.EventArgs, while the menu-item callback
 * first wraps its two arguments in a small event object.
 */
#pragma warning disable 1591

namespace AxSyneVel {
    
    
    /// <summary>
    /// _DRalnoLixEvents_CustomMenuItemClickedEvent
    /// </summary>
    public class _DRalnoLixEvents_CustomMenuItemClickedEvent {
        /// <summary>
        /// Both fields are public and writable, so any handler can change them after the event
        /// object is built.
        /// </summary>
        public short objectType;
        public int retValue;
        public _DRalnoLixEvents_CustomMenuItemClickedEvent(short objectType, int retValue) {
            this.objectType = objectType;
            this.retValue = retValue;
        }
    }

    /// <summary>
    /// _DRalnoLixEvents_CustomMenuItemClickedEventHandler
    /// </summary>
    public delegate void _DRalnoLixEvents_CustomMenuItemClickedEventHandler(object sender, _DRalnoLixEvents_CustomMenuItemClickedEvent e);

    /// <summary>
    ///AxRalnoLixEventMulticaster 的摘要说明。
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxRalnoLixEventMulticaster : SyneVel._DRalnoLixEvents
    {
        
        /// <summary>
        /// Set only by the constructor and read by every callback, so a null parent makes each
        /// callback throw NullReferenceException.
        /// </summary>
        private AxRalnoLix parent;
        
        public AxRalnoLixEventMulticaster(AxRalnoLix parent) {
            this.parent = parent;
        }
        
        /// <summary>
        /// AnnoDefined
        /// </summary>
        public virtual  void AnnoDefined() {
            System.EventArgs e = new System.EventArgs();
            // The sender passed on is parent, not this multicaster, so handlers see the control
            // itself.
            parent.RaiseOnAnnoDefined(parent, e);
        }

        /// <summary>
        /// UserDefined
        /// </summary>
        public virtual  void UserDefined() {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnUserDefined(parent, e);
        }

        /// <summary>
        /// CustomMenuItemClicked
        /// </summary>
        public virtual void CustomMenuItemClicked(short objectType, int retValue) {
            // A call with objectType 3 and retValue 7 reaches handlers as e.objectType 3 and
            // e.retValue 7.
            _DRalnoLixEvents_CustomMenuItemClickedEvent e = new _DRalnoLixEvents_CustomMenuItemClickedEvent(objectType, retValue);
            parent.RaiseOnCustomMenuItemClicked(parent, e);
        }
    }
}
#pragma warning restore 1591
