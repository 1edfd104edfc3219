/*
 * Client-side SOAP calls for querying deleted folder entries, reading and writing attachments and
 * file versions, testing folder and entry operations, and migration calls that create binders,
 * entries, replies, workflows and files with caller-supplied creator, modifier and timestamps.
 * Each remote operation has a blocking method that packs its parameters into an object array in
 * signature order and passes them to the base protocol's Invoke. It also has a pair of Async
 * overloads that pass the same array to InvokeAsync. The Async path creates one SendOrPostCallback
 * per operation on first use, stores it in a field and reuses it afterwards. When the call
 * finishes, that callback raises the operation's Completed event if any handler is attached: a
 * typed event-args object when data comes back, a plain AsyncCompletedEventArgs for void
 * operations.
 */
using System;
using System.ComponentModel;
using System.Web.Services;
using System.Web.Services.Protocols;
using System.Xml.Serialization;

namespace DordeTo.TeamingServiceV1 {
    public partial class TeamingServiceSoapService : Microsoft.Web.Services3.WebServicesClientProtocol {
        
        /// <summary>
        /// Completion callback for the deleted-entries query, run through the synchronization
        /// context that was current when InvokeAsync started, such as a UI thread. When no handler
        /// is attached, the outcome is dropped here, including any Error, so a failed asynchronous
        /// call goes unnoticed. The cast succeeds because InvokeAsync always passes an
        /// InvokeCompletedEventArgs to the callback. Results is handed on whole, and the typed args
        /// object extracts the value from it.
        /// </summary>
        private void Onfolder_getDeletedEntriesOperationCompleted(object arg) {
            if ((this.folder_getDeletedEntriesCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.folder_getDeletedEntriesCompleted(this, new folder_getDeletedEntriesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The empty first argument sends an empty SOAPAction header, and RPC style wraps the
        /// parameters in an element named after the operation in the given namespace. The server
        /// must accept both, or the call fails with a SOAP fault. The return attribute tells the
        /// serializer which reply element holds the value.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("folder_getDeletedEntriesInFoldersReturn")]
        public long[] folder_getDeletedEntriesInFolders(string accessToken, long[] folderIds, string family, System.DateTime startTime, System.DateTime endTime) {
            // The array order must match the parameter order the server expects. Here index 0 is
            // accessToken and index 4 is endTime. Swapping startTime and endTime would still
            // compile because both are DateTime, but it would send a reversed range. Invoke blocks
            // until the reply arrives and throws a SoapException if the server returns a fault.
            object[] results = this.Invoke("folder_getDeletedEntriesInFolders", new object[] {
                        accessToken,
                        folderIds,
                        family,
                        startTime,
                        endTime});
            // Invoke returns one slot per out value, and this operation has only the return value,
            // so it sits at index 0. A reply with no value casts to null rather than an empty
            // array, so callers should check for null before enumerating the ids.
            return ((long[])(results[0]));
        }
        
        /// <summary>
        /// Convenience overload that passes a null userState. With several calls outstanding at
        /// once, the base protocol needs a distinct userState for each, so only one call started
        /// through this overload can be in flight at a time.
        /// </summary>
        public void folder_getDeletedEntriesInFoldersAsync(string accessToken, long[] folderIds, string family, System.DateTime startTime, System.DateTime endTime) {
            this.folder_getDeletedEntriesInFoldersAsync(accessToken, folderIds, family, startTime, endTime, null);
        }
        
        /// <summary>
        /// Returns as soon as the request is queued; the result arrives only through
        /// folder_getDeletedEntriesInFoldersCompleted. Attach a handler before calling, or the
        /// reply is discarded.
        /// </summary>
        public void folder_getDeletedEntriesInFoldersAsync(string accessToken, long[] folderIds, string family, System.DateTime startTime, System.DateTime endTime, object userState) {
            // The delegate is created on the first asynchronous call and cached, so later calls
            // reuse the same callback instead of allocating a new one.
            if ((this.folder_getDeletedEntriesInFoldersOperationCompleted == null)) {
                this.folder_getDeletedEntriesInFoldersOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_getDeletedEntriesInFoldersOperationCompleted);
            }
            this.InvokeAsync("folder_getDeletedEntriesInFolders", new object[] {
                        accessToken,
                        folderIds,
                        family,
                        startTime,
                        endTime}, this.folder_getDeletedEntriesInFoldersOperationCompleted, userState);
        }
        
        /// <summary>
        /// Forwards the raw Results array, Error, Cancelled flag and the caller's userState. A
        /// caller running several of these queries can match each reply to its request only through
        /// that userState.
        /// </summary>
        private void Onfolder_getDeletedEntriesInFoldersOperationCompleted(object arg) {
            if ((this.folder_getDeletedEntriesInFoldersCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.folder_getDeletedEntriesInFoldersCompleted(this, new folder_getDeletedEntriesInFoldersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// DataType base64Binary makes the serializer decode the reply element from base64 text
        /// into raw bytes. For example, the text "AAEC" becomes the three bytes 0, 1, 2. The whole
        /// file version is therefore held in memory at once.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("folder_getFileVersionAsByteArrayReturn", DataType="base64Binary")]
        public byte[] folder_getFileVersionAsByteArray(string accessToken, long entryId, string attachmentId, string fileVersionId) {
            // entryId is boxed as a long, and the two id strings are sent as given. A null
            // attachmentId or fileVersionId is serialized as a nil element, and the server decides
            // how to treat it.
            object[] results = this.Invoke("folder_getFileVersionAsByteArray", new object[] {
                        accessToken,
                        entryId,
                        attachmentId,
                        fileVersionId});
            // The result at index 0 is cast straight to byte[]. An empty file arrives as a
            // zero-length array, while a missing value gives null.
            return ((byte[])(results[0]));
        }
        
        /// <summary>
        /// Passes a null userState, so it has the same one-outstanding-call limit as the other
        /// single-state overloads.
        /// </summary>
        public void folder_getFileVersionAsByteArrayAsync(string accessToken, long entryId, string attachmentId, string fileVersionId) {
            this.folder_getFileVersionAsByteArrayAsync(accessToken, entryId, attachmentId, fileVersionId, null);
        }
        
        /// <summary>
        /// The downloaded bytes arrive later through folder_getFileVersionAsByteArrayCompleted. The
        /// callback field is set up only on first use.
        /// </summary>
        public void folder_getFileVersionAsByteArrayAsync(string accessToken, long entryId, string attachmentId, string fileVersionId, object userState) {
            if ((this.folder_getFileVersionAsByteArrayOperationCompleted == null)) {
                this.folder_getFileVersionAsByteArrayOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_getFileVersionAsByteArrayOperationCompleted);
            }
            this.InvokeAsync("folder_getFileVersionAsByteArray", new object[] {
                        accessToken,
                        entryId,
                        attachmentId,
                        fileVersionId}, this.folder_getFileVersionAsByteArrayOperationCompleted, userState);
        }
        
        /// <summary>
        /// Raises the download event with the full Results array. The typed args object, not this
        /// method, turns index 0 into the byte array.
        /// </summary>
        private void Onfolder_getFileVersionAsByteArrayOperationCompleted(object arg) {
            if ((this.folder_getFileVersionAsByteArrayCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.folder_getFileVersionAsByteArrayCompleted(this, new folder_getFileVersionAsByteArrayCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Asks the server for the versions stored under one attachment of an entry. The reply is
        /// deserialized into the FileVersions type by the SOAP serializer.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("folder_getFileVersionsFromAttachmentReturn")]
        public FileVersions folder_getFileVersionsFromAttachment(string accessToken, long entryId, string attachmentId) {
            // Three parameters, in this order: accessToken, entryId and attachmentId. The order
            // must stay as written, because RPC-encoded parameters are matched by position and
            // element name.
            object[] results = this.Invoke("folder_getFileVersionsFromAttachment", new object[] {
                        accessToken,
                        entryId,
                        attachmentId});
            // Casts the first result to FileVersions. If the reply has no value, null is returned.
            return ((FileVersions)(results[0]));
        }
        
        public void folder_getFileVersionsFromAttachmentAsync(string accessToken, long entryId, string attachmentId) {
            this.folder_getFileVersionsFromAttachmentAsync(accessToken, entryId, attachmentId, null);
        }
        
        /// <summary>
        /// Shares the lazy-callback pattern. The version list arrives through
        /// folder_getFileVersionsFromAttachmentCompleted, carrying the userState given here.
        /// </summary>
        public void folder_getFileVersionsFromAttachmentAsync(string accessToken, long entryId, string attachmentId, object userState) {
            if ((this.folder_getFileVersionsFromAttachmentOperationCompleted == null)) {
                this.folder_getFileVersionsFromAttachmentOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_getFileVersionsFromAttachmentOperationCompleted);
            }
            this.InvokeAsync("folder_getFileVersionsFromAttachment", new object[] {
                        accessToken,
                        entryId,
                        attachmentId}, this.folder_getFileVersionsFromAttachmentOperationCompleted, userState);
        }
        
        /// <summary>
        /// Wraps the results in folder_getFileVersionsFromAttachmentCompletedEventArgs. Without a
        /// handler, both the result and any error are discarded.
        /// </summary>
        private void Onfolder_getFileVersionsFromAttachmentOperationCompleted(object arg) {
            if ((this.folder_getFileVersionsFromAttachmentCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.folder_getFileVersionsFromAttachmentCompleted(this, new folder_getFileVersionsFromAttachmentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// No return attribute, because the operation returns nothing. Success is signalled only by
        /// Invoke returning without throwing.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void folder_removeAttachment(string accessToken, long entryId, string attachmentId) {
            // The result array from Invoke is ignored, since a void operation carries no return
            // value. Any SOAP fault still surfaces as an exception from this call.
            this.Invoke("folder_removeAttachment", new object[] {
                        accessToken,
                        entryId,
                        attachmentId});
        }
        
        /// <summary>
        /// Passes a null userState. Removing several attachments concurrently needs the userState
        /// overload with distinct states.
        /// </summary>
        public void folder_removeAttachmentAsync(string accessToken, long entryId, string attachmentId) {
            this.folder_removeAttachmentAsync(accessToken, entryId, attachmentId, null);
        }
        
        /// <summary>
        /// Queues the removal and returns at once. Completion, including a server fault, is
        /// reported only through folder_removeAttachmentCompleted.
        /// </summary>
        public void folder_removeAttachmentAsync(string accessToken, long entryId, string attachmentId, object userState) {
            if ((this.folder_removeAttachmentOperationCompleted == null)) {
                this.folder_removeAttachmentOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_removeAttachmentOperationCompleted);
            }
            this.InvokeAsync("folder_removeAttachment", new object[] {
                        accessToken,
                        entryId,
                        attachmentId}, this.folder_removeAttachmentOperationCompleted, userState);
        }
        
        private void Onfolder_removeAttachmentOperationCompleted(object arg) {
            if ((this.folder_removeAttachmentCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // A plain AsyncCompletedEventArgs is used because there is no result to carry.
                // Handlers must check Error to learn whether the removal succeeded.
                this.folder_removeAttachmentCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The parameter-level base64Binary attribute makes fileContent travel as base64 text. That
        /// text is about four thirds of the raw size: 3 bytes become 4 characters, so a 3 MB file
        /// sends roughly 4 MB.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void folder_uploadAttachmentAsByteArray(string accessToken, long entryId, string fileUploadDataItemName, string attachmentId, [System.Xml.Serialization.SoapElementAttribute(DataType="base64Binary")] byte[] fileContent) {
            // fileContent sits last in the array, at index 4, after the two name strings.
            // fileUploadDataItemName and attachmentId are both strings, so swapping them would
            // compile but send wrong values.
            this.Invoke("folder_uploadAttachmentAsByteArray", new object[] {
                        accessToken,
                        entryId,
                        fileUploadDataItemName,
                        attachmentId,
                        fileContent});
        }
        
        /// <summary>
        /// Passes a null userState. The byte array is not copied here; it is referenced until
        /// serialization.
        /// </summary>
        public void folder_uploadAttachmentAsByteArrayAsync(string accessToken, long entryId, string fileUploadDataItemName, string attachmentId, byte[] fileContent) {
            this.folder_uploadAttachmentAsByteArrayAsync(accessToken, entryId, fileUploadDataItemName, attachmentId, fileContent, null);
        }
        
        /// <summary>
        /// Queues the upload. The caller should not change fileContent until
        /// folder_uploadAttachmentAsByteArrayCompleted fires, because the array is serialized on a
        /// later thread.
        /// </summary>
        public void folder_uploadAttachmentAsByteArrayAsync(string accessToken, long entryId, string fileUploadDataItemName, string attachmentId, byte[] fileContent, object userState) {
            if ((this.folder_uploadAttachmentAsByteArrayOperationCompleted == null)) {
                this.folder_uploadAttachmentAsByteArrayOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_uploadAttachmentAsByteArrayOperationCompleted);
            }
            this.InvokeAsync("folder_uploadAttachmentAsByteArray", new object[] {
                        accessToken,
                        entryId,
                        fileUploadDataItemName,
                        attachmentId,
                        fileContent}, this.folder_uploadAttachmentAsByteArrayOperationCompleted, userState);
        }
        
        private void Onfolder_uploadAttachmentAsByteArrayOperationCompleted(object arg) {
            if ((this.folder_uploadAttachmentAsByteArrayCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Reports only the error, cancellation and userState, since the upload returns
                // nothing.
                this.folder_uploadAttachmentAsByteArrayCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Asks the server whether an operation named by the operationName string is allowed on
        /// each listed folder. The reply is an array of booleans.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("folder_testFolderOperationReturn")]
        public bool[] folder_testFolderOperation(string accessToken, string operationName, long[] folderIds) {
            // operationName is passed through unchanged, and the server decides which names it
            // accepts. folderIds goes as an encoded long array.
            object[] results = this.Invoke("folder_testFolderOperation", new object[] {
                        accessToken,
                        operationName,
                        folderIds});
            // The cast expects a bool array at index 0. Callers usually read element i as the
            // answer for folderIds[i], though the pairing is the server's to keep. A missing reply
            // gives null.
            return ((bool[])(results[0]));
        }
        
        public void folder_testFolderOperationAsync(string accessToken, string operationName, long[] folderIds) {
            this.folder_testFolderOperationAsync(accessToken, operationName, folderIds, null);
        }
        
        /// <summary>
        /// Caches the callback on first use. The answers arrive later through
        /// folder_testFolderOperationCompleted.
        /// </summary>
        public void folder_testFolderOperationAsync(string accessToken, string operationName, long[] folderIds, object userState) {
            if ((this.folder_testFolderOperationOperationCompleted == null)) {
                this.folder_testFolderOperationOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_testFolderOperationOperationCompleted);
            }
            this.InvokeAsync("folder_testFolderOperation", new object[] {
                        accessToken,
                        operationName,
                        folderIds}, this.folder_testFolderOperationOperationCompleted, userState);
        }
        
        /// <summary>
        /// Wraps the results in folder_testFolderOperationCompletedEventArgs so a handler can read
        /// the bool array; the userState from the call is passed along.
        /// </summary>
        private void Onfolder_testFolderOperationOperationCompleted(object arg) {
            if ((this.folder_testFolderOperationCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.folder_testFolderOperationCompleted(this, new folder_testFolderOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Same shape as the folder test, but the ids are entry ids rather than folder ids. The
        /// server returns one boolean array for the whole batch.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("folder_testEntryOperationReturn")]
        public bool[] folder_testEntryOperation(string accessToken, string operationName, long[] entryIds) {
            // entryIds sits at index 2. Passing folder ids here would still compile, because both
            // are long arrays.
            object[] results = this.Invoke("folder_testEntryOperation", new object[] {
                        accessToken,
                        operationName,
                        entryIds});
            // A null reply comes back as null rather than an empty array.
            return ((bool[])(results[0]));
        }
        
        public void folder_testEntryOperationAsync(string accessToken, string operationName, long[] entryIds) {
            this.folder_testEntryOperationAsync(accessToken, operationName, entryIds, null);
        }
        
        /// <summary>
        /// Reuses the cached folder_testEntryOperationOperationCompleted delegate on every call
        /// after the first.
        /// </summary>
        public void folder_testEntryOperationAsync(string accessToken, string operationName, long[] entryIds, object userState) {
            if ((this.folder_testEntryOperationOperationCompleted == null)) {
                this.folder_testEntryOperationOperationCompleted = new System.Threading.SendOrPostCallback(this.Onfolder_testEntryOperationOperationCompleted);
            }
            this.InvokeAsync("folder_testEntryOperation", new object[] {
                        accessToken,
                        operationName,
                        entryIds}, this.folder_testEntryOperationOperationCompleted, userState);
        }
        
        /// <summary>
        /// Raises folder_testEntryOperationCompleted with the typed args. If no handler is
        /// attached, the answer is lost.
        /// </summary>
        private void Onfolder_testEntryOperationOperationCompleted(object arg) {
            if ((this.folder_testEntryOperationCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.folder_testEntryOperationCompleted(this, new folder_testEntryOperationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Attaches a file to an existing entry in a binder while recording the given modifier and
        /// modification date. No file content is passed, so the server finds the file through
        /// fileUploadDataItemName and fileName.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void migration_uploadFolderFile(string accessToken, long binderId, long entryId, string fileUploadDataItemName, string fileName, string modifier, System.DateTime modificationDate) {
            // Seven values in signature order. binderId and entryId are both long, so swapping
            // them compiles but addresses the wrong object.
            this.Invoke("migration_uploadFolderFile", new object[] {
                        accessToken,
                        binderId,
                        entryId,
                        fileUploadDataItemName,
                        fileName,
                        modifier,
                        modificationDate});
        }
        
        /// <summary>
        /// Passes a null userState. Concurrent migration uploads need distinct states through the
        /// longer overload.
        /// </summary>
        public void migration_uploadFolderFileAsync(string accessToken, long binderId, long entryId, string fileUploadDataItemName, string fileName, string modifier, System.DateTime modificationDate) {
            this.migration_uploadFolderFileAsync(accessToken, binderId, entryId, fileUploadDataItemName, fileName, modifier, modificationDate, null);
        }
        
        /// <summary>
        /// Queues the upload. The outcome is reported only through
        /// migration_uploadFolderFileCompleted.
        /// </summary>
        public void migration_uploadFolderFileAsync(string accessToken, long binderId, long entryId, string fileUploadDataItemName, string fileName, string modifier, System.DateTime modificationDate, object userState) {
            if ((this.migration_uploadFolderFileOperationCompleted == null)) {
                this.migration_uploadFolderFileOperationCompleted = new System.Threading.SendOrPostCallback(this.Onmigration_uploadFolderFileOperationCompleted);
            }
            this.InvokeAsync("migration_uploadFolderFile", new object[] {
                        accessToken,
                        binderId,
                        entryId,
                        fileUploadDataItemName,
                        fileName,
                        modifier,
                        modificationDate}, this.migration_uploadFolderFileOperationCompleted, userState);
        }
        
        /// <summary>
        /// A void operation, so only the error, cancellation and userState are reported.
        /// </summary>
        private void Onmigration_uploadFolderFileOperationCompleted(object arg) {
            if ((this.migration_uploadFolderFileCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.migration_uploadFolderFileCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Creates a folder entry from an XML description under a binder, stamping it with the
        /// given creator, modifier and dates. The subscribe flag is forwarded to the server.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("migration_addFolderEntryWithXMLReturn")]
        public long migration_addFolderEntryWithXML(string accessToken, long binderId, string definitionId, string inputDataAsXML, string creator, System.DateTime creationDate, string modifier, System.DateTime modificationDate, bool subscribe) {
            // Nine arguments; index 0 is accessToken and index 8 is subscribe. creator at index 4
            // and modifier at index 6 are both strings, and creationDate and modificationDate are
            // both DateTime, so a misordered pair compiles silently.
            object[] results = this.Invoke("migration_addFolderEntryWithXML", new object[] {
                        accessToken,
                        binderId,
                        definitionId,
                        inputDataAsXML,
                        creator,
                        creationDate,
                        modifier,
                        modificationDate,
                        subscribe});
            // The long id of the new entry is unboxed from results[0]. A reply with no value would
            // make this unboxing throw instead of returning zero.
            return ((long)(results[0]));
        }
        
        /// <summary>
        /// Passes a null userState and forwards all nine values unchanged.
        /// </summary>
        public void migration_addFolderEntryWithXMLAsync(string accessToken, long binderId, string definitionId, string inputDataAsXML, string creator, System.DateTime creationDate, string modifier, System.DateTime modificationDate, bool subscribe) {
            this.migration_addFolderEntryWithXMLAsync(accessToken, binderId, definitionId, inputDataAsXML, creator, creationDate, modifier, modificationDate, subscribe, null);
        }
        
        /// <summary>
        /// The new entry id arrives later through migration_addFolderEntryWithXMLCompleted.
        /// </summary>
        public void migration_addFolderEntryWithXMLAsync(string accessToken, long binderId, string definitionId, string inputDataAsXML, string creator, System.DateTime creationDate, string modifier, System.DateTime modificationDate, bool subscribe, object userState) {
            if ((this.migration_addFolderEntryWithXMLOperationCompleted == null)) {
                this.migration_addFolderEntryWithXMLOperationCompleted = new System.Threading.SendOrPostCallback(this.Onmigration_addFolderEntryWithXMLOperationCompleted);
            }
            this.InvokeAsync("migration_addFolderEntryWithXML", new object[] {
                        accessToken,
                        binderId,
                        definitionId,
                        inputDataAsXML,
                        creator,
                        creationDate,
                        modifier,
                        modificationDate,
                        subscribe}, this.migration_addFolderEntryWithXMLOperationCompleted, userState);
        }
        
        /// <summary>
        /// The typed args expose the new id. A caller that must add replies or files to the entry
        /// afterwards has to wait for this event before making those calls.
        /// </summary>
        private void Onmigration_addFolderEntryWithXMLOperationCompleted(object arg) {
            if ((this.migration_addFolderEntryWithXMLCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.migration_addFolderEntryWithXMLCompleted(this, new migration_addFolderEntryWithXMLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Like the entry call, but it adds a reply under parentId in binderId and has no subscribe
        /// flag.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("migration_addReplyWithXMLReturn")]
        public long migration_addReplyWithXML(string accessToken, long binderId, long parentId, string definitionId, string inputDataAsXML, string creator, System.DateTime creationDate, string modifier, System.DateTime modificationDate) {
            // parentId sits at index 2, between binderId and definitionId. All three of the first
            // ids after the token must keep this order.
            object[] results = this.Invoke("migration_addReplyWithXML", new object[] {
                        accessToken,
                        binderId,
                        parentId,
                        definitionId,
                        inputDataAsXML,
                        creator,
                        creationDate,
                        modifier,
                        modificationDate});
            // Returns the new reply's id, unboxed from a long.
            return ((long)(results[0]));
        }
        
        /// <summary>
        /// Passes a null userState to the full overload.
        /// </summary>
        public void migration_addReplyWithXMLAsync(string accessToken, long binderId, long parentId, string definitionId, string inputDataAsXML, string creator, System.DateTime creationDate, string modifier, System.DateTime modificationDate) {
            this.migration_addReplyWithXMLAsync(accessToken, binderId, parentId, definitionId, inputDataAsXML, creator, creationDate, modifier, modificationDate, null);
        }
        
        /// <summary>
        /// The reply id comes back through migration_addReplyWithXMLCompleted.
        /// </summary>
        public void migration_addReplyWithXMLAsync(string accessToken, long binderId, long parentId, string definitionId, string inputDataAsXML, string creator, System.DateTime creationDate, string modifier, System.DateTime modificationDate, object userState) {
            if ((this.migration_addReplyWithXMLOperationCompleted == null)) {
                this.migration_addReplyWithXMLOperationCompleted = new System.Threading.SendOrPostCallback(this.Onmigration_addReplyWithXMLOperationCompleted);
            }
            this.InvokeAsync("migration_addReplyWithXML", new object[] {
                        accessToken,
                        binderId,
                        parentId,
                        definitionId,
                        inputDataAsXML,
                        creator,
                        creationDate,
                        modifier,
                        modificationDate}, this.migration_addReplyWithXMLOperationCompleted, userState);
        }
        
        /// <summary>
        /// Forwards the results so handlers can read the new reply id.
        /// </summary>
        private void Onmigration_addReplyWithXMLOperationCompleted(object arg) {
            if ((this.migration_addReplyWithXMLCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.migration_addReplyWithXMLCompleted(this, new migration_addReplyWithXMLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Variant of the folder file upload that also sends stagedFileRelativePath. The server
        /// resolves that path on its own side; no bytes travel in this request.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void migration_uploadFolderFileStaged(string accessToken, long binderId, long entryId, string fileUploadDataItemName, string fileName, string stagedFileRelativePath, string modifier, System.DateTime modificationDate) {
            // stagedFileRelativePath sits at index 5, between fileName and modifier. These are
            // three consecutive strings, so their order matters.
            this.Invoke("migration_uploadFolderFileStaged", new object[] {
                        accessToken,
                        binderId,
                        entryId,
                        fileUploadDataItemName,
                        fileName,
                        stagedFileRelativePath,
                        modifier,
                        modificationDate});
        }
        
        /// <summary>
        /// Passes a null userState and the eight values unchanged.
        /// </summary>
        public void migration_uploadFolderFileStagedAsync(string accessToken, long binderId, long entryId, string fileUploadDataItemName, string fileName, string stagedFileRelativePath, string modifier, System.DateTime modificationDate) {
            this.migration_uploadFolderFileStagedAsync(accessToken, binderId, entryId, fileUploadDataItemName, fileName, stagedFileRelativePath, modifier, modificationDate, null);
        }
        
        /// <summary>
        /// Queues the staged upload. Completion comes only through
        /// migration_uploadFolderFileStagedCompleted.
        /// </summary>
        public void migration_uploadFolderFileStagedAsync(string accessToken, long binderId, long entryId, string fileUploadDataItemName, string fileName, string stagedFileRelativePath, string modifier, System.DateTime modificationDate, object userState) {
            if ((this.migration_uploadFolderFileStagedOperationCompleted == null)) {
                this.migration_uploadFolderFileStagedOperationCompleted = new System.Threading.SendOrPostCallback(this.Onmigration_uploadFolderFileStagedOperationCompleted);
            }
            this.InvokeAsync("migration_uploadFolderFileStaged", new object[] {
                        accessToken,
                        binderId,
                        entryId,
                        fileUploadDataItemName,
                        fileName,
                        stagedFileRelativePath,
                        modifier,
                        modificationDate}, this.migration_uploadFolderFileStagedOperationCompleted, userState);
        }
        
        /// <summary>
        /// Only the error, cancellation and userState are reported, since the operation returns
        /// nothing.
        /// </summary>
        private void Onmigration_uploadFolderFileStagedOperationCompleted(object arg) {
            if ((this.migration_uploadFolderFileStagedCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.migration_uploadFolderFileStagedCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Starts a workflow on an existing entry from a definition, at the state named by
        /// startState, recorded under the given modifier and date.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void migration_addEntryWorkflow(string accessToken, long binderId, long entryId, string definitionId, string startState, string modifier, System.DateTime modificationDate) {
            // definitionId at index 3 and startState at index 4 are both strings, so they must not
            // be swapped.
            this.Invoke("migration_addEntryWorkflow", new object[] {
                        accessToken,
                        binderId,
                        entryId,
                        definitionId,
                        startState,
                        modifier,
                        modificationDate});
        }
        
        /// <summary>
        /// Passes a null userState.
        /// </summary>
        public void migration_addEntryWorkflowAsync(string accessToken, long binderId, long entryId, string definitionId, string startState, string modifier, System.DateTime modificationDate) {
            this.migration_addEntryWorkflowAsync(accessToken, binderId, entryId, definitionId, startState, modifier, modificationDate, null);
        }
        
        /// <summary>
        /// Queues the request; the outcome arrives through migration_addEntryWorkflowCompleted.
        /// </summary>
        public void migration_addEntryWorkflowAsync(string accessToken, long binderId, long entryId, string definitionId, string startState, string modifier, System.DateTime modificationDate, object userState) {
            if ((this.migration_addEntryWorkflowOperationCompleted == null)) {
                this.migration_addEntryWorkflowOperationCompleted = new System.Threading.SendOrPostCallback(this.Onmigration_addEntryWorkflowOperationCompleted);
            }
            this.InvokeAsync("migration_addEntryWorkflow", new object[] {
                        accessToken,
                        binderId,
                        entryId,
                        definitionId,
                        startState,
                        modifier,
                        modificationDate}, this.migration_addEntryWorkflowOperationCompleted, userState);
        }
        
        /// <summary>
        /// Raises the workflow completion event with error and cancellation details only.
        /// </summary>
        private void Onmigration_addEntryWorkflowOperationCompleted(object arg) {
            if ((this.migration_addEntryWorkflowCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.migration_addEntryWorkflowCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Creates a binder under parentId from an XML description and returns its id. That id can
        /// then serve as the binderId for the entry and file calls here.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("migration_addBinderWithXMLReturn")]
        public long migration_addBinderWithXML(string accessToken, long parentId, string definitionId, string inputDataAsXML, string creator, System.DateTime creationDate, string modifier, System.DateTime modificationDate) {
            // Eight arguments. Unlike the entry call, there is no binderId and no subscribe flag.
            object[] results = this.Invoke("migration_addBinderWithXML", new object[] {
                        accessToken,
                        parentId,
                        definitionId,
                        inputDataAsXML,
                        creator,
                        creationDate,
                        modifier,
                        modificationDate});
            // Unboxes the new binder id from results[0].
            return ((long)(results[0]));
        }
        
        /// <summary>
        /// Passes a null userState to the full overload.
        /// </summary>
        public void migration_addBinderWithXMLAsync(string accessToken, long parentId, string definitionId, string inputDataAsXML, string creator, System.DateTime creationDate, string modifier, System.DateTime modificationDate) {
            this.migration_addBinderWithXMLAsync(accessToken, parentId, definitionId, inputDataAsXML, creator, creationDate, modifier, modificationDate, null);
        }
        
        /// <summary>
        /// The new binder id arrives through migration_addBinderWithXMLCompleted. Any child created
        /// under this binder must wait for that event.
        /// </summary>
        public void migration_addBinderWithXMLAsync(string accessToken, long parentId, string definitionId, string inputDataAsXML, string creator, System.DateTime creationDate, string modifier, System.DateTime modificationDate, object userState) {
            if ((this.migration_addBinderWithXMLOperationCompleted == null)) {
                this.migration_addBinderWithXMLOperationCompleted = new System.Threading.SendOrPostCallback(this.Onmigration_addBinderWithXMLOperationCompleted);
            }
            this.InvokeAsync("migration_addBinderWithXML", new object[] {
                        accessToken,
                        parentId,
                        definitionId,
                        inputDataAsXML,
                        creator,
                        creationDate,
                        modifier,
                        modificationDate}, this.migration_addBinderWithXMLOperationCompleted, userState);
        }
        
        /// <summary>
        /// Wraps the results so a handler can read the new binder id.
        /// </summary>
        private void Onmigration_addBinderWithXMLOperationCompleted(object arg) {
            if ((this.migration_addBinderWithXMLCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.migration_addBinderWithXMLCompleted(this, new migration_addBinderWithXMLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Object form of binder creation: the Binder instance is serialized by the SOAP encoder
        /// instead of being passed as an XML string.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("migration_addBinderReturn")]
        public long migration_addBinder(string accessToken, Binder binder) {
            // Only two arguments; every binder field travels inside the serialized binder object.
            object[] results = this.Invoke("migration_addBinder", new object[] {
                        accessToken,
                        binder});
            // Unboxes the id the server assigned to the new binder.
            return ((long)(results[0]));
        }
        
        public void migration_addBinderAsync(string accessToken, Binder binder) {
            this.migration_addBinderAsync(accessToken, binder, null);
        }
        
        /// <summary>
        /// Queues the call; the id comes through migration_addBinderCompleted.
        /// </summary>
        public void migration_addBinderAsync(string accessToken, Binder binder, object userState) {
            if ((this.migration_addBinderOperationCompleted == null)) {
                this.migration_addBinderOperationCompleted = new System.Threading.SendOrPostCallback(this.Onmigration_addBinderOperationCompleted);
            }
            this.InvokeAsync("migration_addBinder", new object[] {
                        accessToken,
                        binder}, this.migration_addBinderOperationCompleted, userState);
        }
        
        /// <summary>
        /// Forwards the results so handlers can read the new binder id.
        /// </summary>
        private void Onmigration_addBinderOperationCompleted(object arg) {
            if ((this.migration_addBinderCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.migration_addBinderCompleted(this, new migration_addBinderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Object form of entry creation: a FolderEntry plus the subscribe flag, with no separate
        /// binder or date parameters.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("migration_addFolderEntryReturn")]
        public long migration_addFolderEntry(string accessToken, FolderEntry entry, bool subscribe) {
            // entry at index 1 is serialized as a whole, and subscribe follows it at index 2.
            object[] results = this.Invoke("migration_addFolderEntry", new object[] {
                        accessToken,
                        entry,
                        subscribe});
            // Returns the new entry's id as a long.
            return ((long)(results[0]));
        }
        
        public void migration_addFolderEntryAsync(string accessToken, FolderEntry entry, bool subscribe) {
            this.migration_addFolderEntryAsync(accessToken, entry, subscribe, null);
        }
        
        /// <summary>
        /// Caches the callback and queues the call. The id arrives through
        /// migration_addFolderEntryCompleted.
        /// </summary>
        public void migration_addFolderEntryAsync(string accessToken, FolderEntry entry, bool subscribe, object userState) {
            if ((this.migration_addFolderEntryOperationCompleted == null)) {
                this.migration_addFolderEntryOperationCompleted = new System.Threading.SendOrPostCallback(this.Onmigration_addFolderEntryOperationCompleted);
            }
            this.InvokeAsync("migration_addFolderEntry", new object[] {
                        accessToken,
                        entry,
                        subscribe}, this.migration_addFolderEntryOperationCompleted, userState);
        }
        
        /// <summary>
        /// Raises migration_addFolderEntryCompleted with the typed args built from Results.
        /// </summary>
        private void Onmigration_addFolderEntryOperationCompleted(object arg) {
            if ((this.migration_addFolderEntryCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.migration_addFolderEntryCompleted(this, new migration_addFolderEntryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Adds a reply, given as a FolderEntry, under the entry with id parentEntryId, and returns
        /// the reply's id.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("migration_addReplyReturn")]
        public long migration_addReply(string accessToken, long parentEntryId, FolderEntry reply) {
            // parentEntryId comes before reply. The reply itself uses the same FolderEntry type as
            // a top-level entry.
            object[] results = this.Invoke("migration_addReply", new object[] {
                        accessToken,
                        parentEntryId,
                        reply});
            // Unboxes the reply id from results[0].
            return ((long)(results[0]));
        }
        
        public void migration_addReplyAsync(string accessToken, long parentEntryId, FolderEntry reply) {
            this.migration_addReplyAsync(accessToken, parentEntryId, reply, null);
        }
        
        /// <summary>
        /// The reply id arrives through migration_addReplyCompleted.
        /// </summary>
        public void migration_addReplyAsync(string accessToken, long parentEntryId, FolderEntry reply, object userState) {
            if ((this.migration_addReplyOperationCompleted == null)) {
                this.migration_addReplyOperationCompleted = new System.Threading.SendOrPostCallback(this.Onmigration_addReplyOperationCompleted);
            }
            this.InvokeAsync("migration_addReply", new object[] {
                        accessToken,
                        parentEntryId,
                        reply}, this.migration_addReplyOperationCompleted, userState);
        }
        
        /// <summary>
        /// Forwards the results so handlers can read the reply id.
        /// </summary>
        private void Onmigration_addReplyOperationCompleted(object arg) {
            if ((this.migration_addReplyCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.migration_addReplyCompleted(this, new migration_addReplyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// Uploads a file to a binder rather than to an entry. Like migration_uploadFolderFile, it
        /// passes only names, no content bytes.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void binder_uploadFile(string accessToken, long binderId, string fileUploadDataItemName, string fileName) {
            // Four arguments in signature order. fileUploadDataItemName and fileName are adjacent
            // strings and must not be swapped.
            this.Invoke("binder_uploadFile", new object[] {
                        accessToken,
                        binderId,
                        fileUploadDataItemName,
                        fileName});
        }
        
        /// <summary>
        /// Passes a null userState, so concurrent binder uploads started this way are limited to
        /// one at a time.
        /// </summary>
        public void binder_uploadFileAsync(string accessToken, long binderId, string fileUploadDataItemName, string fileName) {
            this.binder_uploadFileAsync(accessToken, binderId, fileUploadDataItemName, fileName, null);
        }
    }
}
