/*
 * Exposes the folder-entry operations of a remote SOAP service as client calls on
 * TeamingServiceSoapService, in two forms per operation: a blocking method that passes its
 * arguments to Invoke and casts the first reply element to the declared return type, and an Async
 * pair that passes the same arguments to InvokeAsync and reports back through a Completed event.
 * Each async operation keeps one SendOrPostCallback field, created on first use and then reused,
 * whose target unpacks the InvokeCompletedEventArgs and raises the event only when a handler is
 * subscribed. The operation name string and the order of each object array must match the method
 * the base protocol looks up by that name. An access token is the first argument of every call,
 * and async failures arrive in the event's Error instead of being thrown.
 */
namespace DordeTo.TeamingServiceV1 {
    using System;
    using System.Web.Services;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;
    
    
    public partial class TeamingServiceSoapService : Microsoft.Web.Services3.WebServicesClientProtocol {
        
        /// <summary>
        /// Convenience overload that forwards a null userState, so a handler cannot use the state
        /// object to tell this call apart from other folder_addReply calls.
        /// </summary>
        public void folder_addReplyAsync(string accessToken, long parentEntryId, FolderEntry reply, string attachedFileName) {
            this.folder_addReplyAsync(accessToken, parentEntryId, reply, attachedFileName, null);
        }
        
        /// <summary>
        /// Returns at once without waiting for the server; the outcome arrives later through
        /// folder_addReplyCompleted. userState comes back unchanged in the event args, and it is
        /// the key that CancelAsync takes to cancel this particular pending call.
        /// </summary>
        public void folder_addReplyAsync(string accessToken, long parentEntryId, FolderEntry reply, string attachedFileName, object userState) {
            // The delegate is created only on the first async folder_addReply call on this
            // instance and kept in the field, so later calls reuse one callback instead of
            // allocating a new one each time.
            if ((this.folder_addReplyOperationCompleted == null)) {
                this.folder_addReplyOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_addReplyOperationCompleted);
            }
            // The four arguments must stay in this order because the base class matches them by
            // position to the parameters of the method it finds under this name. InvokeAsync
            // captures the caller's synchronization context, so the callback is posted back there;
            // UI code therefore receives it on its own thread.
            this.InvokeAsync("folder_addReply", new object[] {
                        accessToken,
                        parentEntryId,
                        reply,
                        attachedFileName}, this.folder_addReplyOperationCompleted, userState);
        }
        
        /// <summary>
        /// Runs when the base class has finished the call. If nobody subscribed to
        /// folder_addReplyCompleted, the reply and any error are dropped without notice.
        /// </summary>
        private void Onfolder_addReplyOperationCompleted(object arg) {
            if ((this.folder_addReplyCompleted != null)) {
                // The cast holds because InvokeAsync passes an InvokeCompletedEventArgs to the
                // callback it was given.
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The whole Results array goes to folder_addReplyCompletedEventArgs together with
                // Error, Cancelled and UserState, so the handler can read the reply from it.
                this.folder_addReplyCompleted(this, new folder_addReplyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The empty action string sends an empty SOAPAction header. The two namespaces qualify the
        /// RPC request and response wrapper elements, and every operation in this class uses the
        /// same pair.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void folder_modifyEntry(string accessToken, FolderEntry entry) {
            // The returned array is ignored because no result is declared. The call blocks until
            // the response arrives, and a server fault is thrown as a SoapException.
            this.Invoke("folder_modifyEntry", new object[] {
                        accessToken,
                        entry});
        }
        
        /// <summary>
        /// Same as the overload below, with userState set to null.
        /// </summary>
        public void folder_modifyEntryAsync(string accessToken, FolderEntry entry) {
            this.folder_modifyEntryAsync(accessToken, entry, null);
        }
        
        /// <summary>
        /// Non-blocking form of folder_modifyEntry. Its outcome is reported only through
        /// folder_modifyEntryCompleted, which carries no reply data.
        /// </summary>
        public void folder_modifyEntryAsync(string accessToken, FolderEntry entry, object userState) {
            // Lazily builds the shared completion delegate for folder_modifyEntry. It is built
            // once per client instance.
            if ((this.folder_modifyEntryOperationCompleted == null)) {
                this.folder_modifyEntryOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_modifyEntryOperationCompleted);
            }
            // Arguments go in the same order as the blocking folder_modifyEntry above, which is
            // the method the base class looks up by this name.
            this.InvokeAsync("folder_modifyEntry", new object[] {
                        accessToken,
                        entry}, this.folder_modifyEntryOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion target for folder_modifyEntry, registered through
        /// folder_modifyEntryOperationCompleted.
        /// </summary>
        private void Onfolder_modifyEntryOperationCompleted(object arg) {
            if ((this.folder_modifyEntryCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Only Error, Cancelled and UserState are forwarded, because a void operation has
                // no result to pass on. A handler has to check Error to learn whether the change
                // was accepted.
                this.folder_modifyEntryCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Blocking call that sends the token and entry id. Success is signalled only by returning
        /// without an exception.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void folder_deleteEntry(string accessToken, long entryId) {
            // An entryId of zero or a negative value is sent as given, because no check happens on
            // this side.
            this.Invoke("folder_deleteEntry", new object[] {
                        accessToken,
                        entryId});
        }
        
        /// <summary>
        /// Forwards to the three-argument overload with a null userState.
        /// </summary>
        public void folder_deleteEntryAsync(string accessToken, long entryId) {
            this.folder_deleteEntryAsync(accessToken, entryId, null);
        }
        
        /// <summary>
        /// Starts folder_deleteEntry in the background. The result is signalled through
        /// folder_deleteEntryCompleted.
        /// </summary>
        public void folder_deleteEntryAsync(string accessToken, long entryId, object userState) {
            // Creates the callback only once; later deletes reuse the same delegate stored in
            // folder_deleteEntryOperationCompleted.
            if ((this.folder_deleteEntryOperationCompleted == null)) {
                this.folder_deleteEntryOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_deleteEntryOperationCompleted);
            }
            // userState is also what CancelAsync uses to find this pending request.
            this.InvokeAsync("folder_deleteEntry", new object[] {
                        accessToken,
                        entryId}, this.folder_deleteEntryOperationCompleted, userState);
        }
        
        /// <summary>
        /// Called by the base class with an InvokeCompletedEventArgs when the delete finishes,
        /// fails or is cancelled.
        /// </summary>
        private void Onfolder_deleteEntryOperationCompleted(object arg) {
            if ((this.folder_deleteEntryCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // A plain AsyncCompletedEventArgs is raised because no reply value exists.
                // Cancelled is true only when the call was cancelled through CancelAsync with the
                // same userState.
                this.folder_deleteEntryCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Blocking folder_preDeleteEntry call. Like the other void operations, it reports failure
        /// only by throwing.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void folder_preDeleteEntry(string accessToken, long entryId) {
            // Sends the token and entry id in that order and ignores the returned array.
            this.Invoke("folder_preDeleteEntry", new object[] {
                        accessToken,
                        entryId});
        }
        
        /// <summary>
        /// Convenience overload with a null userState.
        /// </summary>
        public void folder_preDeleteEntryAsync(string accessToken, long entryId) {
            this.folder_preDeleteEntryAsync(accessToken, entryId, null);
        }
        
        /// <summary>
        /// Asynchronous folder_preDeleteEntry. Completion is reported through
        /// folder_preDeleteEntryCompleted on the captured synchronization context.
        /// </summary>
        public void folder_preDeleteEntryAsync(string accessToken, long entryId, object userState) {
            // The null check keeps one delegate per instance for this operation.
            if ((this.folder_preDeleteEntryOperationCompleted == null)) {
                this.folder_preDeleteEntryOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_preDeleteEntryOperationCompleted);
            }
            // The argument array mirrors the blocking folder_preDeleteEntry signature, so the base
            // class can serialise each value under the right parameter.
            this.InvokeAsync("folder_preDeleteEntry", new object[] {
                        accessToken,
                        entryId}, this.folder_preDeleteEntryOperationCompleted, userState);
        }
        
        /// <summary>
        /// Callback for folder_preDeleteEntry. It does nothing when no handler is attached.
        /// </summary>
        private void Onfolder_preDeleteEntryOperationCompleted(object arg) {
            if ((this.folder_preDeleteEntryCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Only status information is forwarded to the handler.
                this.folder_preDeleteEntryCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Blocking folder_restoreEntry call, taking the same token and entry id pair as the delete
        /// operations.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void folder_restoreEntry(string accessToken, long entryId) {
            // Results are not read; a fault raises SoapException out of this call.
            this.Invoke("folder_restoreEntry", new object[] {
                        accessToken,
                        entryId});
        }
        
        /// <summary>
        /// Null-userState shortcut for the overload below.
        /// </summary>
        public void folder_restoreEntryAsync(string accessToken, long entryId) {
            this.folder_restoreEntryAsync(accessToken, entryId, null);
        }
        
        /// <summary>
        /// Starts folder_restoreEntry asynchronously and returns immediately.
        /// </summary>
        public void folder_restoreEntryAsync(string accessToken, long entryId, object userState) {
            // Lazily creates the reusable completion delegate.
            if ((this.folder_restoreEntryOperationCompleted == null)) {
                this.folder_restoreEntryOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_restoreEntryOperationCompleted);
            }
            // Order matches the blocking folder_restoreEntry: token, then entry id.
            this.InvokeAsync("folder_restoreEntry", new object[] {
                        accessToken,
                        entryId}, this.folder_restoreEntryOperationCompleted, userState);
        }
        
        /// <summary>
        /// Converts the base-class completion into the folder_restoreEntryCompleted event.
        /// </summary>
        private void Onfolder_restoreEntryOperationCompleted(object arg) {
            if ((this.folder_restoreEntryCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Error holds any exception from the call, so the handler must inspect it rather
                // than expect a throw.
                this.folder_restoreEntryCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The return attribute names the response element folder_copyEntryReturn, which the
        /// deserializer reads back into results[0].
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("folder_copyEntryReturn")]
        public long folder_copyEntry(string accessToken, long entryId, long destinationId) {
            // The three arguments go out as token, source entry id and destination id. The base
            // class matches them by position, so swapping the two ids would copy in the wrong
            // direction.
            object[] results = this.Invoke("folder_copyEntry", new object[] {
                        accessToken,
                        entryId,
                        destinationId});
            // results[0] holds the boxed long read from folder_copyEntryReturn. If it were null,
            // the unboxing cast would throw NullReferenceException instead of yielding 0.
            return ((long)(results[0]));
        }
        
        /// <summary>
        /// Forwards to the four-argument overload with a null userState.
        /// </summary>
        public void folder_copyEntryAsync(string accessToken, long entryId, long destinationId) {
            this.folder_copyEntryAsync(accessToken, entryId, destinationId, null);
        }
        
        /// <summary>
        /// Asynchronous copy. The long result reaches the handler inside
        /// folder_copyEntryCompletedEventArgs rather than as a return value.
        /// </summary>
        public void folder_copyEntryAsync(string accessToken, long entryId, long destinationId, object userState) {
            // One callback instance per client serves every async copy.
            if ((this.folder_copyEntryOperationCompleted == null)) {
                this.folder_copyEntryOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_copyEntryOperationCompleted);
            }
            // The same argument order as the blocking folder_copyEntry is required here.
            this.InvokeAsync("folder_copyEntry", new object[] {
                        accessToken,
                        entryId,
                        destinationId}, this.folder_copyEntryOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for copies. It forwards the reply only when folder_copyEntryCompleted
        /// has subscribers.
        /// </summary>
        private void Onfolder_copyEntryOperationCompleted(object arg) {
            if ((this.folder_copyEntryCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Unlike the void operations, the Results array is handed on so that the copied
                // entry's id can be read from the event args.
                this.folder_copyEntryCompleted(this, new folder_copyEntryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Blocking move of an entry to destinationId. Unlike folder_copyEntry, no value is
        /// declared for the response.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void folder_moveEntry(string accessToken, long entryId, long destinationId) {
            // Token, entry id and destination id are sent in the order of the method's own
            // parameters.
            this.Invoke("folder_moveEntry", new object[] {
                        accessToken,
                        entryId,
                        destinationId});
        }
        
        /// <summary>
        /// Shortcut that passes a null userState.
        /// </summary>
        public void folder_moveEntryAsync(string accessToken, long entryId, long destinationId) {
            this.folder_moveEntryAsync(accessToken, entryId, destinationId, null);
        }
        
        /// <summary>
        /// Non-blocking form of folder_moveEntry, reported through folder_moveEntryCompleted.
        /// </summary>
        public void folder_moveEntryAsync(string accessToken, long entryId, long destinationId, object userState) {
            // Creates the move callback on first use only.
            if ((this.folder_moveEntryOperationCompleted == null)) {
                this.folder_moveEntryOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_moveEntryOperationCompleted);
            }
            // Same three arguments and order as the blocking call, followed by the cached callback
            // and the caller's state.
            this.InvokeAsync("folder_moveEntry", new object[] {
                        accessToken,
                        entryId,
                        destinationId}, this.folder_moveEntryOperationCompleted, userState);
        }
        
        /// <summary>
        /// Turns the finished move into a folder_moveEntryCompleted event if a handler exists.
        /// </summary>
        private void Onfolder_moveEntryOperationCompleted(object arg) {
            if ((this.folder_moveEntryCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Carries status only; a failed move shows up as a non-null Error.
                this.folder_moveEntryCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Blocking folder_reserveEntry call, which takes a token and an entry id like
        /// folder_unreserveEntry below.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void folder_reserveEntry(string accessToken, long entryId) {
            // No result is read; the call returns normally or throws.
            this.Invoke("folder_reserveEntry", new object[] {
                        accessToken,
                        entryId});
        }
        
        /// <summary>
        /// Calls the overload below with a null userState.
        /// </summary>
        public void folder_reserveEntryAsync(string accessToken, long entryId) {
            this.folder_reserveEntryAsync(accessToken, entryId, null);
        }
        
        /// <summary>
        /// Asynchronous folder_reserveEntry. Completion is raised through
        /// folder_reserveEntryCompleted.
        /// </summary>
        public void folder_reserveEntryAsync(string accessToken, long entryId, object userState) {
            // Delegate caching as in the other operations, keyed to this one operation's field.
            if ((this.folder_reserveEntryOperationCompleted == null)) {
                this.folder_reserveEntryOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_reserveEntryOperationCompleted);
            }
            // Argument order follows the blocking folder_reserveEntry.
            this.InvokeAsync("folder_reserveEntry", new object[] {
                        accessToken,
                        entryId}, this.folder_reserveEntryOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion target for reserve calls.
        /// </summary>
        private void Onfolder_reserveEntryOperationCompleted(object arg) {
            if ((this.folder_reserveEntryCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Forwards Error, Cancelled and UserState only.
                this.folder_reserveEntryCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Blocking folder_unreserveEntry call with the same argument shape as folder_reserveEntry.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void folder_unreserveEntry(string accessToken, long entryId) {
            // The returned array is discarded because nothing is declared as a result.
            this.Invoke("folder_unreserveEntry", new object[] {
                        accessToken,
                        entryId});
        }
        
        /// <summary>
        /// Null-userState overload.
        /// </summary>
        public void folder_unreserveEntryAsync(string accessToken, long entryId) {
            this.folder_unreserveEntryAsync(accessToken, entryId, null);
        }
        
        /// <summary>
        /// Asynchronous folder_unreserveEntry, reported through folder_unreserveEntryCompleted.
        /// </summary>
        public void folder_unreserveEntryAsync(string accessToken, long entryId, object userState) {
            // Builds the callback once and keeps it in folder_unreserveEntryOperationCompleted.
            if ((this.folder_unreserveEntryOperationCompleted == null)) {
                this.folder_unreserveEntryOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_unreserveEntryOperationCompleted);
            }
            // Sends token and entry id in the order of the blocking method.
            this.InvokeAsync("folder_unreserveEntry", new object[] {
                        accessToken,
                        entryId}, this.folder_unreserveEntryOperationCompleted, userState);
        }
        
        /// <summary>
        /// Raises folder_unreserveEntryCompleted when subscribed; otherwise the outcome is lost.
        /// </summary>
        private void Onfolder_unreserveEntryOperationCompleted(object arg) {
            if ((this.folder_unreserveEntryCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // A status-only event, since there is no reply value.
                this.folder_unreserveEntryCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The response element folder_getSubscriptionReturn is deserialized into a Subscription
        /// and returned as the first result.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("folder_getSubscriptionReturn")]
        public Subscription folder_getSubscription(string accessToken, long entryId) {
            // Sends token and entry id, then waits for the reply.
            object[] results = this.Invoke("folder_getSubscription", new object[] {
                        accessToken,
                        entryId});
            // A reference cast, so a null result passes through as null rather than throwing, and
            // callers must handle a null Subscription.
            return ((Subscription)(results[0]));
        }
        
        /// <summary>
        /// Shortcut with a null userState.
        /// </summary>
        public void folder_getSubscriptionAsync(string accessToken, long entryId) {
            this.folder_getSubscriptionAsync(accessToken, entryId, null);
        }
        
        /// <summary>
        /// Asynchronous fetch of the subscription. The value arrives inside
        /// folder_getSubscriptionCompletedEventArgs.
        /// </summary>
        public void folder_getSubscriptionAsync(string accessToken, long entryId, object userState) {
            // One cached callback per instance for this operation.
            if ((this.folder_getSubscriptionOperationCompleted == null)) {
                this.folder_getSubscriptionOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_getSubscriptionOperationCompleted);
            }
            // Arguments in the same order as the blocking folder_getSubscription.
            this.InvokeAsync("folder_getSubscription", new object[] {
                        accessToken,
                        entryId}, this.folder_getSubscriptionOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler that passes the reply on to folder_getSubscriptionCompleted.
        /// </summary>
        private void Onfolder_getSubscriptionOperationCompleted(object arg) {
            if ((this.folder_getSubscriptionCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Results is forwarded so that the handler can reach the Subscription.
                this.folder_getSubscriptionCompleted(this, new folder_getSubscriptionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Sends a Subscription object for one entry. The object is serialized in SOAP encoding as
        /// part of the request.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void folder_setSubscription(string accessToken, long entryId, Subscription subscription) {
            // Argument order is token, entry id, then subscription; no result is read back.
            this.Invoke("folder_setSubscription", new object[] {
                        accessToken,
                        entryId,
                        subscription});
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void folder_setSubscriptionAsync(string accessToken, long entryId, Subscription subscription) {
            this.folder_setSubscriptionAsync(accessToken, entryId, subscription, null);
        }
        
        /// <summary>
        /// Asynchronous folder_setSubscription, reported through folder_setSubscriptionCompleted.
        /// </summary>
        public void folder_setSubscriptionAsync(string accessToken, long entryId, Subscription subscription, object userState) {
            // Lazily creates the shared completion delegate.
            if ((this.folder_setSubscriptionOperationCompleted == null)) {
                this.folder_setSubscriptionOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_setSubscriptionOperationCompleted);
            }
            // Same three arguments in the blocking method's order.
            this.InvokeAsync("folder_setSubscription", new object[] {
                        accessToken,
                        entryId,
                        subscription}, this.folder_setSubscriptionOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion target for setting a subscription.
        /// </summary>
        private void Onfolder_setSubscriptionOperationCompleted(object arg) {
            if ((this.folder_setSubscriptionCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Status-only event; Error tells whether the subscription was stored.
                this.folder_setSubscriptionCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Removes a tag by its string id from an entry. tagId is sent as given, with no check that
        /// it is non-empty.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void folder_deleteEntryTag(string accessToken, long entryId, string tagId) {
            // Token, entry id and tag id go out in that order; the returned array is ignored.
            this.Invoke("folder_deleteEntryTag", new object[] {
                        accessToken,
                        entryId,
                        tagId});
        }
        
        /// <summary>
        /// Null-userState overload.
        /// </summary>
        public void folder_deleteEntryTagAsync(string accessToken, long entryId, string tagId) {
            this.folder_deleteEntryTagAsync(accessToken, entryId, tagId, null);
        }
        
        /// <summary>
        /// Asynchronous tag removal, reported through folder_deleteEntryTagCompleted.
        /// </summary>
        public void folder_deleteEntryTagAsync(string accessToken, long entryId, string tagId, object userState) {
            // The callback is created once and reused.
            if ((this.folder_deleteEntryTagOperationCompleted == null)) {
                this.folder_deleteEntryTagOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_deleteEntryTagOperationCompleted);
            }
            // The argument order must follow the blocking folder_deleteEntryTag signature.
            this.InvokeAsync("folder_deleteEntryTag", new object[] {
                        accessToken,
                        entryId,
                        tagId}, this.folder_deleteEntryTagOperationCompleted, userState);
        }
        
        /// <summary>
        /// Raises folder_deleteEntryTagCompleted only when a handler is attached.
        /// </summary>
        private void Onfolder_deleteEntryTagOperationCompleted(object arg) {
            if ((this.folder_deleteEntryTagCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // No results are passed on, only status.
                this.folder_deleteEntryTagCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Unlike folder_deleteEntryTag, this takes a whole Tag object and no separate entry id, so
        /// whatever identifies the target travels inside the Tag.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void folder_setEntryTag(string accessToken, Tag tag) {
            // Sends the token and the serialized Tag; nothing is returned.
            this.Invoke("folder_setEntryTag", new object[] {
                        accessToken,
                        tag});
        }
        
        /// <summary>
        /// Shortcut with a null userState.
        /// </summary>
        public void folder_setEntryTagAsync(string accessToken, Tag tag) {
            this.folder_setEntryTagAsync(accessToken, tag, null);
        }
        
        /// <summary>
        /// Asynchronous folder_setEntryTag, reported through folder_setEntryTagCompleted.
        /// </summary>
        public void folder_setEntryTagAsync(string accessToken, Tag tag, object userState) {
            // First async call creates the delegate; later ones reuse it.
            if ((this.folder_setEntryTagOperationCompleted == null)) {
                this.folder_setEntryTagOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_setEntryTagOperationCompleted);
            }
            // Two arguments in the blocking method's order.
            this.InvokeAsync("folder_setEntryTag", new object[] {
                        accessToken,
                        tag}, this.folder_setEntryTagOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion target for setting a tag.
        /// </summary>
        private void Onfolder_setEntryTagOperationCompleted(object arg) {
            if ((this.folder_setEntryTagCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Status-only completion event.
                this.folder_setEntryTagCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Returns the entry's tags, deserialized from the folder_getEntryTagsReturn element as a
        /// Tag array.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("folder_getEntryTagsReturn")]
        public Tag[] folder_getEntryTags(string accessToken, long entryId) {
            // Blocks until the reply carrying the tag array arrives.
            object[] results = this.Invoke("folder_getEntryTags", new object[] {
                        accessToken,
                        entryId});
            // A null first result comes back as null rather than an empty array, so callers should
            // test for null before iterating.
            return ((Tag[])(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void folder_getEntryTagsAsync(string accessToken, long entryId) {
            this.folder_getEntryTagsAsync(accessToken, entryId, null);
        }
        
        /// <summary>
        /// Asynchronous tag listing. The array arrives inside
        /// folder_getEntryTagsCompletedEventArgs.
        /// </summary>
        public void folder_getEntryTagsAsync(string accessToken, long entryId, object userState) {
            // Creates the callback only on first use.
            if ((this.folder_getEntryTagsOperationCompleted == null)) {
                this.folder_getEntryTagsOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_getEntryTagsOperationCompleted);
            }
            // Arguments in the order of the blocking folder_getEntryTags.
            this.InvokeAsync("folder_getEntryTags", new object[] {
                        accessToken,
                        entryId}, this.folder_getEntryTagsOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for tag listings.
        /// </summary>
        private void Onfolder_getEntryTagsOperationCompleted(object arg) {
            if ((this.folder_getEntryTagsCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The Results array is passed on so the handler can read the tags.
                this.folder_getEntryTagsCompleted(this, new folder_getEntryTagsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Sends a rating as a long. No range check happens on this side; a value such as -1 or
        /// 1000 goes to the server unchanged.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void folder_setRating(string accessToken, long entryId, long value) {
            // Token, entry id and value in that order; nothing is read back.
            this.Invoke("folder_setRating", new object[] {
                        accessToken,
                        entryId,
                        value});
        }
        
        /// <summary>
        /// Null-userState overload.
        /// </summary>
        public void folder_setRatingAsync(string accessToken, long entryId, long value) {
            this.folder_setRatingAsync(accessToken, entryId, value, null);
        }
        
        /// <summary>
        /// Asynchronous folder_setRating, reported through folder_setRatingCompleted.
        /// </summary>
        public void folder_setRatingAsync(string accessToken, long entryId, long value, object userState) {
            // Lazily creates the shared callback.
            if ((this.folder_setRatingOperationCompleted == null)) {
                this.folder_setRatingOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_setRatingOperationCompleted);
            }
            // Same argument order as the blocking call.
            this.InvokeAsync("folder_setRating", new object[] {
                        accessToken,
                        entryId,
                        value}, this.folder_setRatingOperationCompleted, userState);
        }
        
        /// <summary>
        /// Raises folder_setRatingCompleted when subscribed.
        /// </summary>
        private void Onfolder_setRatingOperationCompleted(object arg) {
            if ((this.folder_setRatingCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Status-only event; a rejected rating appears as Error.
                this.folder_setRatingCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Looks up versions of one named file on an entry, and returns the reply element
        /// folder_getFileVersionsReturn as a FileVersions object.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("folder_getFileVersionsReturn")]
        public FileVersions folder_getFileVersions(string accessToken, long entryId, string fileName) {
            // fileName is sent verbatim as the third argument.
            object[] results = this.Invoke("folder_getFileVersions", new object[] {
                        accessToken,
                        entryId,
                        fileName});
            // A reference cast, so a null reply stays null.
            return ((FileVersions)(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void folder_getFileVersionsAsync(string accessToken, long entryId, string fileName) {
            this.folder_getFileVersionsAsync(accessToken, entryId, fileName, null);
        }
        
        /// <summary>
        /// Asynchronous version lookup. The result is delivered inside
        /// folder_getFileVersionsCompletedEventArgs.
        /// </summary>
        public void folder_getFileVersionsAsync(string accessToken, long entryId, string fileName, object userState) {
            // One delegate per instance, created on demand.
            if ((this.folder_getFileVersionsOperationCompleted == null)) {
                this.folder_getFileVersionsOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_getFileVersionsOperationCompleted);
            }
            // Three arguments matching the blocking folder_getFileVersions.
            this.InvokeAsync("folder_getFileVersions", new object[] {
                        accessToken,
                        entryId,
                        fileName}, this.folder_getFileVersionsOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for version lookups.
        /// </summary>
        private void Onfolder_getFileVersionsOperationCompleted(object arg) {
            if ((this.folder_getFileVersionsCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Results is forwarded so the handler can reach the FileVersions value.
                this.folder_getFileVersionsCompleted(this, new folder_getFileVersionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Posts text and returns the long read from folder_addMicroBlogReturn.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("folder_addMicroBlogReturn")]
        public long folder_addMicroBlog(string accessToken, string text) {
            // Only token and text are sent; no entry or folder id is part of this call.
            object[] results = this.Invoke("folder_addMicroBlog", new object[] {
                        accessToken,
                        text});
            // Unboxes the returned long. A null first result would make this cast throw
            // NullReferenceException.
            return ((long)(results[0]));
        }
        
        /// <summary>
        /// Shortcut with a null userState.
        /// </summary>
        public void folder_addMicroBlogAsync(string accessToken, string text) {
            this.folder_addMicroBlogAsync(accessToken, text, null);
        }
        
        /// <summary>
        /// Asynchronous form of folder_addMicroBlog. The long result arrives in
        /// folder_addMicroBlogCompletedEventArgs.
        /// </summary>
        public void folder_addMicroBlogAsync(string accessToken, string text, object userState) {
            // Callback created once, then reused.
            if ((this.folder_addMicroBlogOperationCompleted == null)) {
                this.folder_addMicroBlogOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_addMicroBlogOperationCompleted);
            }
            // Two arguments in the blocking method's order.
            this.InvokeAsync("folder_addMicroBlog", new object[] {
                        accessToken,
                        text}, this.folder_addMicroBlogOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for posting text.
        /// </summary>
        private void Onfolder_addMicroBlogOperationCompleted(object arg) {
            if ((this.folder_addMicroBlogCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Forwards Results so the handler can read the returned id.
                this.folder_addMicroBlogCompleted(this, new folder_addMicroBlogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// DataType base64Binary makes the reply carry the bytes as base64 text, which needs 4
        /// characters per 3 bytes; a 3 MB attachment therefore arrives as about 4 MB of XML, all
        /// held in memory before this method returns.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("folder_getAttachmentAsByteArrayReturn", DataType="base64Binary")]
        public byte[] folder_getAttachmentAsByteArray(string accessToken, long entryId, string attachmentId) {
            // attachmentId is a string and is sent unchanged alongside the entry id.
            object[] results = this.Invoke("folder_getAttachmentAsByteArray", new object[] {
                        accessToken,
                        entryId,
                        attachmentId});
            // The decoded bytes are returned as one array, or null if the reply held no value.
            return ((byte[])(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void folder_getAttachmentAsByteArrayAsync(string accessToken, long entryId, string attachmentId) {
            this.folder_getAttachmentAsByteArrayAsync(accessToken, entryId, attachmentId, null);
        }
        
        /// <summary>
        /// Asynchronous attachment download. The bytes arrive inside
        /// folder_getAttachmentAsByteArrayCompletedEventArgs.
        /// </summary>
        public void folder_getAttachmentAsByteArrayAsync(string accessToken, long entryId, string attachmentId, object userState) {
            // Lazily creates the shared completion delegate.
            if ((this.folder_getAttachmentAsByteArrayOperationCompleted == null)) {
                this.folder_getAttachmentAsByteArrayOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_getAttachmentAsByteArrayOperationCompleted);
            }
            // Same three arguments as the blocking download.
            this.InvokeAsync("folder_getAttachmentAsByteArray", new object[] {
                        accessToken,
                        entryId,
                        attachmentId}, this.folder_getAttachmentAsByteArrayOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for downloads.
        /// </summary>
        private void Onfolder_getAttachmentAsByteArrayOperationCompleted(object arg) {
            if ((this.folder_getAttachmentAsByteArrayCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Results is forwarded so the handler can read the byte array.
                this.folder_getAttachmentAsByteArrayCompleted(this, new folder_getAttachmentAsByteArrayCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Uploads a file in a single request. The base64Binary attribute on fileContent encodes it
        /// as base64 text, so a 300 KB file grows to about 400 KB on the wire, and the whole
        /// message is built in memory.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void folder_uploadFileAsByteArray(string accessToken, long entryId, string fileUploadDataItemName, string fileName, [System.Xml.Serialization.SoapElementAttribute(DataType="base64Binary")] byte[] fileContent) {
            // Five arguments in the order of the parameter list. fileUploadDataItemName and
            // fileName are separate strings, and both are sent as given.
            this.Invoke("folder_uploadFileAsByteArray", new object[] {
                        accessToken,
                        entryId,
                        fileUploadDataItemName,
                        fileName,
                        fileContent});
        }
        
        /// <summary>
        /// Null-userState overload of the asynchronous upload.
        /// </summary>
        public void folder_uploadFileAsByteArrayAsync(string accessToken, long entryId, string fileUploadDataItemName, string fileName, byte[] fileContent) {
            this.folder_uploadFileAsByteArrayAsync(accessToken, entryId, fileUploadDataItemName, fileName, fileContent, null);
        }
        
        /// <summary>
        /// Asynchronous upload, reported through folder_uploadFileAsByteArrayCompleted. The
        /// fileContent array is handed to the base class as is, so the caller should leave it
        /// unchanged until completion.
        /// </summary>
        public void folder_uploadFileAsByteArrayAsync(string accessToken, long entryId, string fileUploadDataItemName, string fileName, byte[] fileContent, object userState) {
            // The callback is created once per instance.
            if ((this.folder_uploadFileAsByteArrayOperationCompleted == null)) {
                this.folder_uploadFileAsByteArrayOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_uploadFileAsByteArrayOperationCompleted);
            }
            // The argument order must match the blocking folder_uploadFileAsByteArray, because the
            // base class applies that method's encoding to each position.
            this.InvokeAsync("folder_uploadFileAsByteArray", new object[] {
                        accessToken,
                        entryId,
                        fileUploadDataItemName,
                        fileName,
                        fileContent}, this.folder_uploadFileAsByteArrayOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for uploads.
        /// </summary>
        private void Onfolder_uploadFileAsByteArrayOperationCompleted(object arg) {
            if ((this.folder_uploadFileAsByteArrayCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Status-only event; Error reports a failed upload.
                this.folder_uploadFileAsByteArrayCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Returns ids of entries created or updated between startTime and endTime for the given
        /// family, read from folder_getCreatedOrUpdatedEntriesReturn.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("folder_getCreatedOrUpdatedEntriesReturn")]
        public long[] folder_getCreatedOrUpdatedEntries(string accessToken, string family, System.DateTime startTime, System.DateTime endTime) {
            // No check here that startTime precedes endTime; both values are sent as given.
            object[] results = this.Invoke("folder_getCreatedOrUpdatedEntries", new object[] {
                        accessToken,
                        family,
                        startTime,
                        endTime});
            // The reply is cast to a long array and may be null rather than empty.
            return ((long[])(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void folder_getCreatedOrUpdatedEntriesAsync(string accessToken, string family, System.DateTime startTime, System.DateTime endTime) {
            this.folder_getCreatedOrUpdatedEntriesAsync(accessToken, family, startTime, endTime, null);
        }
        
        /// <summary>
        /// Asynchronous form. The ids arrive inside
        /// folder_getCreatedOrUpdatedEntriesCompletedEventArgs.
        /// </summary>
        public void folder_getCreatedOrUpdatedEntriesAsync(string accessToken, string family, System.DateTime startTime, System.DateTime endTime, object userState) {
            // Lazily creates the shared callback.
            if ((this.folder_getCreatedOrUpdatedEntriesOperationCompleted == null)) {
                this.folder_getCreatedOrUpdatedEntriesOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_getCreatedOrUpdatedEntriesOperationCompleted);
            }
            // Four arguments in the order of the blocking method: token, family, start, end.
            this.InvokeAsync("folder_getCreatedOrUpdatedEntries", new object[] {
                        accessToken,
                        family,
                        startTime,
                        endTime}, this.folder_getCreatedOrUpdatedEntriesOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion handler for the created-or-updated query.
        /// </summary>
        private void Onfolder_getCreatedOrUpdatedEntriesOperationCompleted(object arg) {
            if ((this.folder_getCreatedOrUpdatedEntriesCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Results is forwarded so that the handler can read the id array.
                this.folder_getCreatedOrUpdatedEntriesCompleted(this, new folder_getCreatedOrUpdatedEntriesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Same shape as the created-or-updated query, but returns ids from
        /// folder_getDeletedEntriesReturn for entries deleted in the time window.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("folder_getDeletedEntriesReturn")]
        public long[] folder_getDeletedEntries(string accessToken, string family, System.DateTime startTime, System.DateTime endTime) {
            // Token, family, startTime and endTime go out in this order, and any window is
            // accepted on this side.
            object[] results = this.Invoke("folder_getDeletedEntries", new object[] {
                        accessToken,
                        family,
                        startTime,
                        endTime});
            // The cast yields null when the reply held no array.
            return ((long[])(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState.
        /// </summary>
        public void folder_getDeletedEntriesAsync(string accessToken, string family, System.DateTime startTime, System.DateTime endTime) {
            this.folder_getDeletedEntriesAsync(accessToken, family, startTime, endTime, null);
        }
        
        /// <summary>
        /// Asynchronous form of the deleted-entries query, reported through
        /// folder_getDeletedEntriesCompleted.
        /// </summary>
        public void folder_getDeletedEntriesAsync(string accessToken, string family, System.DateTime startTime, System.DateTime endTime, object userState) {
            // The callback field is filled on the first call and reused afterwards.
            if ((this.folder_getDeletedEntriesOperationCompleted == null)) {
                this.folder_getDeletedEntriesOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_getDeletedEntriesOperationCompleted);
            }
            // The four arguments follow the blocking folder_getDeletedEntries parameter order,
            // which the base class relies on when serialising them.
            this.InvokeAsync("folder_getDeletedEntries", new object[] {
                        accessToken,
                        family,
                        startTime,
                        endTime}, this.folder_getDeletedEntriesOperationCompleted, userState);
        }
    }
}
