#pragma warning disable 1591

namespace IDMObjects
{

    /// <summary>
    /// FHidden hides the type in a generated type library, and ClassInterfaceType.None stops an
    /// automatic class interface from being produced, so COM callers reach this sink only through
    /// IFnDocumentWizardEvents.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class IFnDocumentWizardEvents_SinkHelper : IFnDocumentWizardEvents
    {
        
        /// <summary>
        /// Within this file the cookie is only set to zero by the constructor; because the field is
        /// public, any other value has to be written by whatever code holds the sink.
        /// </summary>
        public System.Int32 m_dwCookie;

        /// <summary>
        /// A null field means no listener for that event. Delegates are multicast, so several
        /// handlers can share one field through += or Delegate.Combine, and they run in the order
        /// they were added.
        /// </summary>
        public IFnDocumentWizardEvents_BeforePropertiesChangeEventHandler m_BeforePropertiesChangeDelegate;

        public IFnDocumentWizardEvents_AfterPropertiesChangeEventHandler m_AfterPropertiesChangeDelegate;

        public IFnDocumentWizardEvents_BeforeSecurityChangeEventHandler m_BeforeSecurityChangeDelegate;

        public IFnDocumentWizardEvents_AfterSecurityChangeEventHandler m_AfterSecurityChangeDelegate;

        public IFnDocumentWizardEvents_RootActionAvailableEventHandler m_RootActionAvailableDelegate;

        public IFnDocumentWizardEvents_WizardFinishEventHandler m_WizardFinishDelegate;

        public IFnDocumentWizardEvents_WizardCancelEventHandler m_WizardCancelDelegate;

        public IFnDocumentWizardEvents_BeforePublishSaveEventHandler m_BeforePublishSaveDelegate;

        public IFnDocumentWizardEvents_AfterPublishSaveEventHandler m_AfterPublishSaveDelegate;

        public IFnDocumentWizardEvents_DocClassChangeEventHandler m_DocClassChangeDelegate;

        /// <summary>
        /// The caller's ref flag goes to a delegate that takes it as out, so the handler must
        /// assign it and that value replaces the incoming one. For example, if true arrives and the
        /// handler writes false, the caller sees false. With several combined handlers, the last
        /// one to run decides. With no handler, c comes back as it was passed.
        /// </summary>
        public void BeforePropertiesChange(object a, object b, ref bool c)
        {
                if ((this.m_BeforePropertiesChangeDelegate != null))
                {
                    this.m_BeforePropertiesChangeDelegate(a, b, out c);
                    return;
                }
        }
        
        /// <summary>
        /// Forwards the one argument, or drops the notification when no handler is attached.
        /// </summary>
        public void AfterPropertiesChange(object a)
        {
                if ((this.m_AfterPropertiesChangeDelegate != null))
                {
                    this.m_AfterPropertiesChangeDelegate(a);
                    return;
                }
        }
        
        /// <summary>
        /// Uses the same ref-to-out hand-off as BeforePropertiesChange: the handler's assignment is
        /// what travels back through c, and with no handler c is left as received.
        /// </summary>
        public void BeforeSecurityChange(object a, object b, ref bool c)
        {
                if ((this.m_BeforeSecurityChangeDelegate != null))
                {
                    this.m_BeforeSecurityChangeDelegate(a, b, out c);
                    return;
                }
        }
        
        public void AfterSecurityChange(object a)
        {
                if ((this.m_AfterSecurityChangeDelegate != null))
                {
                    this.m_AfterSecurityChangeDelegate(a);
                    return;
                }
        }
        
        /// <summary>
        /// Like every method here, this one returns nothing to the event source, so a handler can
        /// only observe the callback, not alter its outcome.
        /// </summary>
        public void RootActionAvailable(object a)
        {
                if ((this.m_RootActionAvailableDelegate != null))
                {
                    this.m_RootActionAvailableDelegate(a);
                    return;
                }
        }
        
        public void WizardFinish(object a)
        {
                if ((this.m_WizardFinishDelegate != null))
                {
                    this.m_WizardFinishDelegate(a);
                    return;
                }
        }
        
        /// <summary>
        /// This is the only callback in this interface with no arguments, so a handler gets no
        /// object from the call and must rely on context it captured itself.
        /// </summary>
        public void WizardCancel()
        {
                if ((this.m_WizardCancelDelegate != null))
                {
                    this.m_WizardCancelDelegate();
                    return;
                }
        }
        
        /// <summary>
        /// Before and after publish-save are forwarded independently; nothing here checks that one
        /// follows the other.
        /// </summary>
        public void BeforePublishSave(object a)
        {
                if ((this.m_BeforePublishSaveDelegate != null))
                {
                    this.m_BeforePublishSaveDelegate(a);
                    return;
                }
        }
        
        public void AfterPublishSave(object a)
        {
                if ((this.m_AfterPublishSaveDelegate != null))
                {
                    this.m_AfterPublishSaveDelegate(a);
                    return;
                }
        }
        
        public void DocClassChange(object a)
        {
                if ((this.m_DocClassChangeDelegate != null))
                {
                    this.m_DocClassChangeDelegate(a);
                    return;
                }
        }
        
        /// <summary>
        /// Every delegate starts null and the cookie starts at zero, so a fresh sink ignores all
        /// callbacks until fields are assigned. These explicit assignments match the values the
        /// runtime would give the fields by default.
        /// </summary>
        internal IFnDocumentWizardEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_BeforePropertiesChangeDelegate = null;
            this.m_AfterPropertiesChangeDelegate = null;
            this.m_BeforeSecurityChangeDelegate = null;
            this.m_AfterSecurityChangeDelegate = null;
            this.m_RootActionAvailableDelegate = null;
            this.m_WizardFinishDelegate = null;
            this.m_WizardCancelDelegate = null;
            this.m_BeforePublishSaveDelegate = null;
            this.m_AfterPublishSaveDelegate = null;
            this.m_DocClassChangeDelegate = null;
        }
    }

    /// <summary>
    /// These are the same attributes as the wizard sink, so COM callers see this class only through
    /// IFnActionEvents.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class IFnActionEvents_SinkHelper : IFnActionEvents
    {
        
        /// <summary>
        /// This cookie plays the same role as in the wizard sink: it starts at zero here and any
        /// later value comes from outside this class.
        /// </summary>
        public System.Int32 m_dwCookie;

        /// <summary>
        /// There are seventeen delegate fields, one for each method below; each may be null, a
        /// single handler or a combined multicast chain.
        /// </summary>
        public IFnActionEvents_TargetObjectPropChangedEventHandler m_TargetObjectPropChangedDelegate;

        public IFnActionEvents_TargetObjectChangedEventHandler m_TargetObjectChangedDelegate;

        public IFnActionEvents_TargetFilePathChangedEventHandler m_TargetFilePathChangedDelegate;

        public IFnActionEvents_SelectedCommandChangedEventHandler m_SelectedCommandChangedDelegate;

        public IFnActionEvents_SubActionAddedEventHandler m_SubActionAddedDelegate;

        public IFnActionEvents_SubActionRemovedEventHandler m_SubActionRemovedDelegate;

        public IFnActionEvents_CommandAddedEventHandler m_CommandAddedDelegate;

        public IFnActionEvents_CommandRemovedEventHandler m_CommandRemovedDelegate;

        public IFnActionEvents_EnabledChangedEventHandler m_EnabledChangedDelegate;

        public IFnActionEvents_StatusChangedEventHandler m_StatusChangedDelegate;

        public IFnActionEvents_BeforeExecuteFirstEventHandler m_BeforeExecuteFirstDelegate;

        public IFnActionEvents_AfterExecuteFirstEventHandler m_AfterExecuteFirstDelegate;

        public IFnActionEvents_BeforeExecuteFinalEventHandler m_BeforeExecuteFinalDelegate;

        public IFnActionEvents_AfterExecuteFinalEventHandler m_AfterExecuteFinalDelegate;

        public IFnActionEvents_BeginChangesEventHandler m_BeginChangesDelegate;

        public IFnActionEvents_EndChangesEventHandler m_EndChangesDelegate;

        public IFnActionEvents_TargetVersionChangedEventHandler m_TargetVersionChangedDelegate;

        /// <summary>
        /// All five arguments, including the idmActionPropIdEnum value, pass straight through. No
        /// ref or out parameter exists, so a handler cannot send a result back to the caller.
        /// </summary>
        public void TargetObjectPropChanged(object a, object b, bool c, object d, idmActionPropIdEnum e)
        {
                if ((this.m_TargetObjectPropChangedDelegate != null))
                {
                    this.m_TargetObjectPropChangedDelegate(a, b, c, d, e);
                    return;
                }
        }
        
        public void TargetObjectChanged(object a, object b)
        {
                if ((this.m_TargetObjectChangedDelegate != null))
                {
                    this.m_TargetObjectChangedDelegate(a, b);
                    return;
                }
        }
        
        /// <summary>
        /// The path string is forwarded untouched, including null or empty values; no validation
        /// happens at this layer.
        /// </summary>
        public void TargetFilePathChanged(object a, string b)
        {
                if ((this.m_TargetFilePathChangedDelegate != null))
                {
                    this.m_TargetFilePathChangedDelegate(a, b);
                    return;
                }
        }
        
        public void SelectedCommandChanged(object a, object b)
        {
                if ((this.m_SelectedCommandChangedDelegate != null))
                {
                    this.m_SelectedCommandChangedDelegate(a, b);
                    return;
                }
        }
        
        /// <summary>
        /// The int argument is passed on exactly as received; no range or sign check is made here,
        /// so the handler sees whatever value the source supplied.
        /// </summary>
        public void SubActionAdded(object a, int b, object c)
        {
                if ((this.m_SubActionAddedDelegate != null))
                {
                    this.m_SubActionAddedDelegate(a, b, c);
                    return;
                }
        }
        
        public void SubActionRemoved(object a, int b, object c)
        {
                if ((this.m_SubActionRemovedDelegate != null))
                {
                    this.m_SubActionRemovedDelegate(a, b, c);
                    return;
                }
        }
        
        /// <summary>
        /// Command additions and removals follow the same three-argument shape as the sub-action
        /// pair above and are forwarded the same way.
        /// </summary>
        public void CommandAdded(object a, int b, object c)
        {
                if ((this.m_CommandAddedDelegate != null))
                {
                    this.m_CommandAddedDelegate(a, b, c);
                    return;
                }
        }
        
        public void CommandRemoved(object a, int b, object c)
        {
                if ((this.m_CommandRemovedDelegate != null))
                {
                    this.m_CommandRemovedDelegate(a, b, c);
                    return;
                }
        }
        
        /// <summary>
        /// The new enabled flag arrives by value; the handler's return value, if any, is not used.
        /// </summary>
        public void EnabledChanged(object a, bool b)
        {
                if ((this.m_EnabledChangedDelegate != null))
                {
                    this.m_EnabledChangedDelegate(a, b);
                    return;
                }
        }
        
        /// <summary>
        /// The idmExecuteStatus value is forwarded without being interpreted or filtered.
        /// </summary>
        public void StatusChanged(object a, idmExecuteStatus b)
        {
                if ((this.m_StatusChangedDelegate != null))
                {
                    this.m_StatusChangedDelegate(a, b);
                    return;
                }
        }
        
        /// <summary>
        /// The four execute callbacks are separate pass-throughs with separate fields; attaching
        /// one does not attach the others.
        /// </summary>
        public void BeforeExecuteFirst(object a)
        {
                if ((this.m_BeforeExecuteFirstDelegate != null))
                {
                    this.m_BeforeExecuteFirstDelegate(a);
                    return;
                }
        }
        
        public void AfterExecuteFirst(object a)
        {
                if ((this.m_AfterExecuteFirstDelegate != null))
                {
                    this.m_AfterExecuteFirstDelegate(a);
                    return;
                }
        }
        
        public void BeforeExecuteFinal(object a)
        {
                if ((this.m_BeforeExecuteFinalDelegate != null))
                {
                    this.m_BeforeExecuteFinalDelegate(a);
                    return;
                }
        }
        
        public void AfterExecuteFinal(object a)
        {
                if ((this.m_AfterExecuteFinalDelegate != null))
                {
                    this.m_AfterExecuteFinalDelegate(a);
                    return;
                }
        }
        
        /// <summary>
        /// Nothing here tracks whether a BeginChanges call is later matched by EndChanges; the
        /// idmActionChangeEnum value is forwarded and no state is kept between calls.
        /// </summary>
        public void BeginChanges(object a, idmActionChangeEnum b)
        {
                if ((this.m_BeginChangesDelegate != null))
                {
                    this.m_BeginChangesDelegate(a, b);
                    return;
                }
        }
        
        public void EndChanges(object a)
        {
                if ((this.m_EndChangesDelegate != null))
                {
                    this.m_EndChangesDelegate(a);
                    return;
                }
        }
        
        /// <summary>
        /// Both arguments go through unchanged; with no handler attached, the version change is
        /// ignored.
        /// </summary>
        public void TargetVersionChanged(object a, object b)
        {
                if ((this.m_TargetVersionChangedDelegate != null))
                {
                    this.m_TargetVersionChangedDelegate(a, b);
                    return;
                }
        }
        
        /// <summary>
        /// As with the wizard sink, all seventeen delegates start null and the cookie starts at
        /// zero. Until code in this assembly fills the fields, every IFnActionEvents callback
        /// returns at once without effect.
        /// </summary>
        internal IFnActionEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_TargetObjectPropChangedDelegate = null;
            this.m_TargetObjectChangedDelegate = null;
            this.m_TargetFilePathChangedDelegate = null;
            this.m_SelectedCommandChangedDelegate = null;
            this.m_SubActionAddedDelegate = null;
            this.m_SubActionRemovedDelegate = null;
            this.m_CommandAddedDelegate = null;
            this.m_CommandRemovedDelegate = null;
            this.m_EnabledChangedDelegate = null;
            this.m_StatusChangedDelegate = null;
            this.m_BeforeExecuteFirstDelegate = null;
            this.m_AfterExecuteFirstDelegate = null;
            this.m_BeforeExecuteFinalDelegate = null;
            this.m_AfterExecuteFinalDelegate = null;
            this.m_BeginChangesDelegate = null;
            this.m_EndChangesDelegate = null;
            this.m_TargetVersionChangedDelegate = null;
        }
    }
}
#pragma warning restore 1591
