/*
 * Client-side proxy methods for the remote definition and folder SOAP operations, each calling the
 * server by operation name through the WSE 3.0 client protocol base class. An operation comes in
 * up to three shapes: a blocking method that calls Invoke and, when the operation returns a value,
 * casts results[0]; a short Async overload that forwards with a null userState; and a full Async
 * overload that lazily caches a SendOrPostCallback and calls InvokeAsync. When an asynchronous
 * call ends, the base class posts to that cached callback. The callback wraps the raw
 * InvokeCompletedEventArgs in an operation-specific args object, or a plain
 * AsyncCompletedEventArgs for operations with no return value, and raises the matching Completed
 * event. The callback field and event belong to one operation and are shared by all calls on the
 * instance, so overlapping calls of the same operation are told apart only by their userState.
 */
namespace DordeTo.TeamingServiceV1 {
    using System.Web.Services;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;
    public partial class TeamingServiceSoapService : Microsoft.Web.Services3.WebServicesClientProtocol {
        
        /// <summary>
        /// Starts definition_getDefinitionAsXML without blocking and returns at once. The outcome
        /// arrives later through the definition_getDefinitionAsXMLCompleted event, which carries
        /// userState back so a caller with several calls in flight can match each event to its
        /// request, or cancel one through the base class's CancelAsync(userState).
        /// </summary>
        public void definition_getDefinitionAsXMLAsync(string accessToken, string definitionId, object userState) {
            // The delegate is built on the first asynchronous call and then reused by every later
            // call on this instance. It always points at the private completion handler below, so
            // creating it once is enough.
            if ((this.definition_getDefinitionAsXMLOperationCompleted == null)) {
                // SendOrPostCallback is the shape the base class uses to post completion back
                // through the synchronization context captured when the call started.
                this.definition_getDefinitionAsXMLOperationCompleted = new System.Threading.SendOrPostCallback(this.Ondefinition_getDefinitionAsXMLOperationCompleted);
            }
            // The operation name string is what the base class uses to find the serialization
            // metadata for the call, so it must match the name of this class's
            // SoapRpcMethod-marked method for the operation. The array must list arguments in that
            // method's parameter order: accessToken first, then definitionId.
            this.InvokeAsync("definition_getDefinitionAsXML", new object[] {
                        accessToken,
                        definitionId}, this.definition_getDefinitionAsXMLOperationCompleted, userState);
        }
        
        /// <summary>
        /// Runs on the synchronization context captured by InvokeAsync, for example the UI thread
        /// in a forms application, so a handler can touch controls directly. With no handler
        /// attached it does nothing, and the result and any error of the call are dropped without
        /// notice.
        /// </summary>
        private void Ondefinition_getDefinitionAsXMLOperationCompleted(object arg) {
            if ((this.definition_getDefinitionAsXMLCompleted != null)) {
                // The base class hands this callback an InvokeCompletedEventArgs. Its Results
                // holds the deserialized return values, Error holds a SOAP fault or transport
                // exception, and Cancelled shows whether CancelAsync stopped the call.
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Re-wraps the four raw values in the args class named for this operation, so
                // handlers receive the reply through that type instead of indexing the object
                // array themselves.
                this.definition_getDefinitionAsXMLCompleted(this, new definition_getDefinitionAsXMLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// RPC-style binding with an empty SOAPAction; the request and response wrapper elements
        /// are placed in the service's v1 namespace. The return attribute below names the response
        /// element the value is read from, so it must match the element name the server sends.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("definition_getDefinitionsReturn")]
        public DefinitionCollection definition_getDefinitions(string accessToken) {
            // Blocks the calling thread until the reply arrives. A SOAP fault surfaces as a
            // SoapException and a network failure as a WebException, so nothing is returned on
            // failure.
            object[] results = this.Invoke("definition_getDefinitions", new object[] {
                        accessToken});
            // results holds the return value at index 0, deserialized as DefinitionCollection
            // because that is the declared return type. The cast therefore matches as long as the
            // signature and this cast change together; a nil reply gives null.
            return ((DefinitionCollection)(results[0]));
        }
        
        /// <summary>
        /// Passes null as userState, so the completion event for this call cannot be told apart
        /// from any other null-state call of the same operation still running.
        /// </summary>
        public void definition_getDefinitionsAsync(string accessToken) {
            this.definition_getDefinitionsAsync(accessToken, null);
        }
        
        /// <summary>
        /// Same lazy-callback pattern as the other asynchronous starters; here only accessToken
        /// travels to the server, and the collection comes back in the completion args.
        /// </summary>
        public void definition_getDefinitionsAsync(string accessToken, object userState) {
            // Null only before the first asynchronous definition_getDefinitions call on this
            // instance; afterwards the cached delegate is reused.
            if ((this.definition_getDefinitionsOperationCompleted == null)) {
                this.definition_getDefinitionsOperationCompleted = new System.Threading.SendOrPostCallback(this.Ondefinition_getDefinitionsOperationCompleted);
            }
            this.InvokeAsync("definition_getDefinitions", new object[] {
                        accessToken}, this.definition_getDefinitionsOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion path for definition_getDefinitions. It raises
        /// definition_getDefinitionsCompleted with the raw results, or does nothing when no handler
        /// is attached.
        /// </summary>
        private void Ondefinition_getDefinitionsOperationCompleted(object arg) {
            if ((this.definition_getDefinitionsCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Results, Error, Cancelled and UserState pass through unchanged; reading the
                // collection is left to the args class.
                this.definition_getDefinitionsCompleted(this, new definition_getDefinitionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Same RPC binding as the other operations; the return element name ties this method to
        /// the definition_getLocalDefinitions reply.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("definition_getLocalDefinitionsReturn")]
        public DefinitionCollection definition_getLocalDefinitions(string accessToken, long binderId, bool includeAncestors) {
            // Three arguments in signature order. binderId is sent as a 64-bit integer and
            // includeAncestors as a boolean, so reordering the array without also reordering the
            // parameters would put values under the wrong encoded parameters.
            object[] results = this.Invoke("definition_getLocalDefinitions", new object[] {
                        accessToken,
                        binderId,
                        includeAncestors});
            // A reference cast of the first result: a nil reply value becomes null here instead of
            // throwing, so callers receive null rather than an empty collection in that case.
            return ((DefinitionCollection)(results[0]));
        }
        
        /// <summary>
        /// Forwards with a null userState; use the five-argument overload to run several binder
        /// lookups at once and tell their completions apart.
        /// </summary>
        public void definition_getLocalDefinitionsAsync(string accessToken, long binderId, bool includeAncestors) {
            this.definition_getLocalDefinitionsAsync(accessToken, binderId, includeAncestors, null);
        }
        
        /// <summary>
        /// binderId and includeAncestors travel exactly as given; the scope of the lookup is
        /// decided by the server from these two values.
        /// </summary>
        public void definition_getLocalDefinitionsAsync(string accessToken, long binderId, bool includeAncestors, object userState) {
            // Delegate cache for this operation only; each operation keeps its own field, so the
            // handlers never cross between operations.
            if ((this.definition_getLocalDefinitionsOperationCompleted == null)) {
                this.definition_getLocalDefinitionsOperationCompleted = new System.Threading.SendOrPostCallback(this.Ondefinition_getLocalDefinitionsOperationCompleted);
            }
            this.InvokeAsync("definition_getLocalDefinitions", new object[] {
                        accessToken,
                        binderId,
                        includeAncestors}, this.definition_getLocalDefinitionsOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion for definition_getLocalDefinitions. Errors arrive in invokeArgs.Error instead
        /// of being thrown, so a handler must check Error before using the result.
        /// </summary>
        private void Ondefinition_getLocalDefinitionsOperationCompleted(object arg) {
            if ((this.definition_getLocalDefinitionsCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The args class wraps the same raw object array that the blocking method indexes
                // directly.
                this.definition_getLocalDefinitionsCompleted(this, new definition_getLocalDefinitionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Returns a single DefinitionBrief read from the definition_getDefinitionByNameReturn
        /// element, not a collection.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("definition_getDefinitionByNameReturn")]
        public DefinitionBrief definition_getDefinitionByName(string accessToken, string name) {
            // name is passed through untouched; any matching rule, such as case or exact match, is
            // applied by the server.
            object[] results = this.Invoke("definition_getDefinitionByName", new object[] {
                        accessToken,
                        name});
            // A null reference comes back if the reply element is nil, so a caller that looks up a
            // name that may not exist needs a null check before using the result.
            return ((DefinitionBrief)(results[0]));
        }
        
        /// <summary>
        /// Null userState; the lookup result arrives through
        /// definition_getDefinitionByNameCompleted.
        /// </summary>
        public void definition_getDefinitionByNameAsync(string accessToken, string name) {
            this.definition_getDefinitionByNameAsync(accessToken, name, null);
        }
        
        /// <summary>
        /// Starts the lookup without blocking; the first call creates the cached completion
        /// delegate, and later calls reuse it.
        /// </summary>
        public void definition_getDefinitionByNameAsync(string accessToken, string name, object userState) {
            if ((this.definition_getDefinitionByNameOperationCompleted == null)) {
                this.definition_getDefinitionByNameOperationCompleted = new System.Threading.SendOrPostCallback(this.Ondefinition_getDefinitionByNameOperationCompleted);
            }
            this.InvokeAsync("definition_getDefinitionByName", new object[] {
                        accessToken,
                        name}, this.definition_getDefinitionByNameOperationCompleted, userState);
        }
        
        /// <summary>
        /// Forwards the base class completion to definition_getDefinitionByNameCompleted on the
        /// captured context; with no handler attached, the reply is discarded.
        /// </summary>
        private void Ondefinition_getDefinitionByNameOperationCompleted(object arg) {
            if ((this.definition_getDefinitionByNameCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.definition_getDefinitionByNameCompleted(this, new definition_getDefinitionByNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Binder-scoped form of the name lookup; it reads its result from the
        /// definition_getLocalDefinitionByNameReturn element.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("definition_getLocalDefinitionByNameReturn")]
        public DefinitionBrief definition_getLocalDefinitionByName(string accessToken, long binderId, string name, bool includeAncestors) {
            // Four arguments in the signature's order: token, binder, name, then the ancestor
            // flag. Swapping binderId and name in the array would fail serialization, because
            // their types differ.
            object[] results = this.Invoke("definition_getLocalDefinitionByName", new object[] {
                        accessToken,
                        binderId,
                        name,
                        includeAncestors});
            // Same nil-to-null behaviour as the unscoped lookup: a missing definition yields null
            // here, not an exception.
            return ((DefinitionBrief)(results[0]));
        }
        
        /// <summary>
        /// Null userState overload of the binder-scoped name lookup.
        /// </summary>
        public void definition_getLocalDefinitionByNameAsync(string accessToken, long binderId, string name, bool includeAncestors) {
            this.definition_getLocalDefinitionByNameAsync(accessToken, binderId, name, includeAncestors, null);
        }
        
        /// <summary>
        /// All four arguments are captured in the array when the call starts, so changing the
        /// caller's variables afterwards does not affect the request in flight.
        /// </summary>
        public void definition_getLocalDefinitionByNameAsync(string accessToken, long binderId, string name, bool includeAncestors, object userState) {
            if ((this.definition_getLocalDefinitionByNameOperationCompleted == null)) {
                this.definition_getLocalDefinitionByNameOperationCompleted = new System.Threading.SendOrPostCallback(this.Ondefinition_getLocalDefinitionByNameOperationCompleted);
            }
            this.InvokeAsync("definition_getLocalDefinitionByName", new object[] {
                        accessToken,
                        binderId,
                        name,
                        includeAncestors}, this.definition_getLocalDefinitionByNameOperationCompleted, userState);
        }
        
        /// <summary>
        /// Delivers the scoped lookup's outcome to definition_getLocalDefinitionByNameCompleted
        /// with the raw results attached.
        /// </summary>
        private void Ondefinition_getLocalDefinitionByNameOperationCompleted(object arg) {
            if ((this.definition_getLocalDefinitionByNameCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.definition_getLocalDefinitionByNameCompleted(this, new definition_getLocalDefinitionByNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Void operation: there is no return element attribute, because nothing is read from the
        /// reply beyond success or fault.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void folder_uploadFile(string accessToken, long entryId, string fileUploadDataItemName, string fileName) {
            // The result array is discarded. Success is signalled only by returning without an
            // exception, and a fault is thrown as a SoapException.
            this.Invoke("folder_uploadFile", new object[] {
                        accessToken,
                        entryId,
                        fileUploadDataItemName,
                        fileName});
        }
        
        /// <summary>
        /// Null userState overload; completion for an upload is reported through
        /// folder_uploadFileCompleted.
        /// </summary>
        public void folder_uploadFileAsync(string accessToken, long entryId, string fileUploadDataItemName, string fileName) {
            this.folder_uploadFileAsync(accessToken, entryId, fileUploadDataItemName, fileName, null);
        }
        
        /// <summary>
        /// Arguments go out in the order token, entry, upload item name, file name, matching the
        /// blocking folder_uploadFile signature.
        /// </summary>
        public void folder_uploadFileAsync(string accessToken, long entryId, string fileUploadDataItemName, string fileName, object userState) {
            if ((this.folder_uploadFileOperationCompleted == null)) {
                this.folder_uploadFileOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_uploadFileOperationCompleted);
            }
            this.InvokeAsync("folder_uploadFile", new object[] {
                        accessToken,
                        entryId,
                        fileUploadDataItemName,
                        fileName}, this.folder_uploadFileOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion for a void operation. There is nothing to return, so the handler gets only
        /// the error, cancel flag and user state.
        /// </summary>
        private void Onfolder_uploadFileOperationCompleted(object arg) {
            if ((this.folder_uploadFileCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // A plain AsyncCompletedEventArgs is enough here, since Results carries no value
                // for an operation declared void.
                this.folder_uploadFileCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Looks an entry up by file name within a binder; the reply is read from
        /// folder_getEntryByFileNameReturn as a FolderEntry.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("folder_getEntryByFileNameReturn")]
        public FolderEntry folder_getEntryByFileName(string accessToken, long binderId, string fileName, bool includeAttachments, bool eventAsIcalString) {
            // The two flags are forwarded as booleans in this position; they decide on the server
            // whether attachments are included and how event data is encoded in the returned
            // entry.
            object[] results = this.Invoke("folder_getEntryByFileName", new object[] {
                        accessToken,
                        binderId,
                        fileName,
                        includeAttachments,
                        eventAsIcalString});
            // The cast yields null on a nil reply, which is how a file name with no matching entry
            // would reach the caller, if the server answers that way.
            return ((FolderEntry)(results[0]));
        }
        
        /// <summary>
        /// Null userState overload with the same five arguments as the blocking lookup.
        /// </summary>
        public void folder_getEntryByFileNameAsync(string accessToken, long binderId, string fileName, bool includeAttachments, bool eventAsIcalString) {
            this.folder_getEntryByFileNameAsync(accessToken, binderId, fileName, includeAttachments, eventAsIcalString, null);
        }
        
        /// <summary>
        /// Non-blocking form of the file-name lookup; it shares the cached delegate with every
        /// earlier asynchronous call of this operation on the instance.
        /// </summary>
        public void folder_getEntryByFileNameAsync(string accessToken, long binderId, string fileName, bool includeAttachments, bool eventAsIcalString, object userState) {
            if ((this.folder_getEntryByFileNameOperationCompleted == null)) {
                this.folder_getEntryByFileNameOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_getEntryByFileNameOperationCompleted);
            }
            this.InvokeAsync("folder_getEntryByFileName", new object[] {
                        accessToken,
                        binderId,
                        fileName,
                        includeAttachments,
                        eventAsIcalString}, this.folder_getEntryByFileNameOperationCompleted, userState);
        }
        
        /// <summary>
        /// Raises folder_getEntryByFileNameCompleted with the FolderEntry still inside the raw
        /// results array.
        /// </summary>
        private void Onfolder_getEntryByFileNameOperationCompleted(object arg) {
            if ((this.folder_getEntryByFileNameCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.folder_getEntryByFileNameCompleted(this, new folder_getEntryByFileNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Fetches one entry by id and reads it from the folder_getEntryReturn element.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("folder_getEntryReturn")]
        public FolderEntry folder_getEntry(string accessToken, long entryId, bool includeAttachments, bool eventAsIcalString) {
            // Arguments in signature order: entryId as a 64-bit integer, followed by the
            // attachment and calendar-format flags.
            object[] results = this.Invoke("folder_getEntry", new object[] {
                        accessToken,
                        entryId,
                        includeAttachments,
                        eventAsIcalString});
            // Cast of the single return value; the type must stay in step with the declared
            // FolderEntry return type for deserialization to produce it.
            return ((FolderEntry)(results[0]));
        }
        
        /// <summary>
        /// Null userState overload for fetching an entry by id.
        /// </summary>
        public void folder_getEntryAsync(string accessToken, long entryId, bool includeAttachments, bool eventAsIcalString) {
            this.folder_getEntryAsync(accessToken, entryId, includeAttachments, eventAsIcalString, null);
        }
        
        /// <summary>
        /// Each call posts a separate request; two calls with the same userState can only be told
        /// apart by the order in which their completions arrive.
        /// </summary>
        public void folder_getEntryAsync(string accessToken, long entryId, bool includeAttachments, bool eventAsIcalString, object userState) {
            if ((this.folder_getEntryOperationCompleted == null)) {
                this.folder_getEntryOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_getEntryOperationCompleted);
            }
            this.InvokeAsync("folder_getEntry", new object[] {
                        accessToken,
                        entryId,
                        includeAttachments,
                        eventAsIcalString}, this.folder_getEntryOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion for folder_getEntry; the entry is reached through the operation's own args
        /// class.
        /// </summary>
        private void Onfolder_getEntryOperationCompleted(object arg) {
            if ((this.folder_getEntryCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.folder_getEntryCompleted(this, new folder_getEntryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Void removal call: three arguments and no return element.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void folder_removeFile(string accessToken, long entryId, string fileName) {
            // Any outcome other than success surfaces as an exception from Invoke, since no result
            // is read.
            this.Invoke("folder_removeFile", new object[] {
                        accessToken,
                        entryId,
                        fileName});
        }
        
        /// <summary>
        /// Null userState overload for removing a file.
        /// </summary>
        public void folder_removeFileAsync(string accessToken, long entryId, string fileName) {
            this.folder_removeFileAsync(accessToken, entryId, fileName, null);
        }
        
        /// <summary>
        /// Starts the removal without blocking; success or failure is known only when
        /// folder_removeFileCompleted fires.
        /// </summary>
        public void folder_removeFileAsync(string accessToken, long entryId, string fileName, object userState) {
            if ((this.folder_removeFileOperationCompleted == null)) {
                this.folder_removeFileOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_removeFileOperationCompleted);
            }
            this.InvokeAsync("folder_removeFile", new object[] {
                        accessToken,
                        entryId,
                        fileName}, this.folder_removeFileOperationCompleted, userState);
        }
        
        /// <summary>
        /// Void completion: only Error, Cancelled and UserState are forwarded.
        /// </summary>
        private void Onfolder_removeFileOperationCompleted(object arg) {
            if ((this.folder_removeFileCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.folder_removeFileCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Attaches a workflow definition to an entry; the definition is referred to by its string
        /// id, the same kind of id definition_getDefinitionAsXML takes.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void folder_addEntryWorkflow(string accessToken, long entryId, string definitionId) {
            // entryId, a long, and definitionId, a string, travel in that order; the operation
            // returns nothing.
            this.Invoke("folder_addEntryWorkflow", new object[] {
                        accessToken,
                        entryId,
                        definitionId});
        }
        
        /// <summary>
        /// Null userState overload for adding a workflow.
        /// </summary>
        public void folder_addEntryWorkflowAsync(string accessToken, long entryId, string definitionId) {
            this.folder_addEntryWorkflowAsync(accessToken, entryId, definitionId, null);
        }
        
        /// <summary>
        /// The array layout must match the blocking folder_addEntryWorkflow method's parameters for
        /// the request to serialize.
        /// </summary>
        public void folder_addEntryWorkflowAsync(string accessToken, long entryId, string definitionId, object userState) {
            if ((this.folder_addEntryWorkflowOperationCompleted == null)) {
                this.folder_addEntryWorkflowOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_addEntryWorkflowOperationCompleted);
            }
            this.InvokeAsync("folder_addEntryWorkflow", new object[] {
                        accessToken,
                        entryId,
                        definitionId}, this.folder_addEntryWorkflowOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion for adding a workflow; failures reach the handler through Error rather than
        /// as a thrown exception.
        /// </summary>
        private void Onfolder_addEntryWorkflowOperationCompleted(object arg) {
            if ((this.folder_addEntryWorkflowCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.folder_addEntryWorkflowCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Counterpart to folder_addEntryWorkflow with the same argument shape: token, entry id,
        /// definition id.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void folder_deleteEntryWorkflow(string accessToken, long entryId, string definitionId) {
            // Void call, so success is signalled by Invoke returning normally.
            this.Invoke("folder_deleteEntryWorkflow", new object[] {
                        accessToken,
                        entryId,
                        definitionId});
        }
        
        /// <summary>
        /// Null userState overload for removing a workflow.
        /// </summary>
        public void folder_deleteEntryWorkflowAsync(string accessToken, long entryId, string definitionId) {
            this.folder_deleteEntryWorkflowAsync(accessToken, entryId, definitionId, null);
        }
        
        /// <summary>
        /// Builds the completion delegate on first use; it is later reused by all
        /// deleteEntryWorkflow calls on this instance.
        /// </summary>
        public void folder_deleteEntryWorkflowAsync(string accessToken, long entryId, string definitionId, object userState) {
            if ((this.folder_deleteEntryWorkflowOperationCompleted == null)) {
                this.folder_deleteEntryWorkflowOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_deleteEntryWorkflowOperationCompleted);
            }
            this.InvokeAsync("folder_deleteEntryWorkflow", new object[] {
                        accessToken,
                        entryId,
                        definitionId}, this.folder_deleteEntryWorkflowOperationCompleted, userState);
        }
        
        /// <summary>
        /// Raises folder_deleteEntryWorkflowCompleted with the base class's error and cancel
        /// status.
        /// </summary>
        private void Onfolder_deleteEntryWorkflowOperationCompleted(object arg) {
            if ((this.folder_deleteEntryWorkflowCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.folder_deleteEntryWorkflowCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Moves an entry's workflow state. stateId is numeric and toState is a string, so the
        /// target state is named rather than numbered.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void folder_modifyWorkflowState(string accessToken, long entryId, long stateId, string toState) {
            // Four arguments: token, entryId, stateId, toState. The two ids are both long, so
            // swapping them in the array would compile and serialize but send the values under the
            // wrong parameters.
            this.Invoke("folder_modifyWorkflowState", new object[] {
                        accessToken,
                        entryId,
                        stateId,
                        toState});
        }
        
        /// <summary>
        /// Null userState overload for changing workflow state.
        /// </summary>
        public void folder_modifyWorkflowStateAsync(string accessToken, long entryId, long stateId, string toState) {
            this.folder_modifyWorkflowStateAsync(accessToken, entryId, stateId, toState, null);
        }
        
        /// <summary>
        /// Same argument order as the blocking method; the request goes out on a background call
        /// and this method returns immediately.
        /// </summary>
        public void folder_modifyWorkflowStateAsync(string accessToken, long entryId, long stateId, string toState, object userState) {
            if ((this.folder_modifyWorkflowStateOperationCompleted == null)) {
                this.folder_modifyWorkflowStateOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_modifyWorkflowStateOperationCompleted);
            }
            this.InvokeAsync("folder_modifyWorkflowState", new object[] {
                        accessToken,
                        entryId,
                        stateId,
                        toState}, this.folder_modifyWorkflowStateOperationCompleted, userState);
        }
        
        /// <summary>
        /// Void completion for the state change; the handler gets only status, not the new state.
        /// </summary>
        private void Onfolder_modifyWorkflowStateOperationCompleted(object arg) {
            if ((this.folder_modifyWorkflowStateCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.folder_modifyWorkflowStateCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Submits a workflow answer. question and response are both strings, identified by the
        /// entry and stateId.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void folder_setWorkflowResponse(string accessToken, long entryId, long stateId, string question, string response) {
            // question and response share a type, so their order in the array must follow the
            // signature exactly, or the server receives them swapped without any error.
            this.Invoke("folder_setWorkflowResponse", new object[] {
                        accessToken,
                        entryId,
                        stateId,
                        question,
                        response});
        }
        
        /// <summary>
        /// Null userState overload for submitting a workflow response.
        /// </summary>
        public void folder_setWorkflowResponseAsync(string accessToken, long entryId, long stateId, string question, string response) {
            this.folder_setWorkflowResponseAsync(accessToken, entryId, stateId, question, response, null);
        }
        
        /// <summary>
        /// Non-blocking submission; the two strings are sent exactly as given, with no trimming or
        /// checks here.
        /// </summary>
        public void folder_setWorkflowResponseAsync(string accessToken, long entryId, long stateId, string question, string response, object userState) {
            if ((this.folder_setWorkflowResponseOperationCompleted == null)) {
                this.folder_setWorkflowResponseOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_setWorkflowResponseOperationCompleted);
            }
            this.InvokeAsync("folder_setWorkflowResponse", new object[] {
                        accessToken,
                        entryId,
                        stateId,
                        question,
                        response}, this.folder_setWorkflowResponseOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion for the workflow response, forwarding only error, cancel flag and user state.
        /// </summary>
        private void Onfolder_setWorkflowResponseOperationCompleted(object arg) {
            if ((this.folder_setWorkflowResponseCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.folder_setWorkflowResponseCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Like folder_uploadFile, but adds stagedFileRelativePath, which points the server at
        /// content staged by other means instead of an upload item.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void folder_uploadFileStaged(string accessToken, long entryId, string fileUploadDataItemName, string fileName, string stagedFileRelativePath) {
            // Five arguments. fileUploadDataItemName, fileName and stagedFileRelativePath are all
            // strings, so their order is held only by position in this array.
            this.Invoke("folder_uploadFileStaged", new object[] {
                        accessToken,
                        entryId,
                        fileUploadDataItemName,
                        fileName,
                        stagedFileRelativePath});
        }
        
        /// <summary>
        /// Null userState overload for the staged upload.
        /// </summary>
        public void folder_uploadFileStagedAsync(string accessToken, long entryId, string fileUploadDataItemName, string fileName, string stagedFileRelativePath) {
            this.folder_uploadFileStagedAsync(accessToken, entryId, fileUploadDataItemName, fileName, stagedFileRelativePath, null);
        }
        
        /// <summary>
        /// The staged path string is sent as given; this code does not check that it exists.
        /// </summary>
        public void folder_uploadFileStagedAsync(string accessToken, long entryId, string fileUploadDataItemName, string fileName, string stagedFileRelativePath, object userState) {
            if ((this.folder_uploadFileStagedOperationCompleted == null)) {
                this.folder_uploadFileStagedOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_uploadFileStagedOperationCompleted);
            }
            this.InvokeAsync("folder_uploadFileStaged", new object[] {
                        accessToken,
                        entryId,
                        fileUploadDataItemName,
                        fileName,
                        stagedFileRelativePath}, this.folder_uploadFileStagedOperationCompleted, userState);
        }
        
        /// <summary>
        /// Void completion for the staged upload.
        /// </summary>
        private void Onfolder_uploadFileStagedOperationCompleted(object arg) {
            if ((this.folder_uploadFileStagedCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.folder_uploadFileStagedCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Asks the server to resynchronize a binder; only the token and binderId are sent.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void folder_synchronizeMirroredFolder(string accessToken, long binderId) {
            // Blocks for the whole server-side operation; its duration depends on the server, and
            // the caller waits for it.
            this.Invoke("folder_synchronizeMirroredFolder", new object[] {
                        accessToken,
                        binderId});
        }
        
        /// <summary>
        /// Null userState overload for synchronizing a mirrored folder.
        /// </summary>
        public void folder_synchronizeMirroredFolderAsync(string accessToken, long binderId) {
            this.folder_synchronizeMirroredFolderAsync(accessToken, binderId, null);
        }
        
        /// <summary>
        /// A non-blocking form is useful here, since the blocking call holds the calling thread
        /// until the server replies.
        /// </summary>
        public void folder_synchronizeMirroredFolderAsync(string accessToken, long binderId, object userState) {
            if ((this.folder_synchronizeMirroredFolderOperationCompleted == null)) {
                this.folder_synchronizeMirroredFolderOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_synchronizeMirroredFolderOperationCompleted);
            }
            this.InvokeAsync("folder_synchronizeMirroredFolder", new object[] {
                        accessToken,
                        binderId}, this.folder_synchronizeMirroredFolderOperationCompleted, userState);
        }
        
        /// <summary>
        /// Void completion for the synchronization; Error carries any failure or timeout raised by
        /// the base class.
        /// </summary>
        private void Onfolder_synchronizeMirroredFolderOperationCompleted(object arg) {
            if ((this.folder_synchronizeMirroredFolderCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.folder_synchronizeMirroredFolderCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The return element is typed base64Binary, so the serializer decodes the base64 text into
        /// raw bytes before this method sees it.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("folder_getEntryAsMimeReturn", DataType="base64Binary")]
        public byte[] folder_getEntryAsMime(string accessToken, long entryId, bool includeAttachments) {
            // Three arguments; includeAttachments is sent as a boolean and controls on the server
            // whether attachments go into the MIME data.
            object[] results = this.Invoke("folder_getEntryAsMime", new object[] {
                        accessToken,
                        entryId,
                        includeAttachments});
            // results[0] is already a decoded byte array; a nil reply gives null, not an empty
            // array.
            return ((byte[])(results[0]));
        }
        
        /// <summary>
        /// Null userState overload for fetching an entry as MIME.
        /// </summary>
        public void folder_getEntryAsMimeAsync(string accessToken, long entryId, bool includeAttachments) {
            this.folder_getEntryAsMimeAsync(accessToken, entryId, includeAttachments, null);
        }
        
        /// <summary>
        /// Non-blocking MIME fetch; the decoded bytes arrive in
        /// folder_getEntryAsMimeCompletedEventArgs.
        /// </summary>
        public void folder_getEntryAsMimeAsync(string accessToken, long entryId, bool includeAttachments, object userState) {
            if ((this.folder_getEntryAsMimeOperationCompleted == null)) {
                this.folder_getEntryAsMimeOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_getEntryAsMimeOperationCompleted);
            }
            this.InvokeAsync("folder_getEntryAsMime", new object[] {
                        accessToken,
                        entryId,
                        includeAttachments}, this.folder_getEntryAsMimeOperationCompleted, userState);
        }
        
        /// <summary>
        /// Raises folder_getEntryAsMimeCompleted with the decoded bytes inside the raw results.
        /// </summary>
        private void Onfolder_getEntryAsMimeOperationCompleted(object arg) {
            if ((this.folder_getEntryAsMimeCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.folder_getEntryAsMimeCompleted(this, new folder_getEntryAsMimeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Paged fetch of a binder's entries; it reads a FolderEntryCollection from
        /// folder_getEntriesReturn.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("folder_getEntriesReturn")]
        public FolderEntryCollection folder_getEntries(string accessToken, long binderId, int firstRecord, int maxRecords) {
            // firstRecord and maxRecords are sent as 32-bit integers exactly as given; no range
            // checking happens here, so a negative or zero value reaches the server unchanged.
            object[] results = this.Invoke("folder_getEntries", new object[] {
                        accessToken,
                        binderId,
                        firstRecord,
                        maxRecords});
            // A nil reply gives null, so a caller paging through entries must handle null as well
            // as a short or empty collection.
            return ((FolderEntryCollection)(results[0]));
        }
        
        /// <summary>
        /// Null userState overload for the paged fetch.
        /// </summary>
        public void folder_getEntriesAsync(string accessToken, long binderId, int firstRecord, int maxRecords) {
            this.folder_getEntriesAsync(accessToken, binderId, firstRecord, maxRecords, null);
        }
        
        /// <summary>
        /// When fetching several pages at once, give each call its own userState so each completion
        /// can be matched to its page.
        /// </summary>
        public void folder_getEntriesAsync(string accessToken, long binderId, int firstRecord, int maxRecords, object userState) {
            if ((this.folder_getEntriesOperationCompleted == null)) {
                this.folder_getEntriesOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_getEntriesOperationCompleted);
            }
            this.InvokeAsync("folder_getEntries", new object[] {
                        accessToken,
                        binderId,
                        firstRecord,
                        maxRecords}, this.folder_getEntriesOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion for the paged fetch; the collection is reached through
        /// folder_getEntriesCompletedEventArgs.
        /// </summary>
        private void Onfolder_getEntriesOperationCompleted(object arg) {
            if ((this.folder_getEntriesCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.folder_getEntriesCompleted(this, new folder_getEntriesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Creates an entry and returns a long read from folder_addEntryReturn; the long is the
        /// server's value for the new entry.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("folder_addEntryReturn")]
        public long folder_addEntry(string accessToken, FolderEntry entry, string attachedFileName) {
            // The FolderEntry object is serialized whole as a SOAP-encoded complex value alongside
            // the token and attachedFileName.
            object[] results = this.Invoke("folder_addEntry", new object[] {
                        accessToken,
                        entry,
                        attachedFileName});
            // Unboxing: the serializer produces a boxed long for the declared long return type, so
            // the cast matches. A nil reply would make this throw, because a value type has no
            // null.
            return ((long)(results[0]));
        }
        
        /// <summary>
        /// Null userState overload for adding an entry.
        /// </summary>
        public void folder_addEntryAsync(string accessToken, FolderEntry entry, string attachedFileName) {
            this.folder_addEntryAsync(accessToken, entry, attachedFileName, null);
        }
        
        /// <summary>
        /// The entry object is captured in the arguments array when the call starts; the request is
        /// serialized from that object when the call is made.
        /// </summary>
        public void folder_addEntryAsync(string accessToken, FolderEntry entry, string attachedFileName, object userState) {
            if ((this.folder_addEntryOperationCompleted == null)) {
                this.folder_addEntryOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_addEntryOperationCompleted);
            }
            this.InvokeAsync("folder_addEntry", new object[] {
                        accessToken,
                        entry,
                        attachedFileName}, this.folder_addEntryOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion for adding an entry; the id reaches the handler through
        /// folder_addEntryCompletedEventArgs.
        /// </summary>
        private void Onfolder_addEntryOperationCompleted(object arg) {
            if ((this.folder_addEntryCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.folder_addEntryCompleted(this, new folder_addEntryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The parameter attribute marks mimeData as base64Binary, so the byte array is
        /// base64-encoded into the request body.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("folder_addEntryAsMimeReturn")]
        public long folder_addEntryAsMime(string accessToken, long binderId, [System.Xml.Serialization.SoapElementAttribute(DataType="base64Binary")] byte[] mimeData) {
            // binderId selects the target binder; mimeData is encoded whole, so very large arrays
            // enlarge the request by about a third.
            object[] results = this.Invoke("folder_addEntryAsMime", new object[] {
                        accessToken,
                        binderId,
                        mimeData});
            // Same long unboxing as folder_addEntry.
            return ((long)(results[0]));
        }
        
        /// <summary>
        /// Null userState overload for adding an entry from MIME data.
        /// </summary>
        public void folder_addEntryAsMimeAsync(string accessToken, long binderId, byte[] mimeData) {
            this.folder_addEntryAsMimeAsync(accessToken, binderId, mimeData, null);
        }
        
        /// <summary>
        /// The byte array reference is placed in the arguments array, so changing its contents
        /// before the request is written can change what is sent.
        /// </summary>
        public void folder_addEntryAsMimeAsync(string accessToken, long binderId, byte[] mimeData, object userState) {
            if ((this.folder_addEntryAsMimeOperationCompleted == null)) {
                this.folder_addEntryAsMimeOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_addEntryAsMimeOperationCompleted);
            }
            this.InvokeAsync("folder_addEntryAsMime", new object[] {
                        accessToken,
                        binderId,
                        mimeData}, this.folder_addEntryAsMimeOperationCompleted, userState);
        }
        
        /// <summary>
        /// Completion for the MIME add; the id arrives through
        /// folder_addEntryAsMimeCompletedEventArgs.
        /// </summary>
        private void Onfolder_addEntryAsMimeOperationCompleted(object arg) {
            if ((this.folder_addEntryAsMimeCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.folder_addEntryAsMimeCompleted(this, new folder_addEntryAsMimeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Adds a reply beneath parentEntryId and returns a long read from folder_addReplyReturn.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("folder_addReplyReturn")]
        public long folder_addReply(string accessToken, long parentEntryId, FolderEntry reply, string attachedFileName) {
            // parentEntryId comes before the reply object, in the same argument order as the
            // signature; attachedFileName is last.
            object[] results = this.Invoke("folder_addReply", new object[] {
                        accessToken,
                        parentEntryId,
                        reply,
                        attachedFileName});
            // Same unboxing rule as the other add operations: the result must be a boxed long, so
            // a nil reply would throw here instead of returning.
            return ((long)(results[0]));
        }
    }
}
