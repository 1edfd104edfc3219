namespace DordeTo.TeamingServiceV1 {
    public partial class TeamingServiceSoapService : Microsoft.Web.Services3.WebServicesClientProtocol {
        
        /// <summary>
        /// Completion events for the asynchronous calls. Going by the raise methods further down, a
        /// handler gets this client as sender and an event-args object holding the raw results, the
        /// error, the cancellation flag and the caller's user state. A raise method checks for
        /// subscribers only when the result arrives, so attach handlers before starting a call.
        /// </summary>
        public event binder_getAttachmentAsByteArrayCompletedEventHandler binder_getAttachmentAsByteArrayCompleted;
        
        public event binder_uploadFileAsByteArrayCompletedEventHandler binder_uploadFileAsByteArrayCompleted;
        
        public event binder_testAccessCompletedEventHandler binder_testAccessCompleted;
        
        public event binder_testOperationCompletedEventHandler binder_testOperationCompleted;
        
        public event binder_getTopWorkspaceIdCompletedEventHandler binder_getTopWorkspaceIdCompleted;
        
        public event ical_uploadCalendarEntriesWithXMLCompletedEventHandler ical_uploadCalendarEntriesWithXMLCompleted;
        
        public event ldap_syncUserCompletedEventHandler ldap_syncUserCompleted;
        
        public event ldap_syncAllCompletedEventHandler ldap_syncAllCompleted;
        
        public event license_getExternalUsersCompletedEventHandler license_getExternalUsersCompleted;
        
        public event license_getRegisteredUsersCompletedEventHandler license_getRegisteredUsersCompleted;
        
        public event license_updateLicenseCompletedEventHandler license_updateLicenseCompleted;
        
        public event profile_uploadFileCompletedEventHandler profile_uploadFileCompleted;
        
        public event profile_getGroupCompletedEventHandler profile_getGroupCompleted;
        
        public event profile_getUserCompletedEventHandler profile_getUserCompleted;
        
        public event profile_addGroupMemberCompletedEventHandler profile_addGroupMemberCompleted;
        
        public event profile_removeGroupMemberCompletedEventHandler profile_removeGroupMemberCompleted;
        
        public event profile_getGroupMembersCompletedEventHandler profile_getGroupMembersCompleted;
        
        public event profile_deletePrincipalCompletedEventHandler profile_deletePrincipalCompleted;
        
        public event profile_addUserWorkspaceCompletedEventHandler profile_addUserWorkspaceCompleted;
        
        public event profile_getPrincipalsCompletedEventHandler profile_getPrincipalsCompleted;
        
        public event profile_getGroupByNameCompletedEventHandler profile_getGroupByNameCompleted;
        
        public event profile_getUserByNameCompletedEventHandler profile_getUserByNameCompleted;
        
        public event profile_getUsersByEmailCompletedEventHandler profile_getUsersByEmailCompleted;
        
        public event profile_addGroupCompletedEventHandler profile_addGroupCompleted;
        
        public event profile_addUserCompletedEventHandler profile_addUserCompleted;
        
        public event profile_modifyGroupCompletedEventHandler profile_modifyGroupCompleted;
        
        public event profile_modifyUserCompletedEventHandler profile_modifyUserCompleted;
        
        public event profile_removeFileCompletedEventHandler profile_removeFileCompleted;
        
        public event profile_getFileVersionsCompletedEventHandler profile_getFileVersionsCompleted;
        
        public event profile_getUsersCompletedEventHandler profile_getUsersCompleted;
        
        public event profile_changePasswordCompletedEventHandler profile_changePasswordCompleted;
        
        public event profile_getAttachmentAsByteArrayCompletedEventHandler profile_getAttachmentAsByteArrayCompleted;
        
        public event profile_uploadFileAsByteArrayCompletedEventHandler profile_uploadFileAsByteArrayCompleted;
        
        public event profile_getFavoritesCompletedEventHandler profile_getFavoritesCompleted;
        
        public event zone_addZoneCompletedEventHandler zone_addZoneCompleted;
        
        public event zone_modifyZoneCompletedEventHandler zone_modifyZoneCompleted;
        
        public event zone_deleteZoneCompletedEventHandler zone_deleteZoneCompleted;
        
        /// <summary>
        /// These events follow the same pattern. A call's outcome is only visible through its
        /// event, so an async call with no handler attached runs to completion and its result is
        /// discarded.
        /// </summary>
        public event admin_getApplicationScopedTokenCompletedEventHandler admin_getApplicationScopedTokenCompleted;
        
        public event admin_destroyApplicationScopedTokenCompletedEventHandler admin_destroyApplicationScopedTokenCompleted;
        
        public event admin_getCurrentServerTimeCompletedEventHandler admin_getCurrentServerTimeCompleted;
        
        public event admin_getReleaseInfoCompletedEventHandler admin_getReleaseInfoCompleted;

        /// <summary>
        /// The empty string is sent as the SOAPAction value. RPC style serializes the arguments in
        /// parameter order as children of a wrapper element, and both the request and response
        /// wrappers are qualified with the given namespace. Changing any of these values changes
        /// what goes over the wire, and the server may then no longer match the call.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("template_addBinderReturn")]
        public long template_addBinder(string accessToken, long parentBinderId, long binderConfigId, string title) {
            // Invoke looks up this wrapper's SOAP metadata by the method name string, so the
            // string must match the name of the enclosing method. The array must list the
            // arguments in the same order as the method's parameters.
            object[] results = this.Invoke("template_addBinder", new object[] {
                        accessToken,
                        parentBinderId,
                        binderConfigId,
                        title});
            // The return value is always the first element of the results array; any out
            // parameters would follow it. The cast unboxes the long that the serializer produced
            // from the return element.
            return ((long)(results[0]));
        }
        
        /// <summary>
        /// Convenience overload that passes a null user state. A null state still works, but it
        /// gives the completion handler nothing to tell overlapping calls apart.
        /// </summary>
        public void template_addBinderAsync(string accessToken, long parentBinderId, long binderConfigId, string title) {
            this.template_addBinderAsync(accessToken, parentBinderId, binderConfigId, title, null);
        }
        
        /// <summary>
        /// Starts the call and returns immediately. The completion callback is posted through the
        /// synchronization context that is current when this method runs, so a call started on a UI
        /// thread completes on that thread. If several calls are outstanding at once, each needs
        /// its own non-null userState; reusing a state object that is still in flight makes
        /// InvokeAsync throw.
        /// </summary>
        public void template_addBinderAsync(string accessToken, long parentBinderId, long binderConfigId, string title, object userState) {
            // Lazy creation means the delegate is built once per client instance and then reused
            // for every later async call of this operation.
            if ((this.template_addBinderOperationCompleted == null)) {
                this.template_addBinderOperationCompleted = new System.Threading.SendOrPostCallback(this.Ontemplate_addBinderOperationCompleted);
            }
            // The same method name and argument order as the blocking call. The difference is that
            // results come back through the callback rather than as a return value.
            this.InvokeAsync("template_addBinder", new object[] {
                        accessToken,
                        parentBinderId,
                        binderConfigId,
                        title}, this.template_addBinderOperationCompleted, userState);
        }
        
        /// <summary>
        /// Runs in the posted context once the asynchronous call ends, whether it succeeded, failed
        /// or was cancelled. With no handler attached, the outcome, including any error, is dropped
        /// without notice.
        /// </summary>
        private void Ontemplate_addBinderOperationCompleted(object arg) {
            if ((this.template_addBinderCompleted != null)) {
                // InvokeAsync hands its callback an InvokeCompletedEventArgs, which is why this
                // cast is used here.
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Copies the raw results, the error, the cancellation flag and the user state into
                // the operation-specific args. Handlers should check Error and Cancelled before
                // relying on the results, because Results is not a usable return value when the
                // call failed.
                this.template_addBinderCompleted(this, new template_addBinderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("template_getTemplatesReturn")]
        public TemplateCollection template_getTemplates(string accessToken) {
            object[] results = this.Invoke("template_getTemplates", new object[] {
                        accessToken});
            // A failed deserialization does not reach this line, because Invoke throws first. The
            // cast only restores the static type of the object the serializer built.
            return ((TemplateCollection)(results[0]));
        }
        
        public void template_getTemplatesAsync(string accessToken) {
            // Passes a null user state, so overlapping calls of this operation cannot be told
            // apart in the completion handler.
            this.template_getTemplatesAsync(accessToken, null);
        }
        
        public void template_getTemplatesAsync(string accessToken, object userState) {
            // Each operation keeps its own callback delegate. Completions of different operations
            // therefore never share a handler path, even when several are in flight at the same
            // time.
            if ((this.template_getTemplatesOperationCompleted == null)) {
                this.template_getTemplatesOperationCompleted = new System.Threading.SendOrPostCallback(this.Ontemplate_getTemplatesOperationCompleted);
            }
            this.InvokeAsync("template_getTemplates", new object[] {
                        accessToken}, this.template_getTemplatesOperationCompleted, userState);
        }
        
        private void Ontemplate_getTemplatesOperationCompleted(object arg) {
            // Same guard as the other raise methods: when no handler is subscribed, the template
            // list fetched in the background is discarded.
            if ((this.template_getTemplatesCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.template_getTemplatesCompleted(this, new template_getTemplatesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("search_searchReturn")]
        public string search_search(string accessToken, string query, int offset, int maxResults) {
            object[] results = this.Invoke("search_search", new object[] {
                        accessToken,
                        query,
                        offset,
                        maxResults});
            // The string is returned as received. When the response carries no value, the result
            // comes back null and the cast passes it through.
            return ((string)(results[0]));
        }
        
        public void search_searchAsync(string accessToken, string query, int offset, int maxResults) {
            this.search_searchAsync(accessToken, query, offset, maxResults, null);
        }
        
        /// <summary>
        /// Takes the same four arguments as the blocking search, plus the user state that comes
        /// back in the completion args. When several searches run at once, distinct state objects
        /// let a handler match each reply to its query, for example to its offset.
        /// </summary>
        public void search_searchAsync(string accessToken, string query, int offset, int maxResults, object userState) {
            if ((this.search_searchOperationCompleted == null)) {
                this.search_searchOperationCompleted = new System.Threading.SendOrPostCallback(this.Onsearch_searchOperationCompleted);
            }
            this.InvokeAsync("search_search", new object[] {
                        accessToken,
                        query,
                        offset,
                        maxResults}, this.search_searchOperationCompleted, userState);
        }
        
        private void Onsearch_searchOperationCompleted(object arg) {
            // The search result string reaches subscribers only through search_searchCompleted;
            // this is the single point where it is delivered.
            if ((this.search_searchCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.search_searchCompleted(this, new search_searchCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("search_getWorkspaceTreeAsXMLReturn")]
        public string search_getWorkspaceTreeAsXML(string accessToken, long binderId, int levels, string page) {
            object[] results = this.Invoke("search_getWorkspaceTreeAsXML", new object[] {
                        accessToken,
                        binderId,
                        levels,
                        page});
            // The XML text is handed to the caller unchanged; loading it into a document, and
            // handling any malformed content, is the caller's job.
            return ((string)(results[0]));
        }
        
        public void search_getWorkspaceTreeAsXMLAsync(string accessToken, long binderId, int levels, string page) {
            this.search_getWorkspaceTreeAsXMLAsync(accessToken, binderId, levels, page, null);
        }
        
        /// <summary>
        /// Mirrors the blocking version argument for argument. Note that the array order binderId,
        /// levels, page must stay aligned with the parameter list for RPC serialization.
        /// </summary>
        public void search_getWorkspaceTreeAsXMLAsync(string accessToken, long binderId, int levels, string page, object userState) {
            if ((this.search_getWorkspaceTreeAsXMLOperationCompleted == null)) {
                this.search_getWorkspaceTreeAsXMLOperationCompleted = new System.Threading.SendOrPostCallback(this.Onsearch_getWorkspaceTreeAsXMLOperationCompleted);
            }
            this.InvokeAsync("search_getWorkspaceTreeAsXML", new object[] {
                        accessToken,
                        binderId,
                        levels,
                        page}, this.search_getWorkspaceTreeAsXMLOperationCompleted, userState);
        }
        
        private void Onsearch_getWorkspaceTreeAsXMLOperationCompleted(object arg) {
            // When a tree request fails, the only signal is the Error property in the completion
            // args, and that is lost if no handler is attached.
            if ((this.search_getWorkspaceTreeAsXMLCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.search_getWorkspaceTreeAsXMLCompleted(this, new search_getWorkspaceTreeAsXMLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("search_getHotContentReturn")]
        public string search_getHotContent(string accessToken, string limitType, long binderId) {
            object[] results = this.Invoke("search_getHotContent", new object[] {
                        accessToken,
                        limitType,
                        binderId});
            return ((string)(results[0]));
        }
        
        public void search_getHotContentAsync(string accessToken, string limitType, long binderId) {
            this.search_getHotContentAsync(accessToken, limitType, binderId, null);
        }
        
        /// <summary>
        /// As with the other async wrappers, this returns at once and no result value comes back
        /// from the call itself; the content arrives later through search_getHotContentCompleted.
        /// </summary>
        public void search_getHotContentAsync(string accessToken, string limitType, long binderId, object userState) {
            if ((this.search_getHotContentOperationCompleted == null)) {
                this.search_getHotContentOperationCompleted = new System.Threading.SendOrPostCallback(this.Onsearch_getHotContentOperationCompleted);
            }
            this.InvokeAsync("search_getHotContent", new object[] {
                        accessToken,
                        limitType,
                        binderId}, this.search_getHotContentOperationCompleted, userState);
        }
        
        private void Onsearch_getHotContentOperationCompleted(object arg) {
            if ((this.search_getHotContentCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.search_getHotContentCompleted(this, new search_getHotContentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("search_getUserTeamsReturn")]
        public TeamCollection search_getUserTeams(string accessToken, long userId) {
            object[] results = this.Invoke("search_getUserTeams", new object[] {
                        accessToken,
                        userId});
            return ((TeamCollection)(results[0]));
        }
        
        public void search_getUserTeamsAsync(string accessToken, long userId) {
            this.search_getUserTeamsAsync(accessToken, userId, null);
        }
        
        /// <summary>
        /// Overlapping requests for different users should each pass their own userState, so a
        /// handler can tell which user's teams it has received.
        /// </summary>
        public void search_getUserTeamsAsync(string accessToken, long userId, object userState) {
            if ((this.search_getUserTeamsOperationCompleted == null)) {
                this.search_getUserTeamsOperationCompleted = new System.Threading.SendOrPostCallback(this.Onsearch_getUserTeamsOperationCompleted);
            }
            this.InvokeAsync("search_getUserTeams", new object[] {
                        accessToken,
                        userId}, this.search_getUserTeamsOperationCompleted, userState);
        }
        
        private void Onsearch_getUserTeamsOperationCompleted(object arg) {
            if ((this.search_getUserTeamsCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.search_getUserTeamsCompleted(this, new search_getUserTeamsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("search_getTeamsReturn")]
        public TeamCollection search_getTeams(string accessToken) {
            object[] results = this.Invoke("search_getTeams", new object[] {
                        accessToken});
            return ((TeamCollection)(results[0]));
        }
        
        public void search_getTeamsAsync(string accessToken) {
            this.search_getTeamsAsync(accessToken, null);
        }
        
        /// <summary>
        /// Shares the lazy-delegate and context-posting behavior of the other async wrappers, so
        /// handlers run on the thread context that started the call.
        /// </summary>
        public void search_getTeamsAsync(string accessToken, object userState) {
            if ((this.search_getTeamsOperationCompleted == null)) {
                this.search_getTeamsOperationCompleted = new System.Threading.SendOrPostCallback(this.Onsearch_getTeamsOperationCompleted);
            }
            this.InvokeAsync("search_getTeams", new object[] {
                        accessToken}, this.search_getTeamsOperationCompleted, userState);
        }
        
        private void Onsearch_getTeamsOperationCompleted(object arg) {
            if ((this.search_getTeamsCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.search_getTeamsCompleted(this, new search_getTeamsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("search_getFolderEntriesReturn")]
        public FolderEntryCollection search_getFolderEntries(string accessToken, string query, int offset, int maxResults) {
            object[] results = this.Invoke("search_getFolderEntries", new object[] {
                        accessToken,
                        query,
                        offset,
                        maxResults});
            // A reply whose shape does not fit FolderEntryCollection fails inside Invoke, before
            // this cast runs.
            return ((FolderEntryCollection)(results[0]));
        }
        
        public void search_getFolderEntriesAsync(string accessToken, string query, int offset, int maxResults) {
            this.search_getFolderEntriesAsync(accessToken, query, offset, maxResults, null);
        }
        
        /// <summary>
        /// The query string and paging values are captured in the argument array when the call is
        /// issued. Changing the caller's variables afterwards does not affect the request that is
        /// already in flight.
        /// </summary>
        public void search_getFolderEntriesAsync(string accessToken, string query, int offset, int maxResults, object userState) {
            if ((this.search_getFolderEntriesOperationCompleted == null)) {
                this.search_getFolderEntriesOperationCompleted = new System.Threading.SendOrPostCallback(this.Onsearch_getFolderEntriesOperationCompleted);
            }
            this.InvokeAsync("search_getFolderEntries", new object[] {
                        accessToken,
                        query,
                        offset,
                        maxResults}, this.search_getFolderEntriesOperationCompleted, userState);
        }
        
        private void Onsearch_getFolderEntriesOperationCompleted(object arg) {
            // Raises the folder-entry completion only when someone is subscribed. Otherwise the
            // deserialized collection is discarded along with any error.
            if ((this.search_getFolderEntriesCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.search_getFolderEntriesCompleted(this, new search_getFolderEntriesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("definition_getDefinitionAsXMLReturn")]
        public string definition_getDefinitionAsXML(string accessToken, string definitionId) {
            object[] results = this.Invoke("definition_getDefinitionAsXML", new object[] {
                        accessToken,
                        definitionId});
            return ((string)(results[0]));
        }
        
        /// <summary>
        /// Overload that supplies a null user state for the definition request. As with the other
        /// null-state overloads, it is fine for one call at a time but leaves nothing to correlate
        /// concurrent replies.
        /// </summary>
        public void definition_getDefinitionAsXMLAsync(string accessToken, string definitionId) {
            this.definition_getDefinitionAsXMLAsync(accessToken, definitionId, null);
        }
    }
}
