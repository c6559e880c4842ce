/*
 * Lets .NET code subscribe to a COM object's wizard event interface by turning C# event add/remove
 * calls into COM connection point Advise/Unadvise calls. The constructor only stores the
 * container; the first add of any event calls Init, which looks up the connection point and
 * creates the list of sink helpers. Each add creates its own sink helper holding one delegate,
 * advises it and keeps it in that list. Each remove unadvises and drops the first helper whose
 * delegate for that event equals the handler, and removing the last helper releases the connection
 * point so a later add starts over through Init. All add and remove methods lock on the instance
 * because they share the connection point and the helper list.
 */
namespace IDMObjects {
    
    
    internal sealed partial class IFnDocumentWizardEvents_EventProvider : IFnDocumentWizardEvents_Event, System.IDisposable {
        
        /// <summary>
        /// Set once by the constructor from the object passed in; Init uses it every time a
        /// connection point has to be found again.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// One entry per successful add call across all eight events, each a sink helper carrying
        /// one delegate and its cookie. Null before the first add and again after the last helper
        /// is removed.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Null both before the first add and after teardown, and every add method tests it to
        /// decide whether Init must run first.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Builds the event interface identifier from a fixed byte table, asks the container for
        /// the matching connection point and starts an empty helper list. Callers hold the instance
        /// lock, and it runs only while m_ConnectionPoint is null, when no helpers are registered,
        /// so replacing the list loses nothing.
        /// </summary>
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint oCP = null;
            System.Guid IID_IFnDocumentWizardEvents;
            // The sixteen bytes go to the Guid(byte[]) constructor, which needs an array of
            // exactly 16 bytes.
            byte[] IIDBytes = new byte[16];
            IIDBytes[0] = ((byte)(232));
            IIDBytes[1] = ((byte)(152));
            IIDBytes[2] = ((byte)(128));
            IIDBytes[3] = ((byte)(188));
            IIDBytes[4] = ((byte)(122));
            IIDBytes[5] = ((byte)(45));
            IIDBytes[6] = ((byte)(210));
            IIDBytes[7] = ((byte)(17));
            IIDBytes[8] = ((byte)(187));
            IIDBytes[9] = ((byte)(54));
            IIDBytes[10] = ((byte)(0));
            IIDBytes[11] = ((byte)(96));
            IIDBytes[12] = ((byte)(8));
            IIDBytes[13] = ((byte)(22));
            IIDBytes[14] = ((byte)(29));
            IIDBytes[15] = ((byte)(187));
            IID_IFnDocumentWizardEvents = new System.Guid(IIDBytes);
            // The container returns the connection point for that interface through the out
            // parameter; a COM failure here surfaces as an exception out of the add method, with
            // the lock still released by its finally block.
            m_ConnectionPointContainer.FindConnectionPoint(ref IID_IFnDocumentWizardEvents, out oCP);
            m_ConnectionPoint = oCP;
            // A fresh list is made on every Init because teardown in a remove method sets the
            // field to null.
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Registers a handler for BeforePropertiesChange. Adding the same delegate twice creates
        /// two helpers and two COM subscriptions, so the handler then runs once per registration
        /// until each is removed.
        /// </summary>
        public void add_BeforePropertiesChange(IFnDocumentWizardEvents_BeforePropertiesChangeEventHandler value) {
            // Locking on this keeps the null test, Init and the list update together, so two
            // threads cannot both run Init or interleave list changes.
            System.Threading.Monitor.Enter(this);
            try {
                // Lazy setup: nothing touches the COM object until the first handler of any event
                // is added.
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                IDMObjects.IFnDocumentWizardEvents_SinkHelper oSink;
                // A new helper per handler, with only this event's delegate field set, is what
                // lets the remove methods tell handlers of different events apart.
                oSink = new IFnDocumentWizardEvents_SinkHelper();
                int dispID = 0;
                // Advise can fail and throw; the helper is then never added to the list, so no
                // entry exists without a live subscription.
                m_ConnectionPoint.Advise(oSink, out dispID);
                // The out value from Advise is the cookie that Unadvise needs later; the local is
                // named dispID but holds that cookie.
                oSink.m_dwCookie = dispID;
                // The delegate is set after Advise returns, so the helper is already connected
                // before the handler is attached to it.
                oSink.m_BeforePropertiesChangeDelegate = value;
                // Kept in the list so the helper stays referenced and its cookie can be found on
                // removal.
                m_aEventSinkHelpers.Add(oSink);
            }
            finally {
                // Exit in finally releases the lock even when Init or Advise throws.
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes one registration of the handler: the first helper in list order whose
        /// BeforePropertiesChange delegate equals it. A handler that was never added, or a call
        /// made before any add, changes nothing.
        /// </summary>
        public void remove_BeforePropertiesChange(IFnDocumentWizardEvents_BeforePropertiesChangeEventHandler value) {
            System.Threading.Monitor.Enter(this);
            try {
                // Null means no handler is registered, either because none was ever added or
                // because the last one was removed.
                if ((this.m_aEventSinkHelpers != null)) {
                    // The count is read before removal, so it tells whether the helper about to be
                    // removed is the only one.
                    int iCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < iCount); i = (i + 1)) {
                        IDMObjects.IFnDocumentWizardEvents_SinkHelper oSink = ((IDMObjects.IFnDocumentWizardEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                        // Helpers added for other events have this field null, so only
                        // BeforePropertiesChange registrations can match; delegate Equals compares
                        // target and method.
                        if (((oSink.m_BeforePropertiesChangeDelegate != null) 
                                    && oSink.m_BeforePropertiesChangeDelegate.Equals(value))) {
                            // Every path after RemoveAt leaves the loop, so the shift of later
                            // indexes never affects iteration.
                            m_aEventSinkHelpers.RemoveAt(i);
                            // Unadvise with the stored cookie ends that helper's COM subscription
                            // only.
                            m_ConnectionPoint.Unadvise(oSink.m_dwCookie);
                            // Example: with three helpers registered, iCount is 3, two stay in the
                            // list and the connection point is kept.
                            if ((iCount > 1)) {
                                break;
                            }
                            else {
                                // With iCount 1 the list is now empty, so the connection point's
                                // runtime callable wrapper is released here.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                // Both fields are reset to null so the next add runs Init and
                                // finds a new connection point.
                                m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Registers an AfterPropertiesChange handler in the same way: lazy Init, a new helper,
        /// Advise, then storing the cookie and the delegate.
        /// </summary>
        public void add_AfterPropertiesChange(IFnDocumentWizardEvents_AfterPropertiesChangeEventHandler value) {
            System.Threading.Monitor.Enter(this);
            try {
                // Init runs only when no connection point exists, which is the case both before
                // any add and after the last remove.
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                IDMObjects.IFnDocumentWizardEvents_SinkHelper oSink;
                oSink = new IFnDocumentWizardEvents_SinkHelper();
                int dispID = 0;
                // A throwing Advise skips the list add and leaves the state as it was apart from a
                // possibly completed Init.
                m_ConnectionPoint.Advise(oSink, out dispID);
                oSink.m_dwCookie = dispID;
                oSink.m_AfterPropertiesChangeDelegate = value;
                m_aEventSinkHelpers.Add(oSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes the first helper holding this AfterPropertiesChange delegate; helpers for other
        /// events are skipped because their field for this event is null.
        /// </summary>
        public void remove_AfterPropertiesChange(IFnDocumentWizardEvents_AfterPropertiesChangeEventHandler value) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    // Count before removal; a value of 1 means this removal empties the list.
                    int iCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < iCount); i = (i + 1)) {
                        IDMObjects.IFnDocumentWizardEvents_SinkHelper oSink = ((IDMObjects.IFnDocumentWizardEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                        if (((oSink.m_AfterPropertiesChangeDelegate != null) 
                                    && oSink.m_AfterPropertiesChangeDelegate.Equals(value))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(oSink.m_dwCookie);
                            // Example: iCount of 2 leaves one helper after RemoveAt, so the
                            // connection point must stay advised for it.
                            if ((iCount > 1)) {
                                break;
                            }
                            else {
                                // Only reached when the removed helper was the last one registered
                                // for any of the eight events.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Registers a BeforeSecurityChange handler; the helper is listed only after a successful
        /// Advise.
        /// </summary>
        public void add_BeforeSecurityChange(IFnDocumentWizardEvents_BeforeSecurityChangeEventHandler value) {
            System.Threading.Monitor.Enter(this);
            try {
                // Shared check with every add method, so whichever event is subscribed first
                // triggers Init.
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                IDMObjects.IFnDocumentWizardEvents_SinkHelper oSink;
                oSink = new IFnDocumentWizardEvents_SinkHelper();
                int dispID = 0;
                // Each helper gets its own Advise and therefore its own cookie, even when the same
                // handler is added again.
                m_ConnectionPoint.Advise(oSink, out dispID);
                oSink.m_dwCookie = dispID;
                oSink.m_BeforeSecurityChangeDelegate = value;
                m_aEventSinkHelpers.Add(oSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes one BeforeSecurityChange registration; if the handler was added twice, a second
        /// call is needed for the second one.
        /// </summary>
        public void remove_BeforeSecurityChange(IFnDocumentWizardEvents_BeforeSecurityChangeEventHandler value) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int iCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < iCount); i = (i + 1)) {
                        IDMObjects.IFnDocumentWizardEvents_SinkHelper oSink = ((IDMObjects.IFnDocumentWizardEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                        if (((oSink.m_BeforeSecurityChangeDelegate != null) 
                                    && oSink.m_BeforeSecurityChangeDelegate.Equals(value))) {
                            // Removed before Unadvise; if Unadvise throws, the helper is already
                            // gone from the list and the lock is still released.
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(oSink.m_dwCookie);
                            // Example: with a single helper the test fails and the else branch
                            // tears the whole connection down.
                            if ((iCount > 1)) {
                                break;
                            }
                            else {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Registers an AfterSecurityChange handler, one new helper and one subscription per call.
        /// </summary>
        public void add_AfterSecurityChange(IFnDocumentWizardEvents_AfterSecurityChangeEventHandler value) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                IDMObjects.IFnDocumentWizardEvents_SinkHelper oSink;
                oSink = new IFnDocumentWizardEvents_SinkHelper();
                int dispID = 0;
                m_ConnectionPoint.Advise(oSink, out dispID);
                oSink.m_dwCookie = dispID;
                oSink.m_AfterSecurityChangeDelegate = value;
                m_aEventSinkHelpers.Add(oSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes the first AfterSecurityChange helper holding an equal delegate, scanning in the
        /// order handlers were added.
        /// </summary>
        public void remove_AfterSecurityChange(IFnDocumentWizardEvents_AfterSecurityChangeEventHandler value) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int iCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < iCount); i = (i + 1)) {
                        IDMObjects.IFnDocumentWizardEvents_SinkHelper oSink = ((IDMObjects.IFnDocumentWizardEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                        if (((oSink.m_AfterSecurityChangeDelegate != null) 
                                    && oSink.m_AfterSecurityChangeDelegate.Equals(value))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(oSink.m_dwCookie);
                            // Any count above 1 means other helpers, for this or other events,
                            // still depend on the connection point.
                            if ((iCount > 1)) {
                                break;
                            }
                            else {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                // A null list is also what makes later remove calls return at once
                                // until something is added again.
                                m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Registers a RootActionAvailable handler; the lock is taken before the connection point
        /// is checked, so Init cannot run twice at once.
        /// </summary>
        public void add_RootActionAvailable(IFnDocumentWizardEvents_RootActionAvailableEventHandler value) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                IDMObjects.IFnDocumentWizardEvents_SinkHelper oSink;
                oSink = new IFnDocumentWizardEvents_SinkHelper();
                int dispID = 0;
                // Advise returns a new cookie per call; the helper keeps it so this exact
                // subscription can be undone.
                m_ConnectionPoint.Advise(oSink, out dispID);
                oSink.m_dwCookie = dispID;
                oSink.m_RootActionAvailableDelegate = value;
                m_aEventSinkHelpers.Add(oSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes one RootActionAvailable registration by delegate equality and stops at the first
        /// match.
        /// </summary>
        public void remove_RootActionAvailable(IFnDocumentWizardEvents_RootActionAvailableEventHandler value) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int iCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < iCount); i = (i + 1)) {
                        IDMObjects.IFnDocumentWizardEvents_SinkHelper oSink = ((IDMObjects.IFnDocumentWizardEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                        if (((oSink.m_RootActionAvailableDelegate != null) 
                                    && oSink.m_RootActionAvailableDelegate.Equals(value))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(oSink.m_dwCookie);
                            if ((iCount > 1)) {
                                break;
                            }
                            else {
                                // Releasing here pairs with the connection point obtained in Init;
                                // after this the field must not be used until Init runs again.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Registers a WizardFinish handler with the same add sequence as the other events.
        /// </summary>
        public void add_WizardFinish(IFnDocumentWizardEvents_WizardFinishEventHandler value) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                IDMObjects.IFnDocumentWizardEvents_SinkHelper oSink;
                oSink = new IFnDocumentWizardEvents_SinkHelper();
                int dispID = 0;
                m_ConnectionPoint.Advise(oSink, out dispID);
                oSink.m_dwCookie = dispID;
                oSink.m_WizardFinishDelegate = value;
                // The list holds helpers for every event together; only the delegate field that is
                // set shows which event one belongs to.
                m_aEventSinkHelpers.Add(oSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes the first WizardFinish helper whose delegate equals the handler; no match leaves
        /// both fields untouched.
        /// </summary>
        public void remove_WizardFinish(IFnDocumentWizardEvents_WizardFinishEventHandler value) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int iCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < iCount); i = (i + 1)) {
                        IDMObjects.IFnDocumentWizardEvents_SinkHelper oSink = ((IDMObjects.IFnDocumentWizardEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                        if (((oSink.m_WizardFinishDelegate != null) 
                                    && oSink.m_WizardFinishDelegate.Equals(value))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(oSink.m_dwCookie);
                            // The count read before RemoveAt decides between keeping the
                            // connection and tearing it down.
                            if ((iCount > 1)) {
                                break;
                            }
                            else {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Registers a WizardCancel handler; a new sink per call means subscriptions for different
        /// events never share a cookie.
        /// </summary>
        public void add_WizardCancel(IFnDocumentWizardEvents_WizardCancelEventHandler value) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                IDMObjects.IFnDocumentWizardEvents_SinkHelper oSink;
                oSink = new IFnDocumentWizardEvents_SinkHelper();
                int dispID = 0;
                m_ConnectionPoint.Advise(oSink, out dispID);
                oSink.m_dwCookie = dispID;
                oSink.m_WizardCancelDelegate = value;
                m_aEventSinkHelpers.Add(oSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes one WizardCancel registration, the earliest one added among equal delegates.
        /// </summary>
        public void remove_WizardCancel(IFnDocumentWizardEvents_WizardCancelEventHandler value) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int iCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < iCount); i = (i + 1)) {
                        IDMObjects.IFnDocumentWizardEvents_SinkHelper oSink = ((IDMObjects.IFnDocumentWizardEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                        if (((oSink.m_WizardCancelDelegate != null) 
                                    && oSink.m_WizardCancelDelegate.Equals(value))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(oSink.m_dwCookie);
                            if ((iCount > 1)) {
                                break;
                            }
                            else {
                                // Example: after one add and this matching remove, iCount is 1 and
                                // the connection point is released and cleared.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Registers a BeforePublishSave handler: Init if needed, Advise, keep cookie and delegate
        /// in the new helper.
        /// </summary>
        public void add_BeforePublishSave(IFnDocumentWizardEvents_BeforePublishSaveEventHandler value) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                IDMObjects.IFnDocumentWizardEvents_SinkHelper oSink;
                oSink = new IFnDocumentWizardEvents_SinkHelper();
                int dispID = 0;
                m_ConnectionPoint.Advise(oSink, out dispID);
                oSink.m_dwCookie = dispID;
                oSink.m_BeforePublishSaveDelegate = value;
                m_aEventSinkHelpers.Add(oSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes the first BeforePublishSave helper with an equal delegate and ends its
        /// subscription through its cookie.
        /// </summary>
        public void remove_BeforePublishSave(IFnDocumentWizardEvents_BeforePublishSaveEventHandler value) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int iCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < iCount); i = (i + 1)) {
                        IDMObjects.IFnDocumentWizardEvents_SinkHelper oSink = ((IDMObjects.IFnDocumentWizardEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                        if (((oSink.m_BeforePublishSaveDelegate != null) 
                                    && oSink.m_BeforePublishSaveDelegate.Equals(value))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(oSink.m_dwCookie);
                            // More than one helper before removal means the shared connection
                            // point is still in use.
                            if ((iCount > 1)) {
                                break;
                            }
                            else {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Registers an AfterPublishSave handler with its own helper and cookie.
        /// </summary>
        public void add_AfterPublishSave(IFnDocumentWizardEvents_AfterPublishSaveEventHandler value) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                IDMObjects.IFnDocumentWizardEvents_SinkHelper oSink;
                oSink = new IFnDocumentWizardEvents_SinkHelper();
                int dispID = 0;
                m_ConnectionPoint.Advise(oSink, out dispID);
                oSink.m_dwCookie = dispID;
                oSink.m_AfterPublishSaveDelegate = value;
                m_aEventSinkHelpers.Add(oSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes one AfterPublishSave registration; later equal registrations stay until removed
        /// by further calls.
        /// </summary>
        public void remove_AfterPublishSave(IFnDocumentWizardEvents_AfterPublishSaveEventHandler value) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int iCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < iCount); i = (i + 1)) {
                        IDMObjects.IFnDocumentWizardEvents_SinkHelper oSink = ((IDMObjects.IFnDocumentWizardEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                        if (((oSink.m_AfterPublishSaveDelegate != null) 
                                    && oSink.m_AfterPublishSaveDelegate.Equals(value))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(oSink.m_dwCookie);
                            if ((iCount > 1)) {
                                break;
                            }
                            else {
                                // Last helper removed, so nothing is advised any more and the
                                // connection point can be released.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Registers a DocClassChange handler, the eighth event using the same shared connection
        /// point and helper list.
        /// </summary>
        public void add_DocClassChange(IFnDocumentWizardEvents_DocClassChangeEventHandler value) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                IDMObjects.IFnDocumentWizardEvents_SinkHelper oSink;
                oSink = new IFnDocumentWizardEvents_SinkHelper();
                int dispID = 0;
                m_ConnectionPoint.Advise(oSink, out dispID);
                oSink.m_dwCookie = dispID;
                oSink.m_DocClassChangeDelegate = value;
                m_aEventSinkHelpers.Add(oSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes the first DocClassChange helper holding the handler, tearing down the connection
        /// when it was the only helper.
        /// </summary>
        public void remove_DocClassChange(IFnDocumentWizardEvents_DocClassChangeEventHandler value) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int iCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < iCount); i = (i + 1)) {
                        IDMObjects.IFnDocumentWizardEvents_SinkHelper oSink = ((IDMObjects.IFnDocumentWizardEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                        if (((oSink.m_DocClassChangeDelegate != null) 
                                    && oSink.m_DocClassChangeDelegate.Equals(value))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(oSink.m_dwCookie);
                            if ((iCount > 1)) {
                                break;
                            }
                            else {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                // Clearing the list together with the connection point keeps both
                                // fields null at the same time, as the add methods expect.
                                m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Only stores the container; no COM call is made until the first add. The cast throws
        /// InvalidCastException when the object does not support IConnectionPointContainer.
        /// </summary>
        public IFnDocumentWizardEvents_EventProvider(object container) {
            m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        
        /// <summary>
        /// Invokes the instance's non-public Finalize method through reflection, then asks the
        /// runtime not to finalize the object later.
        /// </summary>
        public void Dispose() {
            this.GetType().GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            // Suppressing finalization after the explicit call keeps the runtime from running
            // Finalize a second time on this object.
            System.GC.SuppressFinalize(this);
        }
    }
}
