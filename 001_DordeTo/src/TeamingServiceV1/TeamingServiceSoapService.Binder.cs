/*
 * Client-side SOAP proxy for the remote binder operations: reading binders, changing their
 * settings, members and owner, copying, moving, deleting, restoring, indexing, and a non-blocking
 * file upload. Most operations come as a blocking method and two Async overloads. The blocking
 * method calls Invoke with the operation name and an ordered argument array, then casts results[0]
 * when a value is returned. The Async overloads call InvokeAsync with a cached SendOrPostCallback,
 * whose On...OperationCompleted handler turns the base class's completion data into the matching
 * Completed event. Subscribe to that event before starting a call, because a completion with no
 * subscriber is dropped. Every operation takes accessToken as its first argument. The SoapInclude
 * attributes on the class name the types the SOAP-encoded serializer must know in order to write
 * and read these messages.
 */
using System.ComponentModel;
using System.Diagnostics;
using System.Web.Services;
using System.Web.Services.Protocols;
using System.Xml.Serialization;

namespace DordeTo.TeamingServiceV1 {
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(Attachment))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(PrincipalBrief))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(TemplateBrief))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(TrashBrief))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(DayAndPosition))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(DefinableEntity))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(Field))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(FileVersion))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(FunctionMembership))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(SubscriptionStyle))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(Workflow))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(WorkflowResponse))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(AbstractPageableCollection))]
    public partial class TeamingServiceSoapService : Microsoft.Web.Services3.WebServicesClientProtocol {

        /// <summary>
        /// Starts a non-blocking binder_uploadFile request and returns at once; the outcome arrives
        /// later through binder_uploadFileCompleted. userState identifies this call to the
        /// completion handler and to the base class's CancelAsync. The base class rejects a second
        /// pending call on this proxy instance that reuses the same userState object, so concurrent
        /// uploads each need their own userState.
        /// </summary>
        public void binder_uploadFileAsync(string accessToken, long binderId, string fileUploadDataItemName, string fileName, object userState) {
            // The delegate is created only on the first call and then kept in the field, so every
            // later upload reuses the same SendOrPostCallback instead of allocating a new one.
            if ((this.binder_uploadFileOperationCompleted == null)) {
                this.binder_uploadFileOperationCompleted = new System.Threading.SendOrPostCallback(this.Onbinder_uploadFileOperationCompleted);
            }
            // Arguments are serialized by position, so this array must keep the parameter order
            // the server operation expects. Reordering it would put values into the wrong SOAP
            // parts without any compile error. The base class posts the callback through the
            // synchronization context that was current when the call started, so in a UI
            // application the completion runs on that UI thread.
            this.InvokeAsync("binder_uploadFile", new object[] {
                        accessToken,
                        binderId,
                        fileUploadDataItemName,
                        fileName}, this.binder_uploadFileOperationCompleted, userState);
        }
        
        /// <summary>
        /// Runs when the upload finishes, fails or is cancelled. This operation returns no value,
        /// so the handler only turns the base class's InvokeCompletedEventArgs into a plain
        /// AsyncCompletedEventArgs.
        /// </summary>
        private void Onbinder_uploadFileOperationCompleted(object arg) {
            // With no subscriber the completion is discarded, including any fault carried in
            // Error, so a failed upload can pass unnoticed unless a handler was attached
            // beforehand.
            if ((this.binder_uploadFileCompleted != null)) {
                // The cast holds because InvokeAsync always passes InvokeCompletedEventArgs to the
                // callback it was given.
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Error, Cancelled and UserState are copied through unchanged. A handler should
                // check Error and Cancelled before treating the upload as done.
                this.binder_uploadFileCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Blocking fetch of one binder by numeric id. The attribute marks the call as RPC-style
        /// SOAP with an empty SOAPAction and fixes the request and response namespaces; the server
        /// matches messages on these, so they must not change. The return value is read from the
        /// binder_getBinderReturn element. A SOAP fault from the server is thrown from Invoke as an
        /// exception, not turned into a null result.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("binder_getBinderReturn")]
        public Binder binder_getBinder(string accessToken, long binderId, bool includeAttachments) {
            // Invoke blocks the calling thread until the response is parsed, the request fails, or
            // the proxy's timeout elapses.
            object[] results = this.Invoke("binder_getBinder", new object[] {
                        accessToken,
                        binderId,
                        includeAttachments});
            // An RPC response carries a single return part, so results[0] is the deserialized
            // Binder. A nil return element yields null here, because casting null to a reference
            // type does not throw.
            return ((Binder)(results[0]));
        }
        
        /// <summary>
        /// Passes a null userState. Two calls that both use null count as the same state, so only
        /// one such call can be pending on this instance at a time.
        /// </summary>
        public void binder_getBinderAsync(string accessToken, long binderId, bool includeAttachments) {
            this.binder_getBinderAsync(accessToken, binderId, includeAttachments, null);
        }
        
        /// <summary>
        /// Follows the same order as the other starters: make sure the cached callback exists,
        /// queue the request, and return without waiting.
        /// </summary>
        public void binder_getBinderAsync(string accessToken, long binderId, bool includeAttachments, object userState) {
            if ((this.binder_getBinderOperationCompleted == null)) {
                this.binder_getBinderOperationCompleted = new System.Threading.SendOrPostCallback(this.Onbinder_getBinderOperationCompleted);
            }
            // This array must match the one built in binder_getBinder, so the blocking and
            // non-blocking paths send identical messages.
            this.InvokeAsync("binder_getBinder", new object[] {
                        accessToken,
                        binderId,
                        includeAttachments}, this.binder_getBinderOperationCompleted, userState);
        }
        
        /// <summary>
        /// Unlike the handlers for void operations, this one passes invokeArgs.Results into
        /// binder_getBinderCompletedEventArgs, which is how subscribers receive the fetched binder.
        /// </summary>
        private void Onbinder_getBinderOperationCompleted(object arg) {
            if ((this.binder_getBinderCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Results is handed over as the raw object array; element 0 holds the Binder, just
                // as results[0] does in the blocking method.
                this.binder_getBinderCompleted(this, new binder_getBinderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Same lookup as binder_getBinder, but the binder is addressed by a path string instead of
        /// an id. The string is sent exactly as given: no trimming, escaping or null check happens
        /// on the client.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("binder_getBinderByPathNameReturn")]
        public Binder binder_getBinderByPathName(string accessToken, string pathName, bool includeAttachments) {
            // pathName takes the second slot, where binder_getBinder puts binderId. The server
            // tells the two operations apart by the operation name, not by argument types.
            object[] results = this.Invoke("binder_getBinderByPathName", new object[] {
                        accessToken,
                        pathName,
                        includeAttachments});
            // A path that matches nothing reaches the caller either as a thrown SOAP exception or
            // as null, depending on what the server sends back. Callers should handle both
            // outcomes.
            return ((Binder)(results[0]));
        }
        
        public void binder_getBinderByPathNameAsync(string accessToken, string pathName, bool includeAttachments) {
            // Passes null userState; the pending-call limit described for the other null-state
            // overloads applies here as well.
            this.binder_getBinderByPathNameAsync(accessToken, pathName, includeAttachments, null);
        }
        
        public void binder_getBinderByPathNameAsync(string accessToken, string pathName, bool includeAttachments, object userState) {
            // Cached separately from the getBinder callback, so each operation's completion is
            // routed to its own handler and event.
            if ((this.binder_getBinderByPathNameOperationCompleted == null)) {
                this.binder_getBinderByPathNameOperationCompleted = new System.Threading.SendOrPostCallback(this.Onbinder_getBinderByPathNameOperationCompleted);
            }
            this.InvokeAsync("binder_getBinderByPathName", new object[] {
                        accessToken,
                        pathName,
                        includeAttachments}, this.binder_getBinderByPathNameOperationCompleted, userState);
        }
        
        /// <summary>
        /// Forwards the results array, error and cancellation flag to
        /// binder_getBinderByPathNameCompleted. Nothing is raised when no handler is attached.
        /// </summary>
        private void Onbinder_getBinderByPathNameOperationCompleted(object arg) {
            if ((this.binder_getBinderByPathNameCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.binder_getBinderByPathNameCompleted(this, new binder_getBinderByPathNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Fetches the subscription record for one binder. The returned Subscription may carry
        /// SubscriptionStyle values, which is why that type appears among the class's SoapInclude
        /// attributes.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("binder_getSubscriptionReturn")]
        public Subscription binder_getSubscription(string accessToken, long binderId) {
            object[] results = this.Invoke("binder_getSubscription", new object[] {
                        accessToken,
                        binderId});
            // The cast requires the response part to deserialize to Subscription. A response of
            // another type makes this line throw InvalidCastException.
            return ((Subscription)(results[0]));
        }
        
        public void binder_getSubscriptionAsync(string accessToken, long binderId) {
            this.binder_getSubscriptionAsync(accessToken, binderId, null);
        }
        
        /// <summary>
        /// The userState passed here comes back unchanged in the completed event's UserState, so a
        /// caller watching several binders can match each result to its binder.
        /// </summary>
        public void binder_getSubscriptionAsync(string accessToken, long binderId, object userState) {
            if ((this.binder_getSubscriptionOperationCompleted == null)) {
                this.binder_getSubscriptionOperationCompleted = new System.Threading.SendOrPostCallback(this.Onbinder_getSubscriptionOperationCompleted);
            }
            this.InvokeAsync("binder_getSubscription", new object[] {
                        accessToken,
                        binderId}, this.binder_getSubscriptionOperationCompleted, userState);
        }
        
        /// <summary>
        /// Wraps Results in binder_getSubscriptionCompletedEventArgs, so handlers receive the
        /// subscription without touching the raw array.
        /// </summary>
        private void Onbinder_getSubscriptionOperationCompleted(object arg) {
            if ((this.binder_getSubscriptionCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.binder_getSubscriptionCompleted(this, new binder_getSubscriptionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Sends a Subscription for a binder and waits for acknowledgement. There is no return
        /// part, so Invoke's result is ignored, and success means only that no exception was
        /// thrown.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void binder_setSubscription(string accessToken, long binderId, Subscription subscription) {
            // The Subscription instance itself, not a copy, goes into the argument array, and the
            // serializer reads its fields when the request is written.
            this.Invoke("binder_setSubscription", new object[] {
                        accessToken,
                        binderId,
                        subscription});
        }
        
        public void binder_setSubscriptionAsync(string accessToken, long binderId, Subscription subscription) {
            this.binder_setSubscriptionAsync(accessToken, binderId, subscription, null);
        }
        
        /// <summary>
        /// Because the Subscription object is read during serialization, changing it before the
        /// completion event fires could change what is sent.
        /// </summary>
        public void binder_setSubscriptionAsync(string accessToken, long binderId, Subscription subscription, object userState) {
            if ((this.binder_setSubscriptionOperationCompleted == null)) {
                this.binder_setSubscriptionOperationCompleted = new System.Threading.SendOrPostCallback(this.Onbinder_setSubscriptionOperationCompleted);
            }
            this.InvokeAsync("binder_setSubscription", new object[] {
                        accessToken,
                        binderId,
                        subscription}, this.binder_setSubscriptionOperationCompleted, userState);
        }
        
        /// <summary>
        /// No value comes back from this operation, so the plain AsyncCompletedEventArgs carries
        /// only Error, Cancelled and UserState.
        /// </summary>
        private void Onbinder_setSubscriptionOperationCompleted(object arg) {
            if ((this.binder_setSubscriptionCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.binder_setSubscriptionCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Sends two string arrays for one binder in a single request. The arrays are serialized as
        /// given; the client does not check their lengths or whether they match each other.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void binder_setDefinitions(string accessToken, long binderId, string[] definitionIds, string[] workflowAssociations) {
            // definitionIds must come before workflowAssociations. Both have the type string[], so
            // swapping them compiles but sends each list under the other's name.
            this.Invoke("binder_setDefinitions", new object[] {
                        accessToken,
                        binderId,
                        definitionIds,
                        workflowAssociations});
        }
        
        public void binder_setDefinitionsAsync(string accessToken, long binderId, string[] definitionIds, string[] workflowAssociations) {
            this.binder_setDefinitionsAsync(accessToken, binderId, definitionIds, workflowAssociations, null);
        }
        
        /// <summary>
        /// Same argument order as the blocking method. The completion only reports error or
        /// cancellation, because the operation returns nothing.
        /// </summary>
        public void binder_setDefinitionsAsync(string accessToken, long binderId, string[] definitionIds, string[] workflowAssociations, object userState) {
            if ((this.binder_setDefinitionsOperationCompleted == null)) {
                this.binder_setDefinitionsOperationCompleted = new System.Threading.SendOrPostCallback(this.Onbinder_setDefinitionsOperationCompleted);
            }
            this.InvokeAsync("binder_setDefinitions", new object[] {
                        accessToken,
                        binderId,
                        definitionIds,
                        workflowAssociations}, this.binder_setDefinitionsOperationCompleted, userState);
        }
        
        /// <summary>
        /// A handler attached after the call finishes gets nothing, since the event is raised once,
        /// at completion.
        /// </summary>
        private void Onbinder_setDefinitionsOperationCompleted(object arg) {
            if ((this.binder_setDefinitionsCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.binder_setDefinitionsCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Sends a list of member names for one binder. The names travel as plain strings, and the
        /// client does not resolve them to ids or remove duplicates.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void binder_setTeamMembers(string accessToken, long binderId, string[] memberNames) {
            // An empty array is still sent as an array with no elements. What that means is up to
            // the server; this proxy treats it like any other list.
            this.Invoke("binder_setTeamMembers", new object[] {
                        accessToken,
                        binderId,
                        memberNames});
        }
        
        public void binder_setTeamMembersAsync(string accessToken, long binderId, string[] memberNames) {
            this.binder_setTeamMembersAsync(accessToken, binderId, memberNames, null);
        }
        
        /// <summary>
        /// The caller's array reference is put into the argument array as it is, so it should not
        /// be reused or changed until binder_setTeamMembersCompleted fires.
        /// </summary>
        public void binder_setTeamMembersAsync(string accessToken, long binderId, string[] memberNames, object userState) {
            if ((this.binder_setTeamMembersOperationCompleted == null)) {
                this.binder_setTeamMembersOperationCompleted = new System.Threading.SendOrPostCallback(this.Onbinder_setTeamMembersOperationCompleted);
            }
            this.InvokeAsync("binder_setTeamMembers", new object[] {
                        accessToken,
                        binderId,
                        memberNames}, this.binder_setTeamMembersOperationCompleted, userState);
        }
        
        /// <summary>
        /// Raises binder_setTeamMembersCompleted with only status information; there is no result
        /// to unwrap.
        /// </summary>
        private void Onbinder_setTeamMembersOperationCompleted(object arg) {
            if ((this.binder_setTeamMembersCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.binder_setTeamMembersCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Sends one boolean flag for a binder. Both true and false are always sent explicitly, so
        /// there is no "unchanged" state on the wire.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void binder_setFunctionMembershipInherited(string accessToken, long binderId, bool inherit) {
            // The flag takes the third slot, after accessToken and binderId.
            this.Invoke("binder_setFunctionMembershipInherited", new object[] {
                        accessToken,
                        binderId,
                        inherit});
        }
        
        public void binder_setFunctionMembershipInheritedAsync(string accessToken, long binderId, bool inherit) {
            this.binder_setFunctionMembershipInheritedAsync(accessToken, binderId, inherit, null);
        }
        
        /// <summary>
        /// Uses its own cached callback field, so a pending call here never shares a handler with
        /// binder_setFunctionMembership.
        /// </summary>
        public void binder_setFunctionMembershipInheritedAsync(string accessToken, long binderId, bool inherit, object userState) {
            if ((this.binder_setFunctionMembershipInheritedOperationCompleted == null)) {
                this.binder_setFunctionMembershipInheritedOperationCompleted = new System.Threading.SendOrPostCallback(this.Onbinder_setFunctionMembershipInheritedOperationCompleted);
            }
            this.InvokeAsync("binder_setFunctionMembershipInherited", new object[] {
                        accessToken,
                        binderId,
                        inherit}, this.binder_setFunctionMembershipInheritedOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion carries no result, only Error, Cancelled and UserState.
        /// </summary>
        private void Onbinder_setFunctionMembershipInheritedOperationCompleted(object arg) {
            if ((this.binder_setFunctionMembershipInheritedCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.binder_setFunctionMembershipInheritedCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Sends two ids for one change: binderId picks the binder and userId the new value. Both
        /// have the type long, so swapping them at a call site compiles.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void binder_setOwner(string accessToken, long binderId, long userId) {
            // The order binderId then userId is what the server reads. Passing (42, 7) sends
            // binder 42 and user 7; the reverse would target binder 7.
            this.Invoke("binder_setOwner", new object[] {
                        accessToken,
                        binderId,
                        userId});
        }
        
        public void binder_setOwnerAsync(string accessToken, long binderId, long userId) {
            this.binder_setOwnerAsync(accessToken, binderId, userId, null);
        }
        
        /// <summary>
        /// The argument order here must stay in step with binder_setOwner, or the two paths would
        /// send different messages.
        /// </summary>
        public void binder_setOwnerAsync(string accessToken, long binderId, long userId, object userState) {
            if ((this.binder_setOwnerOperationCompleted == null)) {
                this.binder_setOwnerOperationCompleted = new System.Threading.SendOrPostCallback(this.Onbinder_setOwnerOperationCompleted);
            }
            this.InvokeAsync("binder_setOwner", new object[] {
                        accessToken,
                        binderId,
                        userId}, this.binder_setOwnerOperationCompleted, userState);
        }
        
        /// <summary>
        /// Only reports completion status; any server error is available to subscribers through
        /// Error.
        /// </summary>
        private void Onbinder_setOwnerOperationCompleted(object arg) {
            if ((this.binder_setOwnerCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.binder_setOwnerCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Sends a request for one binder and waits for acknowledgement, with nothing returned.
        /// Compare binder_indexTree, which returns an id array.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void binder_indexBinder(string accessToken, long binderId) {
            // Only two parts are sent; there is no flag for child binders in this operation.
            this.Invoke("binder_indexBinder", new object[] {
                        accessToken,
                        binderId});
        }
        
        public void binder_indexBinderAsync(string accessToken, long binderId) {
            this.binder_indexBinderAsync(accessToken, binderId, null);
        }
        
        /// <summary>
        /// The request is queued without blocking the caller, and completion is reported through
        /// binder_indexBinderCompleted.
        /// </summary>
        public void binder_indexBinderAsync(string accessToken, long binderId, object userState) {
            if ((this.binder_indexBinderOperationCompleted == null)) {
                this.binder_indexBinderOperationCompleted = new System.Threading.SendOrPostCallback(this.Onbinder_indexBinderOperationCompleted);
            }
            this.InvokeAsync("binder_indexBinder", new object[] {
                        accessToken,
                        binderId}, this.binder_indexBinderOperationCompleted, userState);
        }
        
        /// <summary>
        /// Builds a plain AsyncCompletedEventArgs, since the operation has no return part.
        /// </summary>
        private void Onbinder_indexBinderOperationCompleted(object arg) {
            if ((this.binder_indexBinderCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.binder_indexBinderCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Like binder_indexBinder, but the server returns an array of ids read from the
        /// binder_indexTreeReturn element.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("binder_indexTreeReturn")]
        public long[] binder_indexTree(string accessToken, long binderId) {
            object[] results = this.Invoke("binder_indexTree", new object[] {
                        accessToken,
                        binderId});
            // If the server returns the ids 5 and 9, results[0] is a long[] of length 2 holding
            // {5, 9}. An empty array or null is passed through unchanged, so callers should check
            // for null before indexing.
            return ((long[])(results[0]));
        }
        
        public void binder_indexTreeAsync(string accessToken, long binderId) {
            this.binder_indexTreeAsync(accessToken, binderId, null);
        }
        
        /// <summary>
        /// The id array comes back later through binder_indexTreeCompleted instead of as a return
        /// value.
        /// </summary>
        public void binder_indexTreeAsync(string accessToken, long binderId, object userState) {
            if ((this.binder_indexTreeOperationCompleted == null)) {
                this.binder_indexTreeOperationCompleted = new System.Threading.SendOrPostCallback(this.Onbinder_indexTreeOperationCompleted);
            }
            this.InvokeAsync("binder_indexTree", new object[] {
                        accessToken,
                        binderId}, this.binder_indexTreeOperationCompleted, userState);
        }
        
        /// <summary>
        /// Passes Results on to binder_indexTreeCompletedEventArgs, so subscribers can read the id
        /// array after checking Error.
        /// </summary>
        private void Onbinder_indexTreeOperationCompleted(object arg) {
            if ((this.binder_indexTreeCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.binder_indexTreeCompleted(this, new binder_indexTreeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Paged fetch of one binder's team members. explodeGroups, firstRecord and maxRecords are
        /// forwarded unchanged, and the server applies them. Fetching the next page means calling
        /// again with firstRecord advanced by the number of records already read; for example, 0
        /// with 20 and then 20 with 20.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("binder_getTeamMembersReturn")]
        public TeamMemberCollection binder_getTeamMembers(string accessToken, long binderId, bool explodeGroups, int firstRecord, int maxRecords) {
            // The client does no range check, so negative or zero values for firstRecord or
            // maxRecords reach the server exactly as given.
            object[] results = this.Invoke("binder_getTeamMembers", new object[] {
                        accessToken,
                        binderId,
                        explodeGroups,
                        firstRecord,
                        maxRecords});
            // TeamMemberCollection is returned as deserialized. Whatever paging fields it carries
            // come from the server, not from this proxy.
            return ((TeamMemberCollection)(results[0]));
        }
        
        public void binder_getTeamMembersAsync(string accessToken, long binderId, bool explodeGroups, int firstRecord, int maxRecords) {
            this.binder_getTeamMembersAsync(accessToken, binderId, explodeGroups, firstRecord, maxRecords, null);
        }
        
        /// <summary>
        /// The five arguments are queued in the same order as the blocking method; getting the two
        /// ints out of order would ask for a different page with no error.
        /// </summary>
        public void binder_getTeamMembersAsync(string accessToken, long binderId, bool explodeGroups, int firstRecord, int maxRecords, object userState) {
            if ((this.binder_getTeamMembersOperationCompleted == null)) {
                this.binder_getTeamMembersOperationCompleted = new System.Threading.SendOrPostCallback(this.Onbinder_getTeamMembersOperationCompleted);
            }
            this.InvokeAsync("binder_getTeamMembers", new object[] {
                        accessToken,
                        binderId,
                        explodeGroups,
                        firstRecord,
                        maxRecords}, this.binder_getTeamMembersOperationCompleted, userState);
        }
        
        /// <summary>
        /// Wraps Results in binder_getTeamMembersCompletedEventArgs so the collection reaches
        /// subscribers after the call.
        /// </summary>
        private void Onbinder_getTeamMembersOperationCompleted(object arg) {
            if ((this.binder_getTeamMembersCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.binder_getTeamMembersCompleted(this, new binder_getTeamMembersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Sends a Binder object describing a new binder and returns the long read from
        /// binder_addBinderReturn.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("binder_addBinderReturn")]
        public long binder_addBinder(string accessToken, Binder binder) {
            object[] results = this.Invoke("binder_addBinder", new object[] {
                        accessToken,
                        binder});
            // Unboxing requires a boxed long. A response without a value makes results[0] null,
            // and this cast then throws NullReferenceException rather than returning 0.
            return ((long)(results[0]));
        }
        
        public void binder_addBinderAsync(string accessToken, Binder binder) {
            this.binder_addBinderAsync(accessToken, binder, null);
        }
        
        /// <summary>
        /// The new binder's id is not returned here; it arrives in binder_addBinderCompleted.
        /// </summary>
        public void binder_addBinderAsync(string accessToken, Binder binder, object userState) {
            if ((this.binder_addBinderOperationCompleted == null)) {
                this.binder_addBinderOperationCompleted = new System.Threading.SendOrPostCallback(this.Onbinder_addBinderOperationCompleted);
            }
            this.InvokeAsync("binder_addBinder", new object[] {
                        accessToken,
                        binder}, this.binder_addBinderOperationCompleted, userState);
        }
        
        /// <summary>
        /// The completed event args receive the raw Results, where element 0 is the boxed id.
        /// </summary>
        private void Onbinder_addBinderOperationCompleted(object arg) {
            if ((this.binder_addBinderCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.binder_addBinderCompleted(this, new binder_addBinderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Copies the binder sourceId under destinationId, with cascade sent as a flag, and returns
        /// the long read from binder_copyBinderReturn.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("binder_copyBinderReturn")]
        public long binder_copyBinder(string accessToken, long sourceId, long destinationId, bool cascade) {
            // sourceId and destinationId are both long, so swapping them compiles. Calling with
            // (10, 20) sends source 10 and destination 20.
            object[] results = this.Invoke("binder_copyBinder", new object[] {
                        accessToken,
                        sourceId,
                        destinationId,
                        cascade});
            // The same unboxing rule as binder_addBinder applies: a missing value throws here
            // rather than yielding 0.
            return ((long)(results[0]));
        }
        
        public void binder_copyBinderAsync(string accessToken, long sourceId, long destinationId, bool cascade) {
            this.binder_copyBinderAsync(accessToken, sourceId, destinationId, cascade, null);
        }
        
        /// <summary>
        /// The returned id arrives through binder_copyBinderCompleted, so callers that need it must
        /// subscribe to that event, not to a status-only one.
        /// </summary>
        public void binder_copyBinderAsync(string accessToken, long sourceId, long destinationId, bool cascade, object userState) {
            if ((this.binder_copyBinderOperationCompleted == null)) {
                this.binder_copyBinderOperationCompleted = new System.Threading.SendOrPostCallback(this.Onbinder_copyBinderOperationCompleted);
            }
            this.InvokeAsync("binder_copyBinder", new object[] {
                        accessToken,
                        sourceId,
                        destinationId,
                        cascade}, this.binder_copyBinderOperationCompleted, userState);
        }
        
        /// <summary>
        /// Passes Results on to binder_copyBinderCompletedEventArgs.
        /// </summary>
        private void Onbinder_copyBinderOperationCompleted(object arg) {
            if ((this.binder_copyBinderCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.binder_copyBinderCompleted(this, new binder_copyBinderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Deletes one binder, with deleteMirroredSource sent as a flag. Success is signalled only
        /// by Invoke returning without an exception.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void binder_deleteBinder(string accessToken, long binderId, bool deleteMirroredSource) {
            this.Invoke("binder_deleteBinder", new object[] {
                        accessToken,
                        binderId,
                        deleteMirroredSource});
        }
        
        /// <summary>
        /// Passes null userState, with the one-pending-null-call limit that follows from it.
        /// </summary>
        public void binder_deleteBinderAsync(string accessToken, long binderId, bool deleteMirroredSource) {
            this.binder_deleteBinderAsync(accessToken, binderId, deleteMirroredSource, null);
        }
        
        public void binder_deleteBinderAsync(string accessToken, long binderId, bool deleteMirroredSource, object userState) {
            if ((this.binder_deleteBinderOperationCompleted == null)) {
                this.binder_deleteBinderOperationCompleted = new System.Threading.SendOrPostCallback(this.Onbinder_deleteBinderOperationCompleted);
            }
            this.InvokeAsync("binder_deleteBinder", new object[] {
                        accessToken,
                        binderId,
                        deleteMirroredSource}, this.binder_deleteBinderOperationCompleted, userState);
        }
        
        /// <summary>
        /// Status-only completion; check Error before treating the binder as deleted.
        /// </summary>
        private void Onbinder_deleteBinderOperationCompleted(object arg) {
            if ((this.binder_deleteBinderCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.binder_deleteBinderCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// A separate remote operation that takes only a binder id. This class does not enforce any
        /// order between it and binder_deleteBinder or binder_restoreBinder; each is an independent
        /// request.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void binder_preDeleteBinder(string accessToken, long binderId) {
            this.Invoke("binder_preDeleteBinder", new object[] {
                        accessToken,
                        binderId});
        }
        
        public void binder_preDeleteBinderAsync(string accessToken, long binderId) {
            this.binder_preDeleteBinderAsync(accessToken, binderId, null);
        }
        
        /// <summary>
        /// Queued like the other void operations. Completion goes to
        /// binder_preDeleteBinderCompleted.
        /// </summary>
        public void binder_preDeleteBinderAsync(string accessToken, long binderId, object userState) {
            if ((this.binder_preDeleteBinderOperationCompleted == null)) {
                this.binder_preDeleteBinderOperationCompleted = new System.Threading.SendOrPostCallback(this.Onbinder_preDeleteBinderOperationCompleted);
            }
            this.InvokeAsync("binder_preDeleteBinder", new object[] {
                        accessToken,
                        binderId}, this.binder_preDeleteBinderOperationCompleted, userState);
        }
        
        /// <summary>
        /// Only Error, Cancelled and UserState are passed on; there is no result.
        /// </summary>
        private void Onbinder_preDeleteBinderOperationCompleted(object arg) {
            if ((this.binder_preDeleteBinderCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.binder_preDeleteBinderCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Sends a binder id under the binder_restoreBinder operation name and waits for
        /// acknowledgement; no value is returned.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void binder_restoreBinder(string accessToken, long binderId) {
            this.Invoke("binder_restoreBinder", new object[] {
                        accessToken,
                        binderId});
        }
        
        public void binder_restoreBinderAsync(string accessToken, long binderId) {
            this.binder_restoreBinderAsync(accessToken, binderId, null);
        }
        
        /// <summary>
        /// The callback field for this operation is created once and reused by every later call.
        /// </summary>
        public void binder_restoreBinderAsync(string accessToken, long binderId, object userState) {
            if ((this.binder_restoreBinderOperationCompleted == null)) {
                this.binder_restoreBinderOperationCompleted = new System.Threading.SendOrPostCallback(this.Onbinder_restoreBinderOperationCompleted);
            }
            this.InvokeAsync("binder_restoreBinder", new object[] {
                        accessToken,
                        binderId}, this.binder_restoreBinderOperationCompleted, userState);
        }
        
        /// <summary>
        /// Raises binder_restoreBinderCompleted with status only.
        /// </summary>
        private void Onbinder_restoreBinderOperationCompleted(object arg) {
            if ((this.binder_restoreBinderCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.binder_restoreBinderCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Moves binderId under destinationId. Both are long, so argument order at call sites
        /// matters even though the compiler cannot check it.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void binder_moveBinder(string accessToken, long binderId, long destinationId) {
            this.Invoke("binder_moveBinder", new object[] {
                        accessToken,
                        binderId,
                        destinationId});
        }
        
        public void binder_moveBinderAsync(string accessToken, long binderId, long destinationId) {
            this.binder_moveBinderAsync(accessToken, binderId, destinationId, null);
        }
        
        /// <summary>
        /// Same argument order as binder_moveBinder, so both paths address the same binder and
        /// destination.
        /// </summary>
        public void binder_moveBinderAsync(string accessToken, long binderId, long destinationId, object userState) {
            if ((this.binder_moveBinderOperationCompleted == null)) {
                this.binder_moveBinderOperationCompleted = new System.Threading.SendOrPostCallback(this.Onbinder_moveBinderOperationCompleted);
            }
            this.InvokeAsync("binder_moveBinder", new object[] {
                        accessToken,
                        binderId,
                        destinationId}, this.binder_moveBinderOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion carries no data beyond status; a subscriber that needs the binder's new state
        /// must fetch it again, for example with binder_getBinder.
        /// </summary>
        private void Onbinder_moveBinderOperationCompleted(object arg) {
            if ((this.binder_moveBinderCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.binder_moveBinderCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Sends a whole Binder object for the server to apply. The client sends whatever fields
        /// the object holds and does not compare it with the server's current state.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void binder_modifyBinder(string accessToken, Binder binder) {
            // The Binder instance is placed into the argument array by reference and serialized
            // from its current field values.
            this.Invoke("binder_modifyBinder", new object[] {
                        accessToken,
                        binder});
        }
        
        public void binder_modifyBinderAsync(string accessToken, Binder binder) {
            this.binder_modifyBinderAsync(accessToken, binder, null);
        }
        
        /// <summary>
        /// Because serialization reads the object's fields, the Binder passed here should be left
        /// alone until binder_modifyBinderCompleted fires.
        /// </summary>
        public void binder_modifyBinderAsync(string accessToken, Binder binder, object userState) {
            if ((this.binder_modifyBinderOperationCompleted == null)) {
                this.binder_modifyBinderOperationCompleted = new System.Threading.SendOrPostCallback(this.Onbinder_modifyBinderOperationCompleted);
            }
            this.InvokeAsync("binder_modifyBinder", new object[] {
                        accessToken,
                        binder}, this.binder_modifyBinderOperationCompleted, userState);
        }
        
        /// <summary>
        /// Status-only completion for the modify request.
        /// </summary>
        private void Onbinder_modifyBinderOperationCompleted(object arg) {
            if ((this.binder_modifyBinderCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.binder_modifyBinderCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Sends a binder id and a file name. The name is passed as given, and the client does not
        /// check it for null or empty.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void binder_removeFile(string accessToken, long binderId, string fileName) {
            this.Invoke("binder_removeFile", new object[] {
                        accessToken,
                        binderId,
                        fileName});
        }
        
        public void binder_removeFileAsync(string accessToken, long binderId, string fileName) {
            this.binder_removeFileAsync(accessToken, binderId, fileName, null);
        }
        
        /// <summary>
        /// Queued without blocking; the outcome goes to binder_removeFileCompleted.
        /// </summary>
        public void binder_removeFileAsync(string accessToken, long binderId, string fileName, object userState) {
            if ((this.binder_removeFileOperationCompleted == null)) {
                this.binder_removeFileOperationCompleted = new System.Threading.SendOrPostCallback(this.Onbinder_removeFileOperationCompleted);
            }
            this.InvokeAsync("binder_removeFile", new object[] {
                        accessToken,
                        binderId,
                        fileName}, this.binder_removeFileOperationCompleted, userState);
        }
        
        /// <summary>
        /// A file name the server cannot match shows up only through Error on the event, so nothing
        /// else tells the caller.
        /// </summary>
        private void Onbinder_removeFileOperationCompleted(object arg) {
            if ((this.binder_removeFileCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.binder_removeFileCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Sends an array of FunctionMembership objects for one binder. The type is listed in the
        /// class's SoapInclude attributes so the SOAP-encoded serializer can write its elements.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void binder_setFunctionMembership(string accessToken, long binderId, FunctionMembership[] functionMemberships) {
            // The array is sent as given. An empty array is still a valid argument here, and the
            // server decides what it means.
            this.Invoke("binder_setFunctionMembership", new object[] {
                        accessToken,
                        binderId,
                        functionMemberships});
        }
        
        public void binder_setFunctionMembershipAsync(string accessToken, long binderId, FunctionMembership[] functionMemberships) {
            this.binder_setFunctionMembershipAsync(accessToken, binderId, functionMemberships, null);
        }
        
        /// <summary>
        /// This cached callback is separate from the one for binder_setFunctionMembershipInherited,
        /// so the two related operations report through different events.
        /// </summary>
        public void binder_setFunctionMembershipAsync(string accessToken, long binderId, FunctionMembership[] functionMemberships, object userState) {
            if ((this.binder_setFunctionMembershipOperationCompleted == null)) {
                this.binder_setFunctionMembershipOperationCompleted = new System.Threading.SendOrPostCallback(this.Onbinder_setFunctionMembershipOperationCompleted);
            }
            this.InvokeAsync("binder_setFunctionMembership", new object[] {
                        accessToken,
                        binderId,
                        functionMemberships}, this.binder_setFunctionMembershipOperationCompleted, userState);
        }
        
        /// <summary>
        /// Raises binder_setFunctionMembershipCompleted with status only, because the operation
        /// returns nothing.
        /// </summary>
        private void Onbinder_setFunctionMembershipOperationCompleted(object arg) {
            if ((this.binder_setFunctionMembershipCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.binder_setFunctionMembershipCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
    }
}
