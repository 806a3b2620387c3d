/*
 * Connects .NET event handlers to a COM object's outgoing event interface through the standard
 * connection-point protocol. The constructor keeps the container, and the first add_ call runs
 * Init, which looks up one connection point and creates a shared list of sink helpers. Each add_
 * call creates a new helper, registers it with Advise, and stores the returned cookie and the
 * handler in it. Each remove_ call finds a matching helper, calls Unadvise with its cookie, and
 * releases the connection point once the list becomes empty. All add_ and remove_ calls lock on
 * the provider, so they share this state one at a time.
 */
namespace qualaRio
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;

    internal sealed partial class __XMLSAXParser_EventProvider : __XMLSAXParser_Event, IDisposable
    {
        /// <summary>
        /// The connection point found by Init. It is null before the first add_ call and again
        /// after the last helper is removed; in both cases m_aEventSinkHelpers is null too.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint = null;
        /// <summary>
        /// Set once by the constructor and never cleared. Init needs it each time the connection
        /// point has to be found again.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer = null;
        /// <summary>
        /// One list for the helpers of every event type, so its count covers all subscriptions
        /// together. Each entry holds one Advise cookie and has the delegate field set only for the
        /// event it was added for.
        /// </summary>
        private ArrayList m_aEventSinkHelpers = null;

        /// <summary>
        /// Subscribes a handler to the CommentTag event. Calling it twice with the same handler
        /// creates two helpers and two Advise registrations, so the handler must be removed twice
        /// as well.
        /// </summary>
        public void add_CommentTag(__XMLSAXParser_CommentTagEventHandler handler)
        {
            lock (this)
            {
                // The connection point is found lazily. It is found again after a full teardown,
                // so a later subscription works with a fresh list.
                if (m_ConnectionPoint == null)
                {
                    this.Init();
                }
                __XMLSAXParser_SinkHelper sinkHelper = new __XMLSAXParser_SinkHelper();
                int pdwCookie = 0;
                // Registers the helper as a sink on the COM side. If this call throws, the helper
                // never reaches the list. Init's connection point and empty list are kept, so a
                // later add_ skips Init.
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                // The cookie is the only key that Unadvise accepts later, so it must be stored
                // before the helper can be found by a remove_ call.
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_CommentTagDelegate = handler;
                // The helper is added last, after it is fully set up. Any remove_ call that finds
                // it therefore has a valid cookie and delegate.
                m_aEventSinkHelpers.Add(sinkHelper);
            }
        }

        /// <summary>
        /// Same sequence as add_CommentTag, but it sets the DocTypeTag field. A null handler is
        /// stored as is, and the remove_ methods skip null fields, so such a helper stays
        /// registered until the provider is torn down.
        /// </summary>
        public void add_DocTypeTag(__XMLSAXParser_DocTypeTagEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    this.Init();
                }
                __XMLSAXParser_SinkHelper sinkHelper = new __XMLSAXParser_SinkHelper();
                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_DocTypeTagDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
        }

        /// <summary>
        /// Subscribes to DocumentEnd. The helper is registered with Advise under its own cookie,
        /// separate from any other helpers that exist.
        /// </summary>
        public void add_DocumentEnd(__XMLSAXParser_DocumentEndEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    this.Init();
                }
                __XMLSAXParser_SinkHelper sinkHelper = new __XMLSAXParser_SinkHelper();
                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_DocumentEndDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
        }

        /// <summary>
        /// Subscribes to DocumentStart. If this is the first subscription of any kind, it triggers
        /// Init. Any other event type's add_ can trigger it just as well.
        /// </summary>
        public void add_DocumentStart(__XMLSAXParser_DocumentStartEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    this.Init();
                }
                __XMLSAXParser_SinkHelper sinkHelper = new __XMLSAXParser_SinkHelper();
                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_DocumentStartDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
        }

        /// <summary>
        /// Subscribes to DTDAttlistTag. Its helper counts toward the shared list, which keeps the
        /// connection point alive for all other event types too.
        /// </summary>
        public void add_DTDAttlistTag(__XMLSAXParser_DTDAttlistTagEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    this.Init();
                }
                __XMLSAXParser_SinkHelper sinkHelper = new __XMLSAXParser_SinkHelper();
                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_DTDAttlistTagDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
        }

        /// <summary>
        /// Subscribes to DTDElementTag with a new helper and cookie. No check is made for an
        /// existing subscription of the same handler.
        /// </summary>
        public void add_DTDElementTag(__XMLSAXParser_DTDElementTagEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    this.Init();
                }
                __XMLSAXParser_SinkHelper sinkHelper = new __XMLSAXParser_SinkHelper();
                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_DTDElementTagDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
        }

        /// <summary>
        /// Subscribes to EmptyTag. The lock covers the Init check and the Advise call, so two
        /// threads cannot both run Init for this provider.
        /// </summary>
        public void add_EmptyTag(__XMLSAXParser_EmptyTagEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    this.Init();
                }
                __XMLSAXParser_SinkHelper sinkHelper = new __XMLSAXParser_SinkHelper();
                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_EmptyTagDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
        }

        /// <summary>
        /// Subscribes to EndTag. The only field set on the helper is the EndTag delegate, so only
        /// remove_EndTag can later match and unregister it.
        /// </summary>
        public void add_EndTag(__XMLSAXParser_EndTagEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    this.Init();
                }
                __XMLSAXParser_SinkHelper sinkHelper = new __XMLSAXParser_SinkHelper();
                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_EndTagDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
        }

        /// <summary>
        /// Subscribes to NamespaceDefinition. Its cookie is kept in the helper until
        /// remove_NamespaceDefinition passes it to Unadvise.
        /// </summary>
        public void add_NamespaceDefinition(__XMLSAXParser_NamespaceDefinitionEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    this.Init();
                }
                __XMLSAXParser_SinkHelper sinkHelper = new __XMLSAXParser_SinkHelper();
                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_NamespaceDefinitionDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
        }

        /// <summary>
        /// Subscribes to OtherTag, following the same lazy-init, Advise, then store order as the
        /// other add_ methods.
        /// </summary>
        public void add_OtherTag(__XMLSAXParser_OtherTagEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    this.Init();
                }
                __XMLSAXParser_SinkHelper sinkHelper = new __XMLSAXParser_SinkHelper();
                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_OtherTagDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
        }

        /// <summary>
        /// Subscribes to StartTag. The helper is added to the end of the list, so a removal search
        /// finds older StartTag subscriptions of an equal handler first.
        /// </summary>
        public void add_StartTag(__XMLSAXParser_StartTagEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    this.Init();
                }
                __XMLSAXParser_SinkHelper sinkHelper = new __XMLSAXParser_SinkHelper();
                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_StartTagDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
        }

        /// <summary>
        /// Subscribes to Value. It is the same pattern as the others, and any added helper keeps
        /// the list non-empty until it is removed.
        /// </summary>
        public void add_Value(__XMLSAXParser_ValueEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    this.Init();
                }
                __XMLSAXParser_SinkHelper sinkHelper = new __XMLSAXParser_SinkHelper();
                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_ValueDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
        }

        /// <summary>
        /// Runs Finalize, then tells the garbage collector not to call the finalizer again for this
        /// object.
        /// </summary>
        public void Dispose()
        {
            this.Finalize();
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Finds the event connection point on the container and starts an empty helper list. It
        /// relies on the constructor having set m_ConnectionPointContainer. If that value is null,
        /// this throws NullReferenceException.
        /// </summary>
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint ppCP = null;
            // The interface ID of the outgoing event interface, built from a fixed 16-byte table.
            Guid iid = new Guid(new byte[] { 8, 0x48, 0xd7, 0x29, 6, 4, 0xf4, 0x49, 140, 0xa8, 90, 0x9b, 0x53, 0xa7, 0x7e, 0x8e });
            // The COM interop layer turns a failed lookup into an exception. In that case, neither
            // field below is assigned and both stay null.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref iid, out ppCP);
            this.m_ConnectionPoint = ppCP;
            // A new list replaces any previous one. Init only runs while the connection point is
            // null, which is when this list is null too.
            this.m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Keeps the event source for later lookup. No connection is made until the first add_
        /// call.
        /// </summary>
        public __XMLSAXParser_EventProvider(object pContainer)
        {
            // The cast throws InvalidCastException if the object does not implement
            // IConnectionPointContainer. A null argument passes the cast and only fails later, in
            // Init.
            this.m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer) pContainer;
        }

        /// <summary>
        /// Unsubscribes one CommentTag registration. Delegate equality compares target and method,
        /// so a newly built delegate for the same method and object matches. An unknown handler, or
        /// a call made before any add_, does nothing.
        /// </summary>
        public void remove_CommentTag(__XMLSAXParser_CommentTagEventHandler handler)
        {
            lock (this)
            {
                // A null list means there are no subscriptions, either none yet or all removed, so
                // there is nothing to unadvise.
                if (this.m_aEventSinkHelpers != null)
                {
                    // The count is taken before any removal. A value of 1 therefore means this
                    // helper is the last one left in the list.
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        __XMLSAXParser_SinkHelper sinkHelper = (__XMLSAXParser_SinkHelper) this.m_aEventSinkHelpers[i];
                        // Helpers for other event types have a null CommentTag field and are
                        // skipped. Only the first matching helper is removed.
                        if ((sinkHelper.m_CommentTagDelegate != null) && sinkHelper.m_CommentTagDelegate.Equals(handler))
                        {
                            // It is removed from the list before Unadvise. If Unadvise throws, the
                            // helper is already gone from the list and the connection point is
                            // kept.
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Example: with two helpers, count is 2, so one helper is removed and
                            // the connection stays. Removing the last helper then sees count 1 and
                            // releases the connection point, and the next add_ runs Init again.
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            // It returns right after the removal, so the index shift caused by
                            // RemoveAt never affects the loop.
                            return;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Same search and teardown as remove_CommentTag, matching on the DocTypeTag field. Helpers
        /// added with a null handler are never matched.
        /// </summary>
        public void remove_DocTypeTag(__XMLSAXParser_DocTypeTagEventHandler handler)
        {
            lock (this)
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        __XMLSAXParser_SinkHelper sinkHelper = (__XMLSAXParser_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((sinkHelper.m_DocTypeTagDelegate != null) && sinkHelper.m_DocTypeTagDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            return;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Removes the first DocumentEnd helper whose delegate equals the handler. If duplicates
        /// were added, the rest stay registered.
        /// </summary>
        public void remove_DocumentEnd(__XMLSAXParser_DocumentEndEventHandler handler)
        {
            lock (this)
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        __XMLSAXParser_SinkHelper sinkHelper = (__XMLSAXParser_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((sinkHelper.m_DocumentEndDelegate != null) && sinkHelper.m_DocumentEndDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            return;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Removes one DocumentStart registration. The connection point is released only when no
        /// helper of any event type remains.
        /// </summary>
        public void remove_DocumentStart(__XMLSAXParser_DocumentStartEventHandler handler)
        {
            lock (this)
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        __XMLSAXParser_SinkHelper sinkHelper = (__XMLSAXParser_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((sinkHelper.m_DocumentStartDelegate != null) && sinkHelper.m_DocumentStartDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            return;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Unsubscribes DTDAttlistTag. Its Unadvise uses the cookie stored by add_DTDAttlistTag for
        /// that same helper.
        /// </summary>
        public void remove_DTDAttlistTag(__XMLSAXParser_DTDAttlistTagEventHandler handler)
        {
            lock (this)
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        __XMLSAXParser_SinkHelper sinkHelper = (__XMLSAXParser_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((sinkHelper.m_DTDAttlistTagDelegate != null) && sinkHelper.m_DTDAttlistTagDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            return;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Unsubscribes DTDElementTag. If the list is already null, for example after a full
        /// teardown, the call returns without effect.
        /// </summary>
        public void remove_DTDElementTag(__XMLSAXParser_DTDElementTagEventHandler handler)
        {
            lock (this)
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        __XMLSAXParser_SinkHelper sinkHelper = (__XMLSAXParser_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((sinkHelper.m_DTDElementTagDelegate != null) && sinkHelper.m_DTDElementTagDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            return;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Unsubscribes EmptyTag under the same lock as the add_ methods, so the list cannot change
        /// during the search.
        /// </summary>
        public void remove_EmptyTag(__XMLSAXParser_EmptyTagEventHandler handler)
        {
            lock (this)
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        __XMLSAXParser_SinkHelper sinkHelper = (__XMLSAXParser_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((sinkHelper.m_EmptyTagDelegate != null) && sinkHelper.m_EmptyTagDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            return;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Removes one EndTag helper. If it was the only entry in the list, the connection point is
        /// released and both fields are set back to null.
        /// </summary>
        public void remove_EndTag(__XMLSAXParser_EndTagEventHandler handler)
        {
            lock (this)
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        __XMLSAXParser_SinkHelper sinkHelper = (__XMLSAXParser_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((sinkHelper.m_EndTagDelegate != null) && sinkHelper.m_EndTagDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            return;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Unsubscribes NamespaceDefinition. Helpers for other events share the list but are
        /// skipped, because their NamespaceDefinition field is null.
        /// </summary>
        public void remove_NamespaceDefinition(__XMLSAXParser_NamespaceDefinitionEventHandler handler)
        {
            lock (this)
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        __XMLSAXParser_SinkHelper sinkHelper = (__XMLSAXParser_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((sinkHelper.m_NamespaceDefinitionDelegate != null) && sinkHelper.m_NamespaceDefinitionDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            return;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Removes one OtherTag registration, following the same order: remove from the list,
        /// Unadvise, then release the connection if the list is now empty.
        /// </summary>
        public void remove_OtherTag(__XMLSAXParser_OtherTagEventHandler handler)
        {
            lock (this)
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        __XMLSAXParser_SinkHelper sinkHelper = (__XMLSAXParser_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((sinkHelper.m_OtherTagDelegate != null) && sinkHelper.m_OtherTagDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            return;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Unsubscribes StartTag. The search starts at the front of the list, so the oldest equal
        /// subscription goes first.
        /// </summary>
        public void remove_StartTag(__XMLSAXParser_StartTagEventHandler handler)
        {
            lock (this)
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        __XMLSAXParser_SinkHelper sinkHelper = (__XMLSAXParser_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((sinkHelper.m_StartTagDelegate != null) && sinkHelper.m_StartTagDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            return;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Removes one Value registration. The count of 1 checked here covers all event types, not
        /// only Value subscriptions.
        /// </summary>
        public void remove_Value(__XMLSAXParser_ValueEventHandler handler)
        {
            lock (this)
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        __XMLSAXParser_SinkHelper sinkHelper = (__XMLSAXParser_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((sinkHelper.m_ValueDelegate != null) && sinkHelper.m_ValueDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            return;
                        }
                    }
                }
            }
        }
    }
}
