/*
 * Connects .NET event handlers to a COM object's outgoing event interface through the standard
 * connection-point protocol. The constructor takes the COM object as a connection-point container.
 * The first add, and any add made while no connection point is held, calls Init, which looks up
 * the connection point for one fixed interface id and starts an empty sink list. Each add method
 * wraps one handler in its own sink helper, advises it and keeps the helper with its cookie. Each
 * remove method unadvises and drops the first helper holding an equal delegate for its event, and
 * when the last helper goes the connection point is released and both fields return to null. Every
 * add and remove locks on this instance, so they run one at a time.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace IDMObjects
{
    internal sealed partial class IFnActionEvents_EventProvider : IFnActionEvents_Event, IDisposable
    {
        /// <summary>
        /// Set once in the constructor from the wrapped COM object and kept for the provider's
        /// lifetime. Init asks it for the connection point each time one is needed, including after
        /// an earlier connection point was released.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// One sink helper per advised handler, kept in the order the handlers were added, with
        /// helpers for all events mixed in one list. It is null until the first add and becomes
        /// null again when the last remove releases the connection point.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Connection point for the event interface. Null means nothing is currently advised, and
        /// every add method tests it to decide whether Init must run first.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Resolves the connection point and creates a fresh, empty sink list. It is called only
        /// from the add methods, under the lock, and only while the connection point field is null.
        /// </summary>
        private void Init()
        {
            IConnectionPoint tmp;
            // Interface id of the outgoing event interface, built from its sixteen raw bytes with
            // the Guid byte-array constructor. It is held in a local because FindConnectionPoint
            // takes it by reference.
            Guid g = new Guid(new byte[] {229, 152, 128, 188, 122, 45, 210, 17, 187, 54, 0, 96, 8, 22, 29, 187});
            // FindConnectionPoint reports its result through an out parameter, so the value lands
            // in a local and is stored in the field only afterwards. If the call throws, the field
            // stays null and the caller's finally still releases the lock.
            m_ConnectionPointContainer.FindConnectionPoint(ref g, out tmp);
            m_ConnectionPoint = tmp;
            // A new list each time the connection point is resolved, so no helper from an earlier,
            // released connection point is carried into the new one.
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Subscribes one handler to TargetObjectPropChanged. Each call advises a separate sink, so
        /// adding the same handler twice gives two helpers with two cookies, and two removes are
        /// needed to undo both.
        /// </summary>
        public void add_TargetObjectPropChanged(IFnActionEvents_TargetObjectPropChangedEventHandler eventHandler)
        {
            // Monitor.Enter on this instance, paired with Exit in the finally, works like a lock
            // statement. It makes the null check, Init, Advise and the list append happen as one
            // step relative to every other add and remove.
            System.Threading.Monitor.Enter(this);
            try
            {
                // Lazy setup. The connection point is resolved on the first add and again on the
                // first add after the last remove has released it.
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                // A new helper per subscription. This add sets only its TargetObjectPropChanged
                // delegate, and the remove methods match helpers by their own event's delegate
                // field only.
                var sinkHelper = new IFnActionEvents_SinkHelper();
                var dwCookie = 0;
                // Advise hands the sink to the COM object and returns a cookie naming this one
                // connection. If Advise throws, the helper is never appended and the finally still
                // exits the monitor.
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                // The cookie is saved on the helper because Unadvise needs exactly this value
                // later to cut this connection.
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_TargetObjectPropChangedDelegate = eventHandler;
                // The append comes only after Advise has returned, so every entry in the list has
                // a cookie from a completed Advise.
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes one handler from TargetObjectPropChanged by removing the first helper, in
        /// add order, whose delegate equals it. A handler that was never added, or a call made
        /// while the list is null, changes nothing.
        /// </summary>
        public void remove_TargetObjectPropChanged(IFnActionEvents_TargetObjectPropChangedEventHandler eventHandler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // The list is null before any add and after the last helper has been removed. In
                // either case removal does nothing.
                if (m_aEventSinkHelpers != null)
                {
                    // The count is taken before any removal. The loop breaks right after its
                    // single RemoveAt, so the shifted indexes are never read.
                    int helperCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < helperCount; i++)
                    {
                        var eventSinkHelper = ((IFnActionEvents_SinkHelper)m_aEventSinkHelpers[i]);
                        // Delegate Equals compares target and method, so a newly built delegate
                        // for the same method on the same object still matches. Helpers whose
                        // field for this event is null are skipped.
                        if ((eventSinkHelper.m_TargetObjectPropChangedDelegate != null && eventSinkHelper.m_TargetObjectPropChangedDelegate.Equals(eventHandler)))
                        {
                            // The helper leaves the list first, and then Unadvise is called with
                            // its saved cookie.
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            // helperCount is the size before this removal, so a value of 1 means
                            // the list is now empty. For example, with two handlers added, the
                            // first remove sees 2 and keeps the connection point, while the second
                            // sees 1 and releases it.
                            if (helperCount <= 1)
                            {
                                // Releases the runtime wrapper's reference to the connection
                                // point. Both fields are then nulled so the next add goes back
                                // through Init and obtains a new connection point.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // Stops at the first match, so only one of several equal subscriptions
                            // is removed per call.
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a handler to TargetObjectChanged using the same steps as every add here: lazy
        /// Init, a new helper, Advise, then store the cookie and delegate and append.
        /// </summary>
        public void add_TargetObjectChanged(IFnActionEvents_TargetObjectChangedEventHandler eventHandler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                var sinkHelper = new IFnActionEvents_SinkHelper();
                var dwCookie = 0;
                // Every event kind is advised on this one shared connection point, so each helper
                // receives the whole event interface's calls.
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                // Only this event's delegate is set on the helper, which lets
                // remove_TargetObjectChanged find it later by that field.
                sinkHelper.m_TargetObjectChangedDelegate = eventHandler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes a TargetObjectChanged handler. Because helpers for all events share one
        /// list, the final-count check counts every event: removing the last TargetObjectChanged
        /// handler keeps the connection point while any other event still has a helper.
        /// </summary>
        public void remove_TargetObjectChanged(IFnActionEvents_TargetObjectChangedEventHandler eventHandler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int helperCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < helperCount; i++)
                    {
                        var eventSinkHelper = ((IFnActionEvents_SinkHelper)m_aEventSinkHelpers[i]);
                        // Helpers added for other events are passed over here when their
                        // TargetObjectChanged field is null.
                        if ((eventSinkHelper.m_TargetObjectChangedDelegate != null && eventSinkHelper.m_TargetObjectChangedDelegate.Equals(eventHandler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            // For example, with one TargetObjectChanged handler and one
                            // StatusChanged handler, helperCount is 2 here, so the connection
                            // point stays and the StatusChanged sink remains advised.
                            if (helperCount <= 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a handler to TargetFilePathChanged. It runs under the same monitor as every
        /// other add and remove, so a concurrent remove cannot null the connection point between
        /// the Init check and Advise.
        /// </summary>
        public void add_TargetFilePathChanged(IFnActionEvents_TargetFilePathChangedEventHandler eventHandler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                var sinkHelper = new IFnActionEvents_SinkHelper();
                var dwCookie = 0;
                // On the first add this connection point is the one just resolved by Init. Later
                // adds reuse it until a remove empties the list.
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_TargetFilePathChangedDelegate = eventHandler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes a TargetFilePathChanged handler. The match is by delegate equality, not
        /// identity, so passing a new delegate built from the same method and target removes the
        /// earlier subscription.
        /// </summary>
        public void remove_TargetFilePathChanged(IFnActionEvents_TargetFilePathChangedEventHandler eventHandler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int helperCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < helperCount; i++)
                    {
                        var eventSinkHelper = ((IFnActionEvents_SinkHelper)m_aEventSinkHelpers[i]);
                        if ((eventSinkHelper.m_TargetFilePathChangedDelegate != null && eventSinkHelper.m_TargetFilePathChangedDelegate.Equals(eventHandler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            // Unadvise uses the cookie that Advise returned in
                            // add_TargetFilePathChanged for this helper.
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            if (helperCount <= 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a handler to SelectedCommandChanged. An exception from Init or Advise leaves
        /// the list as it was and propagates to the caller once the monitor is released.
        /// </summary>
        public void add_SelectedCommandChanged(IFnActionEvents_SelectedCommandChangedEventHandler eventHandler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                var sinkHelper = new IFnActionEvents_SinkHelper();
                var dwCookie = 0;
                // The cookie goes into a local initialized to 0 only because Advise writes it back
                // through an out parameter.
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_SelectedCommandChangedDelegate = eventHandler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes a SelectedCommandChanged handler. If the list is null because no handler of
        /// any event is advised, the method returns at once without touching the connection point.
        /// </summary>
        public void remove_SelectedCommandChanged(IFnActionEvents_SelectedCommandChangedEventHandler eventHandler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int helperCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < helperCount; i++)
                    {
                        var eventSinkHelper = ((IFnActionEvents_SinkHelper)m_aEventSinkHelpers[i]);
                        if ((eventSinkHelper.m_SelectedCommandChangedDelegate != null && eventSinkHelper.m_SelectedCommandChangedDelegate.Equals(eventHandler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            // When this was the only helper left, the shared connection point is
                            // released even though other event kinds could subscribe again later.
                            // Their next add simply calls Init again.
                            if (helperCount <= 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a handler to SubActionAdded. Each call appends one helper, so the list grows
        /// by exactly one per successful add, whatever the event.
        /// </summary>
        public void add_SubActionAdded(IFnActionEvents_SubActionAddedEventHandler eventHandler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                var sinkHelper = new IFnActionEvents_SinkHelper();
                var dwCookie = 0;
                // Advise is called while the monitor is held, so no other add or remove on this
                // provider can interleave with it.
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_SubActionAddedDelegate = eventHandler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes a SubActionAdded handler, removing at most one helper per call.
        /// </summary>
        public void remove_SubActionAdded(IFnActionEvents_SubActionAddedEventHandler eventHandler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int helperCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < helperCount; i++)
                    {
                        var eventSinkHelper = ((IFnActionEvents_SinkHelper)m_aEventSinkHelpers[i]);
                        // The null test comes first, so Equals is never called on an unset field,
                        // and a null handler passed in never matches.
                        if ((eventSinkHelper.m_SubActionAddedDelegate != null && eventSinkHelper.m_SubActionAddedDelegate.Equals(eventHandler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            if (helperCount <= 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a handler to SubActionRemoved. It follows the same add sequence as the other
        /// events and stores the delegate in the SubActionRemoved field of its own helper.
        /// </summary>
        public void add_SubActionRemoved(IFnActionEvents_SubActionRemovedEventHandler eventHandler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                var sinkHelper = new IFnActionEvents_SinkHelper();
                var dwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                // Only this field identifies the helper as belonging to SubActionRemoved when a
                // later remove searches the list.
                sinkHelper.m_SubActionRemovedDelegate = eventHandler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes a SubActionRemoved handler by the shared search-and-unadvise steps,
        /// releasing the connection point when the list had just this one helper.
        /// </summary>
        public void remove_SubActionRemoved(IFnActionEvents_SubActionRemovedEventHandler eventHandler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int helperCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < helperCount; i++)
                    {
                        var eventSinkHelper = ((IFnActionEvents_SinkHelper)m_aEventSinkHelpers[i]);
                        if ((eventSinkHelper.m_SubActionRemovedDelegate != null && eventSinkHelper.m_SubActionRemovedDelegate.Equals(eventHandler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            // For example, a list holding one SubActionRemoved helper gives
                            // helperCount 1. After RemoveAt and Unadvise the connection point is
                            // released and both fields become null.
                            if (helperCount <= 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a handler to CommandAdded. Because each subscription is a separate COM
        /// connection, the COM object holds one advised sink per added handler.
        /// </summary>
        public void add_CommandAdded(IFnActionEvents_CommandAddedEventHandler eventHandler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                var sinkHelper = new IFnActionEvents_SinkHelper();
                var dwCookie = 0;
                // A failed Advise throws before the cookie and delegate are stored, so no helper
                // without a cookie is ever kept.
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_CommandAddedDelegate = eventHandler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes a CommandAdded handler. The search runs in add order, so with duplicate
        /// subscriptions the oldest one is removed first.
        /// </summary>
        public void remove_CommandAdded(IFnActionEvents_CommandAddedEventHandler eventHandler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int helperCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < helperCount; i++)
                    {
                        var eventSinkHelper = ((IFnActionEvents_SinkHelper)m_aEventSinkHelpers[i]);
                        if ((eventSinkHelper.m_CommandAddedDelegate != null && eventSinkHelper.m_CommandAddedDelegate.Equals(eventHandler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            // Unadvise ends this helper's connection only. Other helpers on the
                            // same connection point keep their own cookies and stay advised.
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            if (helperCount <= 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a handler to CommandRemoved, calling Init first when no connection point is
        /// currently held.
        /// </summary>
        public void add_CommandRemoved(IFnActionEvents_CommandRemovedEventHandler eventHandler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                var sinkHelper = new IFnActionEvents_SinkHelper();
                var dwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                // The delegate is stored after the cookie. Both assignments finish before the
                // helper is appended to the list under the monitor.
                sinkHelper.m_CommandRemovedDelegate = eventHandler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes a CommandRemoved handler. It does nothing when no helper's CommandRemoved
        /// delegate equals the argument.
        /// </summary>
        public void remove_CommandRemoved(IFnActionEvents_CommandRemovedEventHandler eventHandler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int helperCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < helperCount; i++)
                    {
                        var eventSinkHelper = ((IFnActionEvents_SinkHelper)m_aEventSinkHelpers[i]);
                        if ((eventSinkHelper.m_CommandRemovedDelegate != null && eventSinkHelper.m_CommandRemovedDelegate.Equals(eventHandler)))
                        {
                            // RemoveAt shifts later entries down one index. The break right after
                            // this block means the loop never reads past the removed slot.
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            if (helperCount <= 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a handler to EnabledChanged. It takes the same lock as the other methods
        /// because Init and Advise both change shared fields.
        /// </summary>
        public void add_EnabledChanged(IFnActionEvents_EnabledChangedEventHandler eventHandler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                var sinkHelper = new IFnActionEvents_SinkHelper();
                var dwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                // Sets only the EnabledChanged delegate, so remove_EnabledChanged is the only
                // remove method that can match this helper.
                sinkHelper.m_EnabledChangedDelegate = eventHandler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes an EnabledChanged handler. The size before removal decides whether the
        /// connection point is released, so removing from a longer list leaves it in place.
        /// </summary>
        public void remove_EnabledChanged(IFnActionEvents_EnabledChangedEventHandler eventHandler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int helperCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < helperCount; i++)
                    {
                        var eventSinkHelper = ((IFnActionEvents_SinkHelper)m_aEventSinkHelpers[i]);
                        if ((eventSinkHelper.m_EnabledChangedDelegate != null && eventSinkHelper.m_EnabledChangedDelegate.Equals(eventHandler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            if (helperCount <= 1)
                            {
                                // After this release, m_ConnectionPoint is null again, which makes
                                // the next add of any event run Init.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a handler to StatusChanged by the shared add sequence, with one new sink and
        /// one new cookie per call.
        /// </summary>
        public void add_StatusChanged(IFnActionEvents_StatusChangedEventHandler eventHandler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                var sinkHelper = new IFnActionEvents_SinkHelper();
                var dwCookie = 0;
                // If the connection point already existed, no Init runs and the new sink joins the
                // sinks already advised on it.
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_StatusChangedDelegate = eventHandler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes a StatusChanged handler. Handlers for other events stay subscribed even
        /// when their helpers come earlier in the list.
        /// </summary>
        public void remove_StatusChanged(IFnActionEvents_StatusChangedEventHandler eventHandler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int helperCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < helperCount; i++)
                    {
                        var eventSinkHelper = ((IFnActionEvents_SinkHelper)m_aEventSinkHelpers[i]);
                        // Only helpers whose StatusChanged field is set and equal to the argument
                        // qualify. The first such helper ends the search.
                        if ((eventSinkHelper.m_StatusChangedDelegate != null && eventSinkHelper.m_StatusChangedDelegate.Equals(eventHandler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            if (helperCount <= 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a handler to BeforeExecuteFirst. Lazy Init means the container is not queried
        /// for its connection point until some handler is actually added.
        /// </summary>
        public void add_BeforeExecuteFirst(IFnActionEvents_BeforeExecuteFirstEventHandler eventHandler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                var sinkHelper = new IFnActionEvents_SinkHelper();
                var dwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                // The delegate goes on the helper that is advised as the sink, and the helper is
                // also what remove_BeforeExecuteFirst later searches.
                sinkHelper.m_BeforeExecuteFirstDelegate = eventHandler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes a BeforeExecuteFirst handler, with no effect when the handler is unknown or
        /// the list is null.
        /// </summary>
        public void remove_BeforeExecuteFirst(IFnActionEvents_BeforeExecuteFirstEventHandler eventHandler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int helperCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < helperCount; i++)
                    {
                        var eventSinkHelper = ((IFnActionEvents_SinkHelper)m_aEventSinkHelpers[i]);
                        if ((eventSinkHelper.m_BeforeExecuteFirstDelegate != null && eventSinkHelper.m_BeforeExecuteFirstDelegate.Equals(eventHandler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            // For example, three helpers of mixed events give helperCount 3 here.
                            // The list keeps two entries and the connection point stays advised.
                            if (helperCount <= 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a handler to AfterExecuteFirst using the same lock, lazy Init, Advise and
        /// append as the other add methods.
        /// </summary>
        public void add_AfterExecuteFirst(IFnActionEvents_AfterExecuteFirstEventHandler eventHandler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                var sinkHelper = new IFnActionEvents_SinkHelper();
                var dwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                // Stores the AfterExecuteFirst delegate. The cookie on the line before is what
                // links this helper to its COM connection.
                sinkHelper.m_AfterExecuteFirstDelegate = eventHandler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes an AfterExecuteFirst handler, removing and unadvising at most the first
        /// equal subscription.
        /// </summary>
        public void remove_AfterExecuteFirst(IFnActionEvents_AfterExecuteFirstEventHandler eventHandler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int helperCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < helperCount; i++)
                    {
                        var eventSinkHelper = ((IFnActionEvents_SinkHelper)m_aEventSinkHelpers[i]);
                        if ((eventSinkHelper.m_AfterExecuteFirstDelegate != null && eventSinkHelper.m_AfterExecuteFirstDelegate.Equals(eventHandler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            if (helperCount <= 1)
                            {
                                // The release happens only when this helper was the last one in
                                // the list, whatever event it was for.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a handler to BeforeExecuteFinal. Each call adds its own advised sink rather
        /// than combining delegates on a shared one.
        /// </summary>
        public void add_BeforeExecuteFinal(IFnActionEvents_BeforeExecuteFinalEventHandler eventHandler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                var sinkHelper = new IFnActionEvents_SinkHelper();
                var dwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                // Only the BeforeExecuteFinal field is written here. The helper is then found
                // again by that field alone.
                sinkHelper.m_BeforeExecuteFinalDelegate = eventHandler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes a BeforeExecuteFinal handler. The cookie saved at add time is passed back
        /// to Unadvise for the matching helper.
        /// </summary>
        public void remove_BeforeExecuteFinal(IFnActionEvents_BeforeExecuteFinalEventHandler eventHandler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int helperCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < helperCount; i++)
                    {
                        var eventSinkHelper = ((IFnActionEvents_SinkHelper)m_aEventSinkHelpers[i]);
                        if ((eventSinkHelper.m_BeforeExecuteFinalDelegate != null && eventSinkHelper.m_BeforeExecuteFinalDelegate.Equals(eventHandler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            if (helperCount <= 1)
                            {
                                // After this line both fields are null, which tells the next add
                                // to resolve the connection point again.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a handler to AfterExecuteFinal, initializing the connection point and list
        /// first if neither is held.
        /// </summary>
        public void add_AfterExecuteFinal(IFnActionEvents_AfterExecuteFinalEventHandler eventHandler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                var sinkHelper = new IFnActionEvents_SinkHelper();
                var dwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                // The AfterExecuteFinal delegate is set on the same helper whose cookie was just
                // stored, before the helper enters the list.
                sinkHelper.m_AfterExecuteFinalDelegate = eventHandler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes an AfterExecuteFinal handler by the shared pattern: find the first equal
        /// delegate, remove it, unadvise it, and release the connection point if the list is now
        /// empty.
        /// </summary>
        public void remove_AfterExecuteFinal(IFnActionEvents_AfterExecuteFinalEventHandler eventHandler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int helperCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < helperCount; i++)
                    {
                        var eventSinkHelper = ((IFnActionEvents_SinkHelper)m_aEventSinkHelpers[i]);
                        if ((eventSinkHelper.m_AfterExecuteFinalDelegate != null && eventSinkHelper.m_AfterExecuteFinalDelegate.Equals(eventHandler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            if (helperCount <= 1)
                            {
                                // For example, when only this helper remained, helperCount is 1,
                                // so the connection point is released and the list is dropped.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a handler to BeginChanges. The monitor is exited in finally, so a failing
        /// Init or Advise still frees the lock for other callers.
        /// </summary>
        public void add_BeginChanges(IFnActionEvents_BeginChangesEventHandler eventHandler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                var sinkHelper = new IFnActionEvents_SinkHelper();
                var dwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                // Marks the helper as a BeginChanges subscription for the matching remove method.
                sinkHelper.m_BeginChangesDelegate = eventHandler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes a BeginChanges handler. A second call with the same handler removes the
        /// next equal subscription, if one exists.
        /// </summary>
        public void remove_BeginChanges(IFnActionEvents_BeginChangesEventHandler eventHandler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int helperCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < helperCount; i++)
                    {
                        var eventSinkHelper = ((IFnActionEvents_SinkHelper)m_aEventSinkHelpers[i]);
                        if ((eventSinkHelper.m_BeginChangesDelegate != null && eventSinkHelper.m_BeginChangesDelegate.Equals(eventHandler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            // The comparison uses the count taken before RemoveAt, so 1 here means
                            // no helper of any event remains.
                            if (helperCount <= 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a handler to EndChanges. Like every add, it appends exactly one helper when
        /// Advise succeeds.
        /// </summary>
        public void add_EndChanges(IFnActionEvents_EndChangesEventHandler eventHandler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                var sinkHelper = new IFnActionEvents_SinkHelper();
                var dwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                // The EndChanges delegate is the only delegate set by this add on the new helper.
                sinkHelper.m_EndChangesDelegate = eventHandler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes an EndChanges handler. When the list is null, nothing is done and no COM
        /// call is made.
        /// </summary>
        public void remove_EndChanges(IFnActionEvents_EndChangesEventHandler eventHandler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int helperCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < helperCount; i++)
                    {
                        var eventSinkHelper = ((IFnActionEvents_SinkHelper)m_aEventSinkHelpers[i]);
                        if ((eventSinkHelper.m_EndChangesDelegate != null && eventSinkHelper.m_EndChangesDelegate.Equals(eventHandler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            if (helperCount <= 1)
                            {
                                // Releasing here pairs with the FindConnectionPoint in Init that
                                // produced this connection point.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a handler to TargetVersionChanged by the same lock, lazy Init, Advise, store
        /// and append steps.
        /// </summary>
        public void add_TargetVersionChanged(IFnActionEvents_TargetVersionChangedEventHandler eventHandler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                var sinkHelper = new IFnActionEvents_SinkHelper();
                var dwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                // Sets the TargetVersionChanged delegate, which remove_TargetVersionChanged later
                // compares with Equals.
                sinkHelper.m_TargetVersionChangedDelegate = eventHandler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes a TargetVersionChanged handler. It removes at most one helper and releases
        /// the connection point only if that helper was the last.
        /// </summary>
        public void remove_TargetVersionChanged(IFnActionEvents_TargetVersionChangedEventHandler eventHandler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int helperCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < helperCount; i++)
                    {
                        var eventSinkHelper = ((IFnActionEvents_SinkHelper)m_aEventSinkHelpers[i]);
                        if ((eventSinkHelper.m_TargetVersionChangedDelegate != null && eventSinkHelper.m_TargetVersionChangedDelegate.Equals(eventHandler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
                            if (helperCount <= 1)
                            {
                                // This is the last of the identical release blocks. Each one ends
                                // with both fields null so that Init runs again on the next add.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Takes the COM object whose events are bridged. Only the container is stored here, and
        /// the connection point is not looked up until the first add.
        /// </summary>
        public IFnActionEvents_EventProvider(Object pUnk)
        {
            // Casting a COM object to IConnectionPointContainer queries it for that interface, and
            // the cast throws InvalidCastException if the object does not support it.
            m_ConnectionPointContainer = (IConnectionPointContainer)pUnk;
        }

        /// <summary>
        /// Looks up an instance Finalize method on the runtime type by reflection and invokes it
        /// directly. GC.SuppressFinalize then keeps the garbage collector from running finalization
        /// for this object again.
        /// </summary>
        public void Dispose()
        {
            GetType().GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            GC.SuppressFinalize(this);
        }
    }
}
