/*
 * Connects .NET delegates to the _DAddFlowEvents COM event interface by subscribing sink objects
 * on a COM connection point. The constructor only stores the container object. The first add_ call
 * runs Init, which looks up the connection point by a fixed interface identifier and starts an
 * empty sink list. Each add_ method advises one new _DAddFlowEvents_SinkHelper that holds a single
 * delegate, and records the cookie it gets back. Each remove_ method unadvises the first sink
 * whose delegate for that event equals the handler; if that sink was the last one left, it
 * releases the connection point so a later add_ starts over. All add_ and remove_ methods share
 * the connection point and sink list under a monitor held on the instance.
 */
#pragma warning disable 1591

namespace AddFlow4Lib {

    internal sealed partial class _DAddFlowEvents_EventProvider : _DAddFlowEvents_Event , System.IDisposable {
        
        /// <summary>
        /// Set only by the constructor. Init calls FindConnectionPoint on it, so it must be
        /// non-null before the first add_ call.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Holds one _DAddFlowEvents_SinkHelper per successful add_ call, across all event types,
        /// in subscription order. It is null before the first add_ and again after the last sink is
        /// removed, and every remove_ method treats that null as nothing to do.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Null means there is no live subscription. Every add_ method tests it to decide whether
        /// to run Init, and a remove_ that takes out the last sink releases it and sets it back to
        /// null.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Lazily resolves the connection point and starts a new sink list. It is reached only
        /// while m_ConnectionPoint is null, which is the constructed state and the state after the
        /// last sink has been removed. At both of those points the list is null, so replacing it
        /// discards no advised sinks.
        /// </summary>
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint tmpConnectionPoint = null;
            System.Guid tmpIID;
            // These 16 bytes feed the Guid(byte[]) constructor. That constructor reads the first
            // three groups little-endian, the layout that Guid.ToByteArray produces, so the byte
            // order here differs from the identifier's usual text form.
            byte[] tmp = new byte[16];
            tmp[0] = ((byte)(37));
            tmp[1] = ((byte)(228));
            tmp[2] = ((byte)(176));
            tmp[3] = ((byte)(131));
            tmp[4] = ((byte)(238));
            tmp[5] = ((byte)(212));
            tmp[6] = ((byte)(212));
            tmp[7] = ((byte)(17));
            tmp[8] = ((byte)(190));
            tmp[9] = ((byte)(223));
            tmp[10] = ((byte)(186));
            tmp[11] = ((byte)(183));
            tmp[12] = ((byte)(241));
            tmp[13] = ((byte)(238));
            tmp[14] = ((byte)(164));
            tmp[15] = ((byte)(85));
            tmpIID = new System.Guid(tmp);
            // Asks the container for the connection point of that interface. The result goes
            // through a local, so m_ConnectionPoint is assigned only after the call returns. If
            // the call throws, m_ConnectionPoint stays null and no list is created. The exception
            // then leaves the calling add_ method after its finally releases the monitor.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref tmpIID, out tmpConnectionPoint);
            this.m_ConnectionPoint = tmpConnectionPoint;
            // Each run of Init creates a fresh, empty list. The add_ methods append to it only
            // after Advise has succeeded.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Gives the handler its own sink and its own connection instead of combining it with
        /// earlier handlers. Adding the same handler twice creates two sinks with two cookies, and
        /// each remove_Click call takes out one of them.
        /// </summary>
        public void add_Click(_DAddFlowEvents_ClickEventHandler handler) {
            // Every add_ and remove_ method locks this same instance monitor, so Init, Advise,
            // Unadvise and list changes from different threads do not interleave. The finally
            // below releases the monitor even when Init or Advise throws.
            System.Threading.Monitor.Enter(this);
            try {
                // Only the first subscription, or the first one after all sinks were removed, pays
                // for the connection point lookup.
                if ((this.m_ConnectionPoint == null)) Init();
                // Only m_ClickDelegate is assigned on this sink. That is what lets remove_Click
                // pick Click sinks out of the shared list, which also holds sinks for every other
                // event.
                _DAddFlowEvents_SinkHelper sinkHelper = new _DAddFlowEvents_SinkHelper();
                int tmpCookie = 0;
                // Advise connects the sink and returns a cookie that identifies this one
                // connection. If Advise throws, the sink is never added to the list, so the list
                // holds only sinks that were advised.
                this.m_ConnectionPoint.Advise(sinkHelper, out tmpCookie);
                // The cookie stays on the sink because Unadvise in remove_Click needs this exact
                // value to disconnect this subscription and no other.
                sinkHelper.m_dwCookie = tmpCookie;
                sinkHelper.m_ClickDelegate = handler;
                // The list entry keeps the sink reachable from this object, and it is what the
                // remove_ methods scan.
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes the first Click sink whose delegate equals the handler, compared with
        /// Delegate.Equals. A separately created delegate with the same target and method therefore
        /// also matches. A handler that was never added, or a null handler, matches nothing, and
        /// the call returns without changes.
        /// </summary>
        public void remove_Click(_DAddFlowEvents_ClickEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                // The list is null when nothing was ever added or after the last sink was removed.
                // In that state m_ConnectionPoint is null too, so skipping the loop also avoids
                // calling Unadvise with no connection point.
                if ((this.m_aEventSinkHelpers != null)) {
                    // count is read before any removal and counts sinks of every event type, not
                    // only Click sinks. Every matching branch breaks right after RemoveAt, so the
                    // loop never reads an index that the removal has shifted.
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        _DAddFlowEvents_SinkHelper sinkHelper = ((_DAddFlowEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        // Sinks created by the other add_ methods are not given a Click delegate,
                        // so this null test passes over them.
                        if (((sinkHelper.m_ClickDelegate != null) 
                                    && sinkHelper.m_ClickDelegate.Equals(handler))) {
                            // Removing at i is valid here because the loop stops right after this
                            // match.
                            m_aEventSinkHelpers.RemoveAt(i);
                            // Disconnects only the connection made for this sink, using the cookie
                            // stored when it was advised.
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Worked example: with sinks [Click A, MouseMove B], count is 2 and A
                            // matches at i = 0. A is removed and unadvised, and the break keeps
                            // the connection point alive for B. If A had been the only sink, count
                            // would be 1 and the code would go on to release the connection point.
                            if ((count > 1)) break;
                            // When the removed sink was the last one, the runtime wrapper for the
                            // connection point is released and both fields are set to null. This
                            // returns the object to its constructed state, so the next add_ call
                            // runs Init again.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Subscribes a double-click handler with its own sink, storing it in m_DblClickDelegate,
        /// which is the field remove_DblClick searches.
        /// </summary>
        public void add_DblClick(_DAddFlowEvents_DblClickEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) Init();
                _DAddFlowEvents_SinkHelper sinkHelper = new _DAddFlowEvents_SinkHelper();
                int tmpCookie = 0;
                // Each sink is advised separately, so a double-click handler and a Click handler
                // hold different cookies, and removing one does not disconnect the other.
                this.m_ConnectionPoint.Advise(sinkHelper, out tmpCookie);
                sinkHelper.m_dwCookie = tmpCookie;
                sinkHelper.m_DblClickDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes at most one sink per call. If the same handler was added three times, three
        /// calls are needed, and each one takes the earliest remaining match.
        /// </summary>
        public void remove_DblClick(_DAddFlowEvents_DblClickEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        _DAddFlowEvents_SinkHelper sinkHelper = ((_DAddFlowEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_DblClickDelegate != null) 
                                    && sinkHelper.m_DblClickDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // The connection point survives this removal whenever any other sink,
                            // for this event or any other, was in the list before it.
                            if ((count > 1)) break;
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Like every add_ method, this one can run Init, so it can fail on the connection point
        /// lookup as well as on Advise. The monitor is released in either case.
        /// </summary>
        public void add_MouseDown(_DAddFlowEvents_MouseDownEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) Init();
                _DAddFlowEvents_SinkHelper sinkHelper = new _DAddFlowEvents_SinkHelper();
                int tmpCookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out tmpCookie);
                sinkHelper.m_dwCookie = tmpCookie;
                // m_MouseDownDelegate is the only delegate field this method sets on the new sink.
                sinkHelper.m_MouseDownDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Scans the shared list in subscription order, so among equal mouse-down handlers the one
        /// added first is removed first.
        /// </summary>
        public void remove_MouseDown(_DAddFlowEvents_MouseDownEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        _DAddFlowEvents_SinkHelper sinkHelper = ((_DAddFlowEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_MouseDownDelegate != null) 
                                    && sinkHelper.m_MouseDownDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Example: one MouseDown sink and nothing else gives count 1. After
                            // Unadvise the code does not break here and releases the connection
                            // point.
                            if ((count > 1)) break;
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// The new mouse-move sink goes to the end of the list, after any sinks already held for
        /// other events.
        /// </summary>
        public void add_MouseMove(_DAddFlowEvents_MouseMoveEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) Init();
                _DAddFlowEvents_SinkHelper sinkHelper = new _DAddFlowEvents_SinkHelper();
                int tmpCookie = 0;
                // Advise runs while the monitor is held, so a concurrent remove_ cannot release
                // m_ConnectionPoint between the null check above and this call.
                this.m_ConnectionPoint.Advise(sinkHelper, out tmpCookie);
                sinkHelper.m_dwCookie = tmpCookie;
                sinkHelper.m_MouseMoveDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Unsubscribes the first mouse-move sink equal to the handler. If there is none, the list
        /// and the connection point stay as they were.
        /// </summary>
        public void remove_MouseMove(_DAddFlowEvents_MouseMoveEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        _DAddFlowEvents_SinkHelper sinkHelper = ((_DAddFlowEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_MouseMoveDelegate != null) 
                                    && sinkHelper.m_MouseMoveDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // count is at least 1 here because a match was found. A value of 2 or
                            // more keeps the connection point, and exactly 1 releases it.
                            if ((count > 1)) break;
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Mouse-up subscription. tmpCookie starts at 0, and Advise overwrites it through the out
        /// parameter when it succeeds.
        /// </summary>
        public void add_MouseUp(_DAddFlowEvents_MouseUpEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) Init();
                _DAddFlowEvents_SinkHelper sinkHelper = new _DAddFlowEvents_SinkHelper();
                int tmpCookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out tmpCookie);
                sinkHelper.m_dwCookie = tmpCookie;
                // Assigned after Advise has returned, so the sink is already connected when it
                // receives its delegate.
                sinkHelper.m_MouseUpDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Does not check that the handler came from add_MouseUp. It only looks for a sink whose
        /// mouse-up delegate equals the handler.
        /// </summary>
        public void remove_MouseUp(_DAddFlowEvents_MouseUpEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        _DAddFlowEvents_SinkHelper sinkHelper = ((_DAddFlowEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_MouseUpDelegate != null) 
                                    && sinkHelper.m_MouseUpDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Breaking here leaves both fields set, so later add_ calls reuse the
                            // existing connection point without running Init.
                            if ((count > 1)) break;
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Key-down subscription. It shares the same single connection point with every other event
        /// type subscribed on this object.
        /// </summary>
        public void add_KeyDown(_DAddFlowEvents_KeyDownEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) Init();
                _DAddFlowEvents_SinkHelper sinkHelper = new _DAddFlowEvents_SinkHelper();
                int tmpCookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out tmpCookie);
                sinkHelper.m_dwCookie = tmpCookie;
                // Only this delegate field is filled, which ties the sink to the key-down event
                // for remove_KeyDown.
                sinkHelper.m_KeyDownDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Walks at most count entries and stops at the first key-down match, so the cost grows
        /// with the number of sinks of all kinds.
        /// </summary>
        public void remove_KeyDown(_DAddFlowEvents_KeyDownEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        _DAddFlowEvents_SinkHelper sinkHelper = ((_DAddFlowEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_KeyDownDelegate != null) 
                                    && sinkHelper.m_KeyDownDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Example: with three sinks, count is 3, and removing a key-down sink
                            // leaves two in the list and the connection point intact.
                            if ((count > 1)) break;
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Key-press subscription. A failed Advise leaves the list unchanged but may already have
        /// run Init, which leaves the connection point resolved and the list empty.
        /// </summary>
        public void add_KeyPress(_DAddFlowEvents_KeyPressEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) Init();
                _DAddFlowEvents_SinkHelper sinkHelper = new _DAddFlowEvents_SinkHelper();
                int tmpCookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out tmpCookie);
                sinkHelper.m_dwCookie = tmpCookie;
                // The stored handler is what remove_KeyPress later compares against with Equals.
                sinkHelper.m_KeyPressDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes one matching key-press sink. Sinks for every other event keep their cookies and
        /// stay advised.
        /// </summary>
        public void remove_KeyPress(_DAddFlowEvents_KeyPressEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        _DAddFlowEvents_SinkHelper sinkHelper = ((_DAddFlowEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_KeyPressDelegate != null) 
                                    && sinkHelper.m_KeyPressDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if ((count > 1)) break;
                            // Reached only when the list held exactly this one sink before
                            // removal, so the list is now empty and gets dropped along with the
                            // connection point.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Key-up subscription, following the same sequence: optional Init, then Advise, then
        /// record the cookie, then append.
        /// </summary>
        public void add_KeyUp(_DAddFlowEvents_KeyUpEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) Init();
                _DAddFlowEvents_SinkHelper sinkHelper = new _DAddFlowEvents_SinkHelper();
                int tmpCookie = 0;
                // The cookie comes from the connection point that is current at this moment. If
                // that connection point is later released and re-resolved, Unadvise still uses
                // this stored cookie on whichever one m_ConnectionPoint holds, but that only
                // happens after this sink has already been removed.
                this.m_ConnectionPoint.Advise(sinkHelper, out tmpCookie);
                sinkHelper.m_dwCookie = tmpCookie;
                sinkHelper.m_KeyUpDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// A handler passed here that equals one registered for key-up is removed even if it is a
        /// different delegate instance, because Delegate.Equals compares target and method.
        /// </summary>
        public void remove_KeyUp(_DAddFlowEvents_KeyUpEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        _DAddFlowEvents_SinkHelper sinkHelper = ((_DAddFlowEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_KeyUpDelegate != null) 
                                    && sinkHelper.m_KeyUpDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Keeping the connection point while other sinks remain avoids a new
                            // FindConnectionPoint call on the next subscription.
                            if ((count > 1)) break;
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Subscribes an Error handler with its own sink and cookie, the same way the input events
        /// are subscribed.
        /// </summary>
        public void add_Error(_DAddFlowEvents_ErrorEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) Init();
                _DAddFlowEvents_SinkHelper sinkHelper = new _DAddFlowEvents_SinkHelper();
                int tmpCookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out tmpCookie);
                sinkHelper.m_dwCookie = tmpCookie;
                // m_ErrorDelegate is set only here, so this sink is found only by remove_Error.
                sinkHelper.m_ErrorDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes the first Error sink equal to the handler. An unmatched handler leaves the
        /// connection point and all sinks untouched.
        /// </summary>
        public void remove_Error(_DAddFlowEvents_ErrorEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        _DAddFlowEvents_SinkHelper sinkHelper = ((_DAddFlowEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_ErrorDelegate != null) 
                                    && sinkHelper.m_ErrorDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if ((count > 1)) break;
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            // Setting the field to null is what makes the next add_ call run Init
                            // instead of using a released wrapper.
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Scroll subscription. The lock makes the null check and Init one step with respect to
        /// other add_ and remove_ calls, so two threads do not both run Init.
        /// </summary>
        public void add_Scroll(_DAddFlowEvents_ScrollEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) Init();
                _DAddFlowEvents_SinkHelper sinkHelper = new _DAddFlowEvents_SinkHelper();
                int tmpCookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out tmpCookie);
                sinkHelper.m_dwCookie = tmpCookie;
                // Only m_ScrollDelegate is assigned on this sink.
                sinkHelper.m_ScrollDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// The count check applies to the whole list, so releasing the connection point here
        /// depends on sinks for all events, not only scroll sinks.
        /// </summary>
        public void remove_Scroll(_DAddFlowEvents_ScrollEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        _DAddFlowEvents_SinkHelper sinkHelper = ((_DAddFlowEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_ScrollDelegate != null) 
                                    && sinkHelper.m_ScrollDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if ((count > 1)) break;
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            // Both fields are cleared together, which keeps the invariant that
                            // m_ConnectionPoint and m_aEventSinkHelpers are both null or both set.
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Lost-focus subscription. Every call adds a new advised connection, even for a handler
        /// that is already subscribed.
        /// </summary>
        public void add_afLostFocus(_DAddFlowEvents_afLostFocusEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) Init();
                _DAddFlowEvents_SinkHelper sinkHelper = new _DAddFlowEvents_SinkHelper();
                int tmpCookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out tmpCookie);
                sinkHelper.m_dwCookie = tmpCookie;
                // Stored as m_afLostFocusDelegate, the field remove_afLostFocus tests.
                sinkHelper.m_afLostFocusDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Matches only sinks with a non-null m_afLostFocusDelegate that equals the handler, and
        /// removes the first one found.
        /// </summary>
        public void remove_afLostFocus(_DAddFlowEvents_afLostFocusEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        _DAddFlowEvents_SinkHelper sinkHelper = ((_DAddFlowEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_afLostFocusDelegate != null) 
                                    && sinkHelper.m_afLostFocusDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Example: sinks [afLostFocus X, afGotFocus Y]. Removing X sees count
                            // 2 and breaks, so Y keeps the connection point.
                            if ((count > 1)) break;
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Got-focus subscription. It runs Init only when no connection point is currently held.
        /// </summary>
        public void add_afGotFocus(_DAddFlowEvents_afGotFocusEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) Init();
                _DAddFlowEvents_SinkHelper sinkHelper = new _DAddFlowEvents_SinkHelper();
                int tmpCookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out tmpCookie);
                sinkHelper.m_dwCookie = tmpCookie;
                // m_afGotFocusDelegate is the only delegate set, which keeps this sink out of the
                // other remove_ searches.
                sinkHelper.m_afGotFocusDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes the earliest got-focus sink equal to the handler. Calling it after all sinks are
        /// gone does nothing because the list is null.
        /// </summary>
        public void remove_afGotFocus(_DAddFlowEvents_afGotFocusEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        _DAddFlowEvents_SinkHelper sinkHelper = ((_DAddFlowEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_afGotFocusDelegate != null) 
                                    && sinkHelper.m_afGotFocusDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Breaks with the connection point still held whenever other sinks
                            // existed before this removal.
                            if ((count > 1)) break;
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Subscribes a BeforeEdit handler on its own sink and connection.
        /// </summary>
        public void add_BeforeEdit(_DAddFlowEvents_BeforeEditEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) Init();
                _DAddFlowEvents_SinkHelper sinkHelper = new _DAddFlowEvents_SinkHelper();
                int tmpCookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out tmpCookie);
                sinkHelper.m_dwCookie = tmpCookie;
                // The sink is appended to the list only after this assignment, so every listed
                // sink carries its delegate.
                sinkHelper.m_BeforeEditDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Finds the first sink with an equal m_BeforeEditDelegate and disconnects it through its
        /// stored cookie.
        /// </summary>
        public void remove_BeforeEdit(_DAddFlowEvents_BeforeEditEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        _DAddFlowEvents_SinkHelper sinkHelper = ((_DAddFlowEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_BeforeEditDelegate != null) 
                                    && sinkHelper.m_BeforeEditDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if ((count > 1)) break;
                            // With count 1, this was the final sink, so its removal also ends this
                            // object's hold on the connection point.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// AfterEdit subscription. A new sink and cookie are made on every call.
        /// </summary>
        public void add_AfterEdit(_DAddFlowEvents_AfterEditEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) Init();
                _DAddFlowEvents_SinkHelper sinkHelper = new _DAddFlowEvents_SinkHelper();
                int tmpCookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out tmpCookie);
                sinkHelper.m_dwCookie = tmpCookie;
                // Only the AfterEdit delegate field is set on this sink.
                sinkHelper.m_AfterEditDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removing a handler that was added twice takes out only the first of its two sinks.
        /// </summary>
        public void remove_AfterEdit(_DAddFlowEvents_AfterEditEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        _DAddFlowEvents_SinkHelper sinkHelper = ((_DAddFlowEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_AfterEditDelegate != null) 
                                    && sinkHelper.m_AfterEditDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if ((count > 1)) break;
                            // Releases the connection point only after the last sink has been
                            // unadvised, so no connection made through this object is still open
                            // when it is dropped.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// AfterAddNode subscription, appended after all existing sinks.
        /// </summary>
        public void add_AfterAddNode(_DAddFlowEvents_AfterAddNodeEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) Init();
                _DAddFlowEvents_SinkHelper sinkHelper = new _DAddFlowEvents_SinkHelper();
                int tmpCookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out tmpCookie);
                sinkHelper.m_dwCookie = tmpCookie;
                // m_AfterAddNodeDelegate is the field remove_AfterAddNode compares.
                sinkHelper.m_AfterAddNodeDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes one AfterAddNode sink per call and leaves the sinks of every other event
        /// advised.
        /// </summary>
        public void remove_AfterAddNode(_DAddFlowEvents_AfterAddNodeEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        _DAddFlowEvents_SinkHelper sinkHelper = ((_DAddFlowEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_AfterAddNodeDelegate != null) 
                                    && sinkHelper.m_AfterAddNodeDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Any remaining sink, of any event type, keeps the connection point
                            // from being released.
                            if ((count > 1)) break;
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// AfterAddLink subscription. It may resolve the connection point if none is currently
        /// held.
        /// </summary>
        public void add_AfterAddLink(_DAddFlowEvents_AfterAddLinkEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) Init();
                _DAddFlowEvents_SinkHelper sinkHelper = new _DAddFlowEvents_SinkHelper();
                int tmpCookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out tmpCookie);
                sinkHelper.m_dwCookie = tmpCookie;
                // Only m_AfterAddLinkDelegate is assigned on this sink.
                sinkHelper.m_AfterAddLinkDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// If no AfterAddLink sink equals the handler, the loop runs to count and exits without
        /// changes.
        /// </summary>
        public void remove_AfterAddLink(_DAddFlowEvents_AfterAddLinkEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        _DAddFlowEvents_SinkHelper sinkHelper = ((_DAddFlowEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_AfterAddLinkDelegate != null) 
                                    && sinkHelper.m_AfterAddLinkDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if ((count > 1)) break;
                            // The last sink is gone, so the wrapper is released and the next add_
                            // will resolve the connection point again.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// BeforeAddNode subscription, made under the instance monitor.
        /// </summary>
        public void add_BeforeAddNode(_DAddFlowEvents_BeforeAddNodeEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) Init();
                _DAddFlowEvents_SinkHelper sinkHelper = new _DAddFlowEvents_SinkHelper();
                int tmpCookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out tmpCookie);
                sinkHelper.m_dwCookie = tmpCookie;
                // Stored in m_BeforeAddNodeDelegate for later matching by remove_BeforeAddNode.
                sinkHelper.m_BeforeAddNodeDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Disconnects the first BeforeAddNode sink equal to the handler.
        /// </summary>
        public void remove_BeforeAddNode(_DAddFlowEvents_BeforeAddNodeEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        _DAddFlowEvents_SinkHelper sinkHelper = ((_DAddFlowEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_BeforeAddNodeDelegate != null) 
                                    && sinkHelper.m_BeforeAddNodeDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Example: two BeforeAddNode sinks give count 2. Removing one keeps
                            // the connection point, and removing the second then sees count 1 and
                            // releases it.
                            if ((count > 1)) break;
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// BeforeAddLink subscription.
        /// </summary>
        public void add_BeforeAddLink(_DAddFlowEvents_BeforeAddLinkEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) Init();
                _DAddFlowEvents_SinkHelper sinkHelper = new _DAddFlowEvents_SinkHelper();
                int tmpCookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out tmpCookie);
                sinkHelper.m_dwCookie = tmpCookie;
                // Only the BeforeAddLink delegate field is set, which marks this sink's event for
                // the remove_ search.
                sinkHelper.m_BeforeAddLinkDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes the first matching BeforeAddLink sink. A null list means there is nothing to
        /// remove.
        /// </summary>
        public void remove_BeforeAddLink(_DAddFlowEvents_BeforeAddLinkEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        _DAddFlowEvents_SinkHelper sinkHelper = ((_DAddFlowEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_BeforeAddLinkDelegate != null) 
                                    && sinkHelper.m_BeforeAddLinkDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if ((count > 1)) break;
                            // Clearing both fields here returns the object to the state the
                            // constructor leaves it in.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// AfterResize subscription, with one connection per call.
        /// </summary>
        public void add_AfterResize(_DAddFlowEvents_AfterResizeEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) Init();
                _DAddFlowEvents_SinkHelper sinkHelper = new _DAddFlowEvents_SinkHelper();
                int tmpCookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out tmpCookie);
                sinkHelper.m_dwCookie = tmpCookie;
                // m_AfterResizeDelegate is the only delegate assigned on this sink.
                sinkHelper.m_AfterResizeDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Matches by Delegate.Equals on m_AfterResizeDelegate and stops after the first hit.
        /// </summary>
        public void remove_AfterResize(_DAddFlowEvents_AfterResizeEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        _DAddFlowEvents_SinkHelper sinkHelper = ((_DAddFlowEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_AfterResizeDelegate != null) 
                                    && sinkHelper.m_AfterResizeDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if ((count > 1)) break;
                            // Reached only when the list held this single sink before removal.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// AfterMove subscription. Init runs first only if the connection point is currently null.
        /// </summary>
        public void add_AfterMove(_DAddFlowEvents_AfterMoveEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) Init();
                _DAddFlowEvents_SinkHelper sinkHelper = new _DAddFlowEvents_SinkHelper();
                int tmpCookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out tmpCookie);
                sinkHelper.m_dwCookie = tmpCookie;
                // Stored as m_AfterMoveDelegate, the field remove_AfterMove tests.
                sinkHelper.m_AfterMoveDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Unsubscribes one AfterMove sink. The other sinks and the connection point stay as they
        /// are unless this sink was the last.
        /// </summary>
        public void remove_AfterMove(_DAddFlowEvents_AfterMoveEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        _DAddFlowEvents_SinkHelper sinkHelper = ((_DAddFlowEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_AfterMoveDelegate != null) 
                                    && sinkHelper.m_AfterMoveDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Example: sinks [AfterMove P, Click Q]. Removing P sees count 2 and
                            // breaks, so the connection point remains for Q.
                            if ((count > 1)) break;
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// AfterStretch subscription.
        /// </summary>
        public void add_AfterStretch(_DAddFlowEvents_AfterStretchEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) Init();
                _DAddFlowEvents_SinkHelper sinkHelper = new _DAddFlowEvents_SinkHelper();
                int tmpCookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out tmpCookie);
                sinkHelper.m_dwCookie = tmpCookie;
                // Only m_AfterStretchDelegate is set on this sink.
                sinkHelper.m_AfterStretchDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes the earliest AfterStretch sink whose delegate equals the handler.
        /// </summary>
        public void remove_AfterStretch(_DAddFlowEvents_AfterStretchEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        _DAddFlowEvents_SinkHelper sinkHelper = ((_DAddFlowEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_AfterStretchDelegate != null) 
                                    && sinkHelper.m_AfterStretchDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if ((count > 1)) break;
                            // After the last sink is unadvised, the connection point wrapper is
                            // released and both shared fields are reset.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// AfterSelect subscription. It appends one advised sink per call.
        /// </summary>
        public void add_AfterSelect(_DAddFlowEvents_AfterSelectEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) Init();
                _DAddFlowEvents_SinkHelper sinkHelper = new _DAddFlowEvents_SinkHelper();
                int tmpCookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out tmpCookie);
                sinkHelper.m_dwCookie = tmpCookie;
                // m_AfterSelectDelegate is the only delegate field this method fills.
                sinkHelper.m_AfterSelectDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes the first AfterSelect sink equal to the handler, or nothing if there is none.
        /// </summary>
        public void remove_AfterSelect(_DAddFlowEvents_AfterSelectEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        _DAddFlowEvents_SinkHelper sinkHelper = ((_DAddFlowEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_AfterSelectDelegate != null) 
                                    && sinkHelper.m_AfterSelectDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if ((count > 1)) break;
                            // Releasing here means the next subscription of any event type runs
                            // Init and looks up the connection point again.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Only stores the container, cast to IConnectionPointContainer. A cast failure throws
        /// InvalidCastException here, while the connection point lookup waits for the first add_
        /// call. A null container passes the cast and surfaces as an exception when Init calls
        /// FindConnectionPoint.
        /// </summary>
        public _DAddFlowEvents_EventProvider(object container) {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        
        /// <summary>
        /// Calls Finalize directly, then GC.SuppressFinalize, so the garbage collector does not
        /// also run this instance's finalizer later.
        /// </summary>
        public void Dispose() {
            this.Finalize();
            System.GC.SuppressFinalize(this);
        }
    }
}

#pragma warning restore 1591
