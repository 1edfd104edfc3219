/*
 * Client-side SOAP RPC stubs for the binder, iCal, LDAP, license and profile operations of a
 * remote teaming service. Every call goes through the inherited WSE protocol's Invoke or
 * InvokeAsync, under one fixed request and response namespace. Each operation has a blocking
 * method, which packs its arguments into an object array in declaration order and casts the first
 * result element. It also has two Async overloads that post the same call and return at once. For
 * the async path, each operation shares a SendOrPostCallback field, built on first use and then
 * reused, with a private On...Completed handler that raises the public Completed event. To see an
 * async outcome, a handler must be attached to that event by the time the call finishes.
 */
#pragma warning disable 1591

namespace DordeTo.TeamingServiceV1 {
    using System.Web.Services;
    using System.ComponentModel;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    public partial class TeamingServiceSoapService : Microsoft.Web.Services3.WebServicesClientProtocol {
        
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("binder_getFoldersReturn")]
        public FolderCollection binder_getFolders(string accessToken, long binderId, int firstRecord, int maxRecords) {
            // Invoke sends the request and blocks the calling thread until the response arrives or
            // the inherited Timeout runs out. The string must be this method's own name, because
            // the protocol finds the method's SOAP RPC metadata by that name. The array must list
            // the arguments in the same order as the parameters, since the serializer maps them to
            // the declared parameters by position. A SOAP fault from the server comes back as a
            // thrown exception, not as a result.
            object[] results = this.Invoke("binder_getFolders", new object[] {
                        accessToken,
                        binderId,
                        firstRecord,
                        maxRecords});
            // Element 0 of the results holds the deserialized binder_getFoldersReturn element.
            // firstRecord and maxRecords go to the server exactly as given, with no range check
            // here, so negative or zero values are left for the server to judge.
            return ((FolderCollection)(results[0]));
        }
        
        /// <remarks/>
        public void binder_getFoldersAsync(string accessToken, long binderId, int firstRecord, int maxRecords) {
            // Passes a null user state. The completed event still fires, but the caller then
            // cannot use the state to tell two overlapping calls to this operation apart.
            this.binder_getFoldersAsync(accessToken, binderId, firstRecord, maxRecords, null);
        }
        
        /// <remarks/>
        public void binder_getFoldersAsync(string accessToken, long binderId, int firstRecord, int maxRecords, object userState) {
            // The callback delegate is built only once per client instance, the first time any
            // async call to this operation runs. Later calls reuse it, so every async
            // binder_getFolders on this instance ends in the same handler.
            if ((this.binder_getFoldersOperationCompleted == null)) {
                this.binder_getFoldersOperationCompleted = new System.Threading.SendOrPostCallback(this.Onbinder_getFoldersOperationCompleted);
            }
            // InvokeAsync returns at once, before the request completes. The outcome comes only
            // through the callback, which wraps it in InvokeCompletedEventArgs. In the event-based
            // async pattern that callback is posted to the synchronization context that was
            // current when the call began, so a UI thread gets its event back on the UI thread.
            this.InvokeAsync("binder_getFolders", new object[] {
                        accessToken,
                        binderId,
                        firstRecord,
                        maxRecords}, this.binder_getFoldersOperationCompleted, userState);
        }
        
        /// <summary>
        /// Runs when the async call finishes, whether it succeeded, failed or was cancelled. If no
        /// handler is attached to binder_getFoldersCompleted, the outcome, including any error, is
        /// dropped without notice.
        /// </summary>
        private void Onbinder_getFoldersOperationCompleted(object arg) {
            if ((this.binder_getFoldersCompleted != null)) {
                // The argument is always the InvokeCompletedEventArgs that the protocol built for
                // this operation's callback, so the cast matches what InvokeAsync delivers.
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Results, Error, Cancelled and UserState are copied into the operation-specific
                // args type. When Error is set, nothing is thrown here; the subscriber has to
                // check the args itself.
                this.binder_getFoldersCompleted(this, new binder_getFoldersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("binder_getAllFoldersOfMatchingFamilyReturn")]
        public FolderCollection binder_getAllFoldersOfMatchingFamily(string accessToken, long startingBinderId, string[] families, int firstRecord, int maxRecords) {
            // families is a string array, so it goes out as a SOAP-encoded array argument in third
            // position, between the starting binder id and the paging values.
            object[] results = this.Invoke("binder_getAllFoldersOfMatchingFamily", new object[] {
                        accessToken,
                        startingBinderId,
                        families,
                        firstRecord,
                        maxRecords});
            // The cast expects a FolderCollection. Paging behaves as it does for
            // binder_getFolders: firstRecord and maxRecords pass through unchanged.
            return ((FolderCollection)(results[0]));
        }
        
        /// <remarks/>
        public void binder_getAllFoldersOfMatchingFamilyAsync(string accessToken, long startingBinderId, string[] families, int firstRecord, int maxRecords) {
            // Same shape as the other convenience overloads: it forwards every argument and adds a
            // null user state.
            this.binder_getAllFoldersOfMatchingFamilyAsync(accessToken, startingBinderId, families, firstRecord, maxRecords, null);
        }
        
        /// <remarks/>
        public void binder_getAllFoldersOfMatchingFamilyAsync(string accessToken, long startingBinderId, string[] families, int firstRecord, int maxRecords, object userState) {
            // This delegate is created lazily and cached separately from binder_getFolders'
            // delegate, so each operation's completions go to its own handler.
            if ((this.binder_getAllFoldersOfMatchingFamilyOperationCompleted == null)) {
                this.binder_getAllFoldersOfMatchingFamilyOperationCompleted = new System.Threading.SendOrPostCallback(this.Onbinder_getAllFoldersOfMatchingFamilyOperationCompleted);
            }
            this.InvokeAsync("binder_getAllFoldersOfMatchingFamily", new object[] {
                        accessToken,
                        startingBinderId,
                        families,
                        firstRecord,
                        maxRecords}, this.binder_getAllFoldersOfMatchingFamilyOperationCompleted, userState);
        }
        
        private void Onbinder_getAllFoldersOfMatchingFamilyOperationCompleted(object arg) {
            if ((this.binder_getAllFoldersOfMatchingFamilyCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Hands the raw Results array to
                // binder_getAllFoldersOfMatchingFamilyCompletedEventArgs, which works out the
                // typed result from it.
                this.binder_getAllFoldersOfMatchingFamilyCompleted(this, new binder_getAllFoldersOfMatchingFamilyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("binder_getTrashEntriesReturn")]
        public TrashCollection binder_getTrashEntries(string accessToken, long binderId, int firstRecord, int maxRecords) {
            // Same paging parameters as binder_getFolders, but the response element deserializes
            // to a TrashCollection, not a FolderCollection.
            object[] results = this.Invoke("binder_getTrashEntries", new object[] {
                        accessToken,
                        binderId,
                        firstRecord,
                        maxRecords});
            // If the server's return element does not deserialize as a TrashCollection, this cast
            // throws InvalidCastException in the caller's thread.
            return ((TrashCollection)(results[0]));
        }
        
        /// <remarks/>
        public void binder_getTrashEntriesAsync(string accessToken, long binderId, int firstRecord, int maxRecords) {
            this.binder_getTrashEntriesAsync(accessToken, binderId, firstRecord, maxRecords, null);
        }
        
        /// <remarks/>
        public void binder_getTrashEntriesAsync(string accessToken, long binderId, int firstRecord, int maxRecords, object userState) {
            if ((this.binder_getTrashEntriesOperationCompleted == null)) {
                this.binder_getTrashEntriesOperationCompleted = new System.Threading.SendOrPostCallback(this.Onbinder_getTrashEntriesOperationCompleted);
            }
            // The user state given here comes back unchanged in the completed event args. It is
            // the only link between a particular call and its completion.
            this.InvokeAsync("binder_getTrashEntries", new object[] {
                        accessToken,
                        binderId,
                        firstRecord,
                        maxRecords}, this.binder_getTrashEntriesOperationCompleted, userState);
        }
        
        private void Onbinder_getTrashEntriesOperationCompleted(object arg) {
            if ((this.binder_getTrashEntriesCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.binder_getTrashEntriesCompleted(this, new binder_getTrashEntriesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void binder_deleteTag(string accessToken, long binderId, string tagId) {
            // The operation returns nothing, so the results array is ignored. The call still
            // blocks until the response arrives, and a server fault still throws, which makes a
            // normal return the only sign of success.
            this.Invoke("binder_deleteTag", new object[] {
                        accessToken,
                        binderId,
                        tagId});
        }
        
        /// <remarks/>
        public void binder_deleteTagAsync(string accessToken, long binderId, string tagId) {
            // Forwards to the overload with a null user state.
            this.binder_deleteTagAsync(accessToken, binderId, tagId, null);
        }
        
        /// <remarks/>
        public void binder_deleteTagAsync(string accessToken, long binderId, string tagId, object userState) {
            if ((this.binder_deleteTagOperationCompleted == null)) {
                this.binder_deleteTagOperationCompleted = new System.Threading.SendOrPostCallback(this.Onbinder_deleteTagOperationCompleted);
            }
            this.InvokeAsync("binder_deleteTag", new object[] {
                        accessToken,
                        binderId,
                        tagId}, this.binder_deleteTagOperationCompleted, userState);
        }
        
        private void Onbinder_deleteTagOperationCompleted(object arg) {
            if ((this.binder_deleteTagCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // With no return value, the event uses the plain AsyncCompletedEventArgs: error,
                // cancel flag and user state, but no results.
                this.binder_deleteTagCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void binder_setTag(string accessToken, Tag tag) {
            // The Tag object is serialized with SOAP encoding as the second argument. Its fields
            // are written as the serializer finds them, with no client-side check.
            this.Invoke("binder_setTag", new object[] {
                        accessToken,
                        tag});
        }
        
        /// <remarks/>
        public void binder_setTagAsync(string accessToken, Tag tag) {
            this.binder_setTagAsync(accessToken, tag, null);
        }
        
        /// <remarks/>
        public void binder_setTagAsync(string accessToken, Tag tag, object userState) {
            if ((this.binder_setTagOperationCompleted == null)) {
                this.binder_setTagOperationCompleted = new System.Threading.SendOrPostCallback(this.Onbinder_setTagOperationCompleted);
            }
            // Same fire-and-return pattern as the other void operations. A failure appears only as
            // Error on the binder_setTagCompleted event args.
            this.InvokeAsync("binder_setTag", new object[] {
                        accessToken,
                        tag}, this.binder_setTagOperationCompleted, userState);
        }
        
        private void Onbinder_setTagOperationCompleted(object arg) {
            if ((this.binder_setTagCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Raises binder_setTagCompleted only if a handler is attached. Otherwise a failed
                // tag update goes unreported.
                this.binder_setTagCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("binder_getTagsReturn")]
        public Tag[] binder_getTags(string accessToken, long binderId) {
            // Only the token and binder id are sent. The response is a whole array, with no paging
            // arguments.
            object[] results = this.Invoke("binder_getTags", new object[] {
                        accessToken,
                        binderId});
            // The cast expects an array of Tag. What the result holds depends on how the
            // serializer reads the binder_getTagsReturn element.
            return ((Tag[])(results[0]));
        }
        
        /// <remarks/>
        public void binder_getTagsAsync(string accessToken, long binderId) {
            this.binder_getTagsAsync(accessToken, binderId, null);
        }
        
        /// <remarks/>
        public void binder_getTagsAsync(string accessToken, long binderId, object userState) {
            if ((this.binder_getTagsOperationCompleted == null)) {
                this.binder_getTagsOperationCompleted = new System.Threading.SendOrPostCallback(this.Onbinder_getTagsOperationCompleted);
            }
            // Uses the cached binder_getTags delegate, so overlapping calls all end in
            // Onbinder_getTagsOperationCompleted and are told apart only by user state.
            this.InvokeAsync("binder_getTags", new object[] {
                        accessToken,
                        binderId}, this.binder_getTagsOperationCompleted, userState);
        }
        
        private void Onbinder_getTagsOperationCompleted(object arg) {
            if ((this.binder_getTagsCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.binder_getTagsCompleted(this, new binder_getTagsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("binder_getFileVersionsReturn")]
        public FileVersions binder_getFileVersions(string accessToken, long binderId, string fileName) {
            // fileName is sent as plain text. No path or name normalization happens on the client.
            object[] results = this.Invoke("binder_getFileVersions", new object[] {
                        accessToken,
                        binderId,
                        fileName});
            // The response element binder_getFileVersionsReturn deserializes to a FileVersions
            // object.
            return ((FileVersions)(results[0]));
        }
        
        /// <remarks/>
        public void binder_getFileVersionsAsync(string accessToken, long binderId, string fileName) {
            this.binder_getFileVersionsAsync(accessToken, binderId, fileName, null);
        }
        
        /// <remarks/>
        public void binder_getFileVersionsAsync(string accessToken, long binderId, string fileName, object userState) {
            if ((this.binder_getFileVersionsOperationCompleted == null)) {
                this.binder_getFileVersionsOperationCompleted = new System.Threading.SendOrPostCallback(this.Onbinder_getFileVersionsOperationCompleted);
            }
            // Async form of the file-version lookup. It sends the same three arguments in the same
            // order as the blocking call.
            this.InvokeAsync("binder_getFileVersions", new object[] {
                        accessToken,
                        binderId,
                        fileName}, this.binder_getFileVersionsOperationCompleted, userState);
        }
        
        private void Onbinder_getFileVersionsOperationCompleted(object arg) {
            if ((this.binder_getFileVersionsCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.binder_getFileVersionsCompleted(this, new binder_getFileVersionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("binder_getAttachmentAsByteArrayReturn", DataType="base64Binary")]
        public byte[] binder_getAttachmentAsByteArray(string accessToken, long binderId, string attachmentId) {
            // The return attribute marks the response as base64Binary, so the serializer decodes
            // the text into bytes. The whole attachment is held in memory as one array.
            object[] results = this.Invoke("binder_getAttachmentAsByteArray", new object[] {
                        accessToken,
                        binderId,
                        attachmentId});
            // The decoded byte array goes back to the caller as is. Its length is the attachment's
            // size after decoding.
            return ((byte[])(results[0]));
        }
        
        /// <remarks/>
        public void binder_getAttachmentAsByteArrayAsync(string accessToken, long binderId, string attachmentId) {
            // Forwards with a null user state. The bytes arrive later through
            // binder_getAttachmentAsByteArrayCompletedEventArgs.
            this.binder_getAttachmentAsByteArrayAsync(accessToken, binderId, attachmentId, null);
        }
        
        /// <remarks/>
        public void binder_getAttachmentAsByteArrayAsync(string accessToken, long binderId, string attachmentId, object userState) {
            if ((this.binder_getAttachmentAsByteArrayOperationCompleted == null)) {
                this.binder_getAttachmentAsByteArrayOperationCompleted = new System.Threading.SendOrPostCallback(this.Onbinder_getAttachmentAsByteArrayOperationCompleted);
            }
            this.InvokeAsync("binder_getAttachmentAsByteArray", new object[] {
                        accessToken,
                        binderId,
                        attachmentId}, this.binder_getAttachmentAsByteArrayOperationCompleted, userState);
        }
        
        private void Onbinder_getAttachmentAsByteArrayOperationCompleted(object arg) {
            if ((this.binder_getAttachmentAsByteArrayCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.binder_getAttachmentAsByteArrayCompleted(this, new binder_getAttachmentAsByteArrayCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void binder_uploadFileAsByteArray(string accessToken, long binderId, string fileUploadDataItemName, string fileName, [System.Xml.Serialization.SoapElementAttribute(DataType="base64Binary")] byte[] fileContent) {
            // fileContent is tagged base64Binary, so the whole array is base64-encoded into the
            // request body. The encoded text is about four thirds the size of the data: 3 bytes
            // become 4 characters, and a 300,000-byte file becomes 400,000 characters before the
            // rest of the envelope is added.
            this.Invoke("binder_uploadFileAsByteArray", new object[] {
                        accessToken,
                        binderId,
                        fileUploadDataItemName,
                        fileName,
                        fileContent});
        }
        
        /// <remarks/>
        public void binder_uploadFileAsByteArrayAsync(string accessToken, long binderId, string fileUploadDataItemName, string fileName, byte[] fileContent) {
            // Forwards all five arguments, including the full byte array, and adds a null user
            // state.
            this.binder_uploadFileAsByteArrayAsync(accessToken, binderId, fileUploadDataItemName, fileName, fileContent, null);
        }
        
        /// <remarks/>
        public void binder_uploadFileAsByteArrayAsync(string accessToken, long binderId, string fileUploadDataItemName, string fileName, byte[] fileContent, object userState) {
            if ((this.binder_uploadFileAsByteArrayOperationCompleted == null)) {
                this.binder_uploadFileAsByteArrayOperationCompleted = new System.Threading.SendOrPostCallback(this.Onbinder_uploadFileAsByteArrayOperationCompleted);
            }
            // The async upload takes the same base64 encoding cost, but the calling thread is not
            // held while the request is sent.
            this.InvokeAsync("binder_uploadFileAsByteArray", new object[] {
                        accessToken,
                        binderId,
                        fileUploadDataItemName,
                        fileName,
                        fileContent}, this.binder_uploadFileAsByteArrayOperationCompleted, userState);
        }
        
        private void Onbinder_uploadFileAsByteArrayOperationCompleted(object arg) {
            if ((this.binder_uploadFileAsByteArrayCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Upload completion carries no result, only error, cancel flag and user state.
                this.binder_uploadFileAsByteArrayCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("binder_testAccessReturn")]
        public bool[] binder_testAccess(string accessToken, string workAreaOperationName, long[] binderIds) {
            // The operation name goes as a string and the binder ids as a SOAP long array. The
            // reply is a bool array.
            object[] results = this.Invoke("binder_testAccess", new object[] {
                        accessToken,
                        workAreaOperationName,
                        binderIds});
            // The bool array is returned as received. This code does not check its length against
            // binderIds.length, so any link between positions in the two arrays rests with the
            // server.
            return ((bool[])(results[0]));
        }
        
        /// <remarks/>
        public void binder_testAccessAsync(string accessToken, string workAreaOperationName, long[] binderIds) {
            this.binder_testAccessAsync(accessToken, workAreaOperationName, binderIds, null);
        }
        
        /// <remarks/>
        public void binder_testAccessAsync(string accessToken, string workAreaOperationName, long[] binderIds, object userState) {
            if ((this.binder_testAccessOperationCompleted == null)) {
                this.binder_testAccessOperationCompleted = new System.Threading.SendOrPostCallback(this.Onbinder_testAccessOperationCompleted);
            }
            // Sends the same token, operation name and id array without waiting for the reply.
            this.InvokeAsync("binder_testAccess", new object[] {
                        accessToken,
                        workAreaOperationName,
                        binderIds}, this.binder_testAccessOperationCompleted, userState);
        }
        
        private void Onbinder_testAccessOperationCompleted(object arg) {
            if ((this.binder_testAccessCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.binder_testAccessCompleted(this, new binder_testAccessCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("binder_testOperationReturn")]
        public bool[] binder_testOperation(string accessToken, string binderOperationName, long[] binderIds) {
            // Same request shape as binder_testAccess, but under its own operation name, with
            // binderOperationName in second position.
            object[] results = this.Invoke("binder_testOperation", new object[] {
                        accessToken,
                        binderOperationName,
                        binderIds});
            // As with binder_testAccess, the returned flags are passed through without any length
            // or content check.
            return ((bool[])(results[0]));
        }
        
        /// <remarks/>
        public void binder_testOperationAsync(string accessToken, string binderOperationName, long[] binderIds) {
            this.binder_testOperationAsync(accessToken, binderOperationName, binderIds, null);
        }
        
        /// <remarks/>
        public void binder_testOperationAsync(string accessToken, string binderOperationName, long[] binderIds, object userState) {
            if ((this.binder_testOperationOperationCompleted == null)) {
                this.binder_testOperationOperationCompleted = new System.Threading.SendOrPostCallback(this.Onbinder_testOperationOperationCompleted);
            }
            // Async form that sends the same three arguments under the binder_testOperation name.
            this.InvokeAsync("binder_testOperation", new object[] {
                        accessToken,
                        binderOperationName,
                        binderIds}, this.binder_testOperationOperationCompleted, userState);
        }
        
        private void Onbinder_testOperationOperationCompleted(object arg) {
            if ((this.binder_testOperationCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.binder_testOperationCompleted(this, new binder_testOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("binder_getTopWorkspaceIdReturn")]
        public long binder_getTopWorkspaceId(string accessToken) {
            // The only argument is the access token. The server picks the workspace from it.
            object[] results = this.Invoke("binder_getTopWorkspaceId", new object[] {
                        accessToken});
            // results[0] must hold a boxed long. Unboxing to long needs that exact type, so any
            // other runtime type throws here.
            return ((long)(results[0]));
        }
        
        /// <remarks/>
        public void binder_getTopWorkspaceIdAsync(string accessToken) {
            // Forwards with a null user state. The id is delivered later through
            // binder_getTopWorkspaceIdCompletedEventArgs.
            this.binder_getTopWorkspaceIdAsync(accessToken, null);
        }
        
        /// <remarks/>
        public void binder_getTopWorkspaceIdAsync(string accessToken, object userState) {
            if ((this.binder_getTopWorkspaceIdOperationCompleted == null)) {
                this.binder_getTopWorkspaceIdOperationCompleted = new System.Threading.SendOrPostCallback(this.Onbinder_getTopWorkspaceIdOperationCompleted);
            }
            this.InvokeAsync("binder_getTopWorkspaceId", new object[] {
                        accessToken}, this.binder_getTopWorkspaceIdOperationCompleted, userState);
        }
        
        private void Onbinder_getTopWorkspaceIdOperationCompleted(object arg) {
            if ((this.binder_getTopWorkspaceIdCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.binder_getTopWorkspaceIdCompleted(this, new binder_getTopWorkspaceIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void ical_uploadCalendarEntriesWithXML(string accessToken, long folderId, string iCalDataAsXML) {
            // The calendar data goes as an ordinary string argument, so the serializer escapes its
            // markup as text inside the SOAP element instead of embedding it as XML nodes.
            this.Invoke("ical_uploadCalendarEntriesWithXML", new object[] {
                        accessToken,
                        folderId,
                        iCalDataAsXML});
        }
        
        /// <remarks/>
        public void ical_uploadCalendarEntriesWithXMLAsync(string accessToken, long folderId, string iCalDataAsXML) {
            this.ical_uploadCalendarEntriesWithXMLAsync(accessToken, folderId, iCalDataAsXML, null);
        }
        
        /// <remarks/>
        public void ical_uploadCalendarEntriesWithXMLAsync(string accessToken, long folderId, string iCalDataAsXML, object userState) {
            if ((this.ical_uploadCalendarEntriesWithXMLOperationCompleted == null)) {
                this.ical_uploadCalendarEntriesWithXMLOperationCompleted = new System.Threading.SendOrPostCallback(this.Onical_uploadCalendarEntriesWithXMLOperationCompleted);
            }
            // Async upload of the same string. Completion reports only error, cancel flag and user
            // state.
            this.InvokeAsync("ical_uploadCalendarEntriesWithXML", new object[] {
                        accessToken,
                        folderId,
                        iCalDataAsXML}, this.ical_uploadCalendarEntriesWithXMLOperationCompleted, userState);
        }
        
        private void Onical_uploadCalendarEntriesWithXMLOperationCompleted(object arg) {
            if ((this.ical_uploadCalendarEntriesWithXMLCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.ical_uploadCalendarEntriesWithXMLCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void ldap_syncUser(string accessToken, long userId) {
            // Sends only the token and a numeric user id. Any sync work happens on the server, and
            // this call blocks until the server replies.
            this.Invoke("ldap_syncUser", new object[] {
                        accessToken,
                        userId});
        }
        
        /// <remarks/>
        public void ldap_syncUserAsync(string accessToken, long userId) {
            this.ldap_syncUserAsync(accessToken, userId, null);
        }
        
        /// <remarks/>
        public void ldap_syncUserAsync(string accessToken, long userId, object userState) {
            if ((this.ldap_syncUserOperationCompleted == null)) {
                this.ldap_syncUserOperationCompleted = new System.Threading.SendOrPostCallback(this.Onldap_syncUserOperationCompleted);
            }
            // Starts the per-user sync without blocking. The caller learns the outcome only
            // through ldap_syncUserCompleted.
            this.InvokeAsync("ldap_syncUser", new object[] {
                        accessToken,
                        userId}, this.ldap_syncUserOperationCompleted, userState);
        }
        
        private void Onldap_syncUserOperationCompleted(object arg) {
            if ((this.ldap_syncUserCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.ldap_syncUserCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void ldap_syncAll(string accessToken) {
            // A blocking call that waits for the server's reply to a request carrying only the
            // token. It is bound by the inherited Timeout, which defaults to 100,000 milliseconds
            // (100 seconds) unless set on the instance.
            this.Invoke("ldap_syncAll", new object[] {
                        accessToken});
        }
        
        /// <remarks/>
        public void ldap_syncAllAsync(string accessToken) {
            this.ldap_syncAllAsync(accessToken, null);
        }
        
        /// <remarks/>
        public void ldap_syncAllAsync(string accessToken, object userState) {
            if ((this.ldap_syncAllOperationCompleted == null)) {
                this.ldap_syncAllOperationCompleted = new System.Threading.SendOrPostCallback(this.Onldap_syncAllOperationCompleted);
            }
            // The async form keeps the caller's thread free while the server works. The same
            // timeout still applies to the request.
            this.InvokeAsync("ldap_syncAll", new object[] {
                        accessToken}, this.ldap_syncAllOperationCompleted, userState);
        }
        
        private void Onldap_syncAllOperationCompleted(object arg) {
            if ((this.ldap_syncAllCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // No result comes back, so any failure or timeout is reported only as Error on the
                // event args.
                this.ldap_syncAllCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("license_getExternalUsersReturn")]
        public long license_getExternalUsers(string accessToken) {
            // The reply is a single number, unboxed from results[0] as a long.
            object[] results = this.Invoke("license_getExternalUsers", new object[] {
                        accessToken});
            return ((long)(results[0]));
        }
        
        /// <remarks/>
        public void license_getExternalUsersAsync(string accessToken) {
            this.license_getExternalUsersAsync(accessToken, null);
        }
        
        /// <remarks/>
        public void license_getExternalUsersAsync(string accessToken, object userState) {
            if ((this.license_getExternalUsersOperationCompleted == null)) {
                this.license_getExternalUsersOperationCompleted = new System.Threading.SendOrPostCallback(this.Onlicense_getExternalUsersOperationCompleted);
            }
            // Async form. The count reaches the caller through
            // license_getExternalUsersCompletedEventArgs.
            this.InvokeAsync("license_getExternalUsers", new object[] {
                        accessToken}, this.license_getExternalUsersOperationCompleted, userState);
        }
        
        private void Onlicense_getExternalUsersOperationCompleted(object arg) {
            if ((this.license_getExternalUsersCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.license_getExternalUsersCompleted(this, new license_getExternalUsersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("license_getRegisteredUsersReturn")]
        public long license_getRegisteredUsers(string accessToken) {
            // Same shape as license_getExternalUsers, but under a different operation and return
            // element name.
            object[] results = this.Invoke("license_getRegisteredUsers", new object[] {
                        accessToken});
            return ((long)(results[0]));
        }
        
        /// <remarks/>
        public void license_getRegisteredUsersAsync(string accessToken) {
            this.license_getRegisteredUsersAsync(accessToken, null);
        }
        
        /// <remarks/>
        public void license_getRegisteredUsersAsync(string accessToken, object userState) {
            if ((this.license_getRegisteredUsersOperationCompleted == null)) {
                this.license_getRegisteredUsersOperationCompleted = new System.Threading.SendOrPostCallback(this.Onlicense_getRegisteredUsersOperationCompleted);
            }
            // Posts the registered-user count request and returns at once.
            this.InvokeAsync("license_getRegisteredUsers", new object[] {
                        accessToken}, this.license_getRegisteredUsersOperationCompleted, userState);
        }
        
        private void Onlicense_getRegisteredUsersOperationCompleted(object arg) {
            if ((this.license_getRegisteredUsersCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.license_getRegisteredUsersCompleted(this, new license_getRegisteredUsersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void license_updateLicense(string accessToken) {
            // Sends only the access token and gets no value back. Success is shown only by the
            // call returning without a fault.
            this.Invoke("license_updateLicense", new object[] {
                        accessToken});
        }
        
        /// <remarks/>
        public void license_updateLicenseAsync(string accessToken) {
            this.license_updateLicenseAsync(accessToken, null);
        }
        
        /// <remarks/>
        public void license_updateLicenseAsync(string accessToken, object userState) {
            if ((this.license_updateLicenseOperationCompleted == null)) {
                this.license_updateLicenseOperationCompleted = new System.Threading.SendOrPostCallback(this.Onlicense_updateLicenseOperationCompleted);
            }
            // Async form. A fault from the server appears as Error on
            // license_updateLicenseCompleted.
            this.InvokeAsync("license_updateLicense", new object[] {
                        accessToken}, this.license_updateLicenseOperationCompleted, userState);
        }
        
        private void Onlicense_updateLicenseOperationCompleted(object arg) {
            if ((this.license_updateLicenseCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.license_updateLicenseCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void profile_uploadFile(string accessToken, long principalId, string fileUploadDataItemName, string fileName) {
            // Unlike binder_uploadFileAsByteArray, this request carries no file bytes, only the
            // principal id, the form data item name and the file name.
            this.Invoke("profile_uploadFile", new object[] {
                        accessToken,
                        principalId,
                        fileUploadDataItemName,
                        fileName});
        }
        
        /// <remarks/>
        public void profile_uploadFileAsync(string accessToken, long principalId, string fileUploadDataItemName, string fileName) {
            this.profile_uploadFileAsync(accessToken, principalId, fileUploadDataItemName, fileName, null);
        }
        
        /// <remarks/>
        public void profile_uploadFileAsync(string accessToken, long principalId, string fileUploadDataItemName, string fileName, object userState) {
            if ((this.profile_uploadFileOperationCompleted == null)) {
                this.profile_uploadFileOperationCompleted = new System.Threading.SendOrPostCallback(this.Onprofile_uploadFileOperationCompleted);
            }
            // Sends the same four arguments asynchronously, using the cached profile_uploadFile
            // delegate.
            this.InvokeAsync("profile_uploadFile", new object[] {
                        accessToken,
                        principalId,
                        fileUploadDataItemName,
                        fileName}, this.profile_uploadFileOperationCompleted, userState);
        }
        
        private void Onprofile_uploadFileOperationCompleted(object arg) {
            if ((this.profile_uploadFileCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.profile_uploadFileCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("profile_getGroupReturn")]
        public Group profile_getGroup(string accessToken, long groupId, bool includeAttachments) {
            // includeAttachments is sent as a boolean flag with the group id. The server decides
            // what the returned Group contains based on it.
            object[] results = this.Invoke("profile_getGroup", new object[] {
                        accessToken,
                        groupId,
                        includeAttachments});
            // The cast expects the profile_getGroupReturn element to deserialize as a Group.
            return ((Group)(results[0]));
        }
        
        /// <remarks/>
        public void profile_getGroupAsync(string accessToken, long groupId, bool includeAttachments) {
            this.profile_getGroupAsync(accessToken, groupId, includeAttachments, null);
        }
        
        /// <remarks/>
        public void profile_getGroupAsync(string accessToken, long groupId, bool includeAttachments, object userState) {
            // The delegate targets Onprofile_getGroupOperationCompleted. It is built on first use
            // and reused after that, as in every other operation here.
            if ((this.profile_getGroupOperationCompleted == null)) {
                this.profile_getGroupOperationCompleted = new System.Threading.SendOrPostCallback(this.Onprofile_getGroupOperationCompleted);
            }
            // Posts the group lookup and returns at once. The result is delivered through the
            // profile_getGroup completion handler, with the given user state.
            this.InvokeAsync("profile_getGroup", new object[] {
                        accessToken,
                        groupId,
                        includeAttachments}, this.profile_getGroupOperationCompleted, userState);
        }
    }
}

#pragma warning restore 1591
