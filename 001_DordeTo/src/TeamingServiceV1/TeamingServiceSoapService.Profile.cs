/*
 * Client proxy methods for the profile operations of a SOAP RPC service. They cover reading,
 * listing, creating, changing and deleting users and groups, group membership, password changes,
 * and file attachments tied to a principal. Operations follow one pattern: a blocking method packs
 * its arguments into an object array for Invoke and casts element 0 of the reply, and a short
 * Async overload forwards a null userState. The full Async overload lazily creates a cached
 * SendOrPostCallback field and calls InvokeAsync, and a private On...OperationCompleted handler
 * turns the runtime's InvokeCompletedEventArgs into the matching Completed event. The SOAP
 * attributes on each blocking method drive the encoding for both the sync and async paths, so the
 * members of one operation must keep matching names and argument orders.
 */
namespace DordeTo.TeamingServiceV1 {
    using System.Xml.Serialization;
    using System.Web.Services.Protocols;
    using System.ComponentModel;
    using System.Xml;
    using System.Web.Services;


    /// <remarks/>
    public partial class TeamingServiceSoapService : Microsoft.Web.Services3.WebServicesClientProtocol {
        /// <summary>
        /// Completion callback for the group lookup. The runtime passes an InvokeCompletedEventArgs
        /// typed as object, because SendOrPostCallback only accepts object. It runs on the
        /// synchronization context that was current when InvokeAsync started, so a client with a UI
        /// context gets it on that thread.
        /// </summary>
        private void Onprofile_getGroupOperationCompleted(object arg) {
            // With no subscriber the handler does nothing, so the result and any Error of that
            // call are not surfaced anywhere.
            if ((this.profile_getGroupCompleted != null)) {
                // The cast depends on the runtime supplying InvokeCompletedEventArgs; any other
                // argument type would throw InvalidCastException here.
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Results, Error, Cancelled and UserState are copied unchanged into the typed
                // args. Subscribers should test Error and Cancelled before reading a result, since
                // a failed or cancelled call has no usable return value.
                this.profile_getGroupCompleted(this, new profile_getGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("profile_getUserReturn")]
        public User profile_getUser(string accessToken, long userId, bool includeAttachments) {
            // Invoke finds the SOAP metadata by the name passed here, which must equal this
            // method's own name. It serializes the array by position, so element order must match
            // the declared parameter order. The call blocks until the reply is parsed, and a SOAP
            // fault comes back as a thrown exception rather than a return value.
            object[] results = this.Invoke("profile_getUser", new object[] {
                        accessToken,
                        userId,
                        includeAttachments});
            // Index 0 holds the element named by the return attribute, profile_getUserReturn. A
            // nil element deserializes to null, which this reference cast passes through, so
            // callers must handle a null User.
            return ((User)(results[0]));
        }
        
        /// <remarks/>
        public void profile_getUserAsync(string accessToken, long userId, bool includeAttachments) {
            // Passes a null userState, so this call has no key that CancelAsync could later use to
            // single it out.
            this.profile_getUserAsync(accessToken, userId, includeAttachments, null);
        }
        
        /// <remarks/>
        public void profile_getUserAsync(string accessToken, long userId, bool includeAttachments, object userState) {
            // The delegate is built on first use and then reused by every later async call of this
            // operation on the same proxy instance, so no new delegate is allocated per call.
            if ((this.profile_getUserOperationCompleted == null)) {
                this.profile_getUserOperationCompleted = new System.Threading.SendOrPostCallback(this.Onprofile_getUserOperationCompleted);
            }
            // InvokeAsync returns at once, and the outcome arrives later through the cached
            // delegate. It reads the SOAP attributes of the blocking method by this same operation
            // name, so renaming profile_getUser alone would break this path. A non-null userState
            // must not already belong to another pending call on this proxy.
            this.InvokeAsync("profile_getUser", new object[] {
                        accessToken,
                        userId,
                        includeAttachments}, this.profile_getUserOperationCompleted, userState);
        }
        
        /// <summary>
        /// Handler for the single-user lookup, reached through the delegate cached in
        /// profile_getUserOperationCompleted. It is built the same way as the group handler above,
        /// but raises the user-specific event.
        /// </summary>
        private void Onprofile_getUserOperationCompleted(object arg) {
            if ((this.profile_getUserCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The whole Results array is handed over, which is the same array whose index 0
                // the blocking profile_getUser casts to User.
                this.profile_getUserCompleted(this, new profile_getUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void profile_addGroupMember(string accessToken, string groupName, string userName) {
            // Void operation, so the array returned by Invoke is discarded. Success shows only as
            // the absence of an exception. groupName and userName are sent exactly as given, with
            // no client-side check for null or empty strings.
            this.Invoke("profile_addGroupMember", new object[] {
                        accessToken,
                        groupName,
                        userName});
        }
        
        /// <remarks/>
        public void profile_addGroupMemberAsync(string accessToken, string groupName, string userName) {
            // Same arguments in the same order, plus a null userState.
            this.profile_addGroupMemberAsync(accessToken, groupName, userName, null);
        }
        
        /// <remarks/>
        public void profile_addGroupMemberAsync(string accessToken, string groupName, string userName, object userState) {
            if ((this.profile_addGroupMemberOperationCompleted == null)) {
                this.profile_addGroupMemberOperationCompleted = new System.Threading.SendOrPostCallback(this.Onprofile_addGroupMemberOperationCompleted);
            }
            // The argument array here must list accessToken, groupName, userName in the same order
            // as the blocking form. Both paths share one set of SOAP metadata, so a mismatch would
            // put values into the wrong message parts.
            this.InvokeAsync("profile_addGroupMember", new object[] {
                        accessToken,
                        groupName,
                        userName}, this.profile_addGroupMemberOperationCompleted, userState);
        }
        
        /// <summary>
        /// Void operations raise plain AsyncCompletedEventArgs, because there is no return value to
        /// expose. Results from the runtime is dropped here.
        /// </summary>
        private void Onprofile_addGroupMemberOperationCompleted(object arg) {
            if ((this.profile_addGroupMemberCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Only Error, Cancelled and UserState reach the subscriber. A caller that needs to
                // know which request finished must have passed a distinct userState.
                this.profile_addGroupMemberCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void profile_removeGroupMember(string accessToken, string groupName, string userName) {
            // Takes the same three strings as profile_addGroupMember. Swapping groupName and
            // userName would still compile but would send each value in the other's slot.
            this.Invoke("profile_removeGroupMember", new object[] {
                        accessToken,
                        groupName,
                        userName});
        }
        
        /// <remarks/>
        public void profile_removeGroupMemberAsync(string accessToken, string groupName, string userName) {
            this.profile_removeGroupMemberAsync(accessToken, groupName, userName, null);
        }
        
        /// <remarks/>
        public void profile_removeGroupMemberAsync(string accessToken, string groupName, string userName, object userState) {
            // Cached separately from the add-member delegate, so each operation raises only its
            // own Completed event.
            if ((this.profile_removeGroupMemberOperationCompleted == null)) {
                this.profile_removeGroupMemberOperationCompleted = new System.Threading.SendOrPostCallback(this.Onprofile_removeGroupMemberOperationCompleted);
            }
            // Starts the removal without blocking, and the outcome is reported through
            // Onprofile_removeGroupMemberOperationCompleted.
            this.InvokeAsync("profile_removeGroupMember", new object[] {
                        accessToken,
                        groupName,
                        userName}, this.profile_removeGroupMemberOperationCompleted, userState);
        }
        
        private void Onprofile_removeGroupMemberOperationCompleted(object arg) {
            if ((this.profile_removeGroupMemberCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // As with membership adds, completion carries no payload, only the error and
                // cancellation state.
                this.profile_removeGroupMemberCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("profile_getGroupMembersReturn")]
        public PrincipalCollection profile_getGroupMembers(string accessToken, string groupName, int firstRecord, int maxRecords) {
            // firstRecord and maxRecords are boxed ints forwarded with no range check. Zero or
            // negative values are serialized as they are, and whatever the reply holds is cast
            // below.
            object[] results = this.Invoke("profile_getGroupMembers", new object[] {
                        accessToken,
                        groupName,
                        firstRecord,
                        maxRecords});
            // The reply is a PrincipalCollection, the same collection type profile_getPrincipals
            // returns, so both listings can share downstream handling.
            return ((PrincipalCollection)(results[0]));
        }
        
        /// <remarks/>
        public void profile_getGroupMembersAsync(string accessToken, string groupName, int firstRecord, int maxRecords) {
            // Overload without userState, which passes null so the paging call cannot be targeted
            // by CancelAsync.
            this.profile_getGroupMembersAsync(accessToken, groupName, firstRecord, maxRecords, null);
        }
        
        /// <remarks/>
        public void profile_getGroupMembersAsync(string accessToken, string groupName, int firstRecord, int maxRecords, object userState) {
            if ((this.profile_getGroupMembersOperationCompleted == null)) {
                this.profile_getGroupMembersOperationCompleted = new System.Threading.SendOrPostCallback(this.Onprofile_getGroupMembersOperationCompleted);
            }
            // The five-element array carries accessToken, groupName, firstRecord, maxRecords and
            // userState is separate. The four positional values must stay in the blocking method's
            // order.
            this.InvokeAsync("profile_getGroupMembers", new object[] {
                        accessToken,
                        groupName,
                        firstRecord,
                        maxRecords}, this.profile_getGroupMembersOperationCompleted, userState);
        }
        
        private void Onprofile_getGroupMembersOperationCompleted(object arg) {
            if ((this.profile_getGroupMembersCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Wraps the results in the group-members event args, so subscribers get the paged
                // collection from Results rather than by casting themselves.
                this.profile_getGroupMembersCompleted(this, new profile_getGroupMembersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void profile_deletePrincipal(string accessToken, long principalId, bool deleteWorkspace) {
            // principalId (long) and deleteWorkspace (bool) are boxed into the array. Their
            // position, not their name, decides which SOAP part each fills.
            this.Invoke("profile_deletePrincipal", new object[] {
                        accessToken,
                        principalId,
                        deleteWorkspace});
        }
        
        /// <remarks/>
        public void profile_deletePrincipalAsync(string accessToken, long principalId, bool deleteWorkspace) {
            // A null userState is forwarded, so concurrent deletes started this way cannot be told
            // apart in the Completed event.
            this.profile_deletePrincipalAsync(accessToken, principalId, deleteWorkspace, null);
        }
        
        /// <remarks/>
        public void profile_deletePrincipalAsync(string accessToken, long principalId, bool deleteWorkspace, object userState) {
            if ((this.profile_deletePrincipalOperationCompleted == null)) {
                this.profile_deletePrincipalOperationCompleted = new System.Threading.SendOrPostCallback(this.Onprofile_deletePrincipalOperationCompleted);
            }
            // Non-blocking delete; any fault shows up later as Error on the completion args
            // instead of being thrown here.
            this.InvokeAsync("profile_deletePrincipal", new object[] {
                        accessToken,
                        principalId,
                        deleteWorkspace}, this.profile_deletePrincipalOperationCompleted, userState);
        }
        
        private void Onprofile_deletePrincipalOperationCompleted(object arg) {
            if ((this.profile_deletePrincipalCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Plain AsyncCompletedEventArgs, because the blocking delete returns nothing.
                this.profile_deletePrincipalCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("profile_addUserWorkspaceReturn")]
        public long profile_addUserWorkspace(string accessToken, long userId) {
            // Returns the service's long result from profile_addUserWorkspaceReturn.
            object[] results = this.Invoke("profile_addUserWorkspace", new object[] {
                        accessToken,
                        userId});
            // Unboxing: a null results[0] throws NullReferenceException. A boxed value of another
            // type also fails; for example, a boxed int 5 throws InvalidCastException even though
            // 5 fits in a long.
            return ((long)(results[0]));
        }
        
        /// <remarks/>
        public void profile_addUserWorkspaceAsync(string accessToken, long userId) {
            this.profile_addUserWorkspaceAsync(accessToken, userId, null);
        }
        
        /// <remarks/>
        public void profile_addUserWorkspaceAsync(string accessToken, long userId, object userState) {
            if ((this.profile_addUserWorkspaceOperationCompleted == null)) {
                this.profile_addUserWorkspaceOperationCompleted = new System.Threading.SendOrPostCallback(this.Onprofile_addUserWorkspaceOperationCompleted);
            }
            // Two-argument array, so it must stay aligned with the two parameters of the blocking
            // profile_addUserWorkspace.
            this.InvokeAsync("profile_addUserWorkspace", new object[] {
                        accessToken,
                        userId}, this.profile_addUserWorkspaceOperationCompleted, userState);
        }
        
        private void Onprofile_addUserWorkspaceOperationCompleted(object arg) {
            if ((this.profile_addUserWorkspaceCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The typed args receive the raw Results array, whose index 0 is the boxed long
                // the blocking form unboxes.
                this.profile_addUserWorkspaceCompleted(this, new profile_addUserWorkspaceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("profile_getPrincipalsReturn")]
        public PrincipalCollection profile_getPrincipals(string accessToken, int firstRecord, int maxRecords) {
            // Lists principals with the same paging pair as the group-member query, but without a
            // group name. The three values are positional.
            object[] results = this.Invoke("profile_getPrincipals", new object[] {
                        accessToken,
                        firstRecord,
                        maxRecords});
            // A nil reply yields a null collection rather than an empty one, so callers must check
            // for both.
            return ((PrincipalCollection)(results[0]));
        }
        
        /// <remarks/>
        public void profile_getPrincipalsAsync(string accessToken, int firstRecord, int maxRecords) {
            this.profile_getPrincipalsAsync(accessToken, firstRecord, maxRecords, null);
        }
        
        /// <remarks/>
        public void profile_getPrincipalsAsync(string accessToken, int firstRecord, int maxRecords, object userState) {
            if ((this.profile_getPrincipalsOperationCompleted == null)) {
                this.profile_getPrincipalsOperationCompleted = new System.Threading.SendOrPostCallback(this.Onprofile_getPrincipalsOperationCompleted);
            }
            // The same paging values travel unchanged through the async path. There is no
            // client-side adjustment of firstRecord or maxRecords on either path.
            this.InvokeAsync("profile_getPrincipals", new object[] {
                        accessToken,
                        firstRecord,
                        maxRecords}, this.profile_getPrincipalsOperationCompleted, userState);
        }
        
        private void Onprofile_getPrincipalsOperationCompleted(object arg) {
            if ((this.profile_getPrincipalsCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Raised on the captured context with the principal listing in the typed args.
                this.profile_getPrincipalsCompleted(this, new profile_getPrincipalsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("profile_getGroupByNameReturn")]
        public Group profile_getGroupByName(string accessToken, string groupName, bool includeAttachments) {
            // Looks up a group by its name string. includeAttachments is a bool sent third, after
            // the name.
            object[] results = this.Invoke("profile_getGroupByName", new object[] {
                        accessToken,
                        groupName,
                        includeAttachments});
            // A nil reply, for example when no group matches, gives null after this cast rather
            // than an exception, so callers test for null.
            return ((Group)(results[0]));
        }
        
        /// <remarks/>
        public void profile_getGroupByNameAsync(string accessToken, string groupName, bool includeAttachments) {
            this.profile_getGroupByNameAsync(accessToken, groupName, includeAttachments, null);
        }
        
        /// <remarks/>
        public void profile_getGroupByNameAsync(string accessToken, string groupName, bool includeAttachments, object userState) {
            if ((this.profile_getGroupByNameOperationCompleted == null)) {
                this.profile_getGroupByNameOperationCompleted = new System.Threading.SendOrPostCallback(this.Onprofile_getGroupByNameOperationCompleted);
            }
            // The async lookup uses the same three-element argument order as the blocking form.
            this.InvokeAsync("profile_getGroupByName", new object[] {
                        accessToken,
                        groupName,
                        includeAttachments}, this.profile_getGroupByNameOperationCompleted, userState);
        }
        
        private void Onprofile_getGroupByNameOperationCompleted(object arg) {
            if ((this.profile_getGroupByNameCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Forwards the group lookup outcome through the group-by-name event args.
                this.profile_getGroupByNameCompleted(this, new profile_getGroupByNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("profile_getUserByNameReturn")]
        public User profile_getUserByName(string accessToken, string userName, bool includeAttachments) {
            // Counterpart of profile_getGroupByName for users, with the same accessToken, name,
            // includeAttachments order.
            object[] results = this.Invoke("profile_getUserByName", new object[] {
                        accessToken,
                        userName,
                        includeAttachments});
            // The cast to User lets null through, just like the user lookup by id.
            return ((User)(results[0]));
        }
        
        /// <remarks/>
        public void profile_getUserByNameAsync(string accessToken, string userName, bool includeAttachments) {
            this.profile_getUserByNameAsync(accessToken, userName, includeAttachments, null);
        }
        
        /// <remarks/>
        public void profile_getUserByNameAsync(string accessToken, string userName, bool includeAttachments, object userState) {
            if ((this.profile_getUserByNameOperationCompleted == null)) {
                this.profile_getUserByNameOperationCompleted = new System.Threading.SendOrPostCallback(this.Onprofile_getUserByNameOperationCompleted);
            }
            // The async form of the name lookup uses the same argument array and is matched to its
            // metadata by the name "profile_getUserByName".
            this.InvokeAsync("profile_getUserByName", new object[] {
                        accessToken,
                        userName,
                        includeAttachments}, this.profile_getUserByNameOperationCompleted, userState);
        }
        
        private void Onprofile_getUserByNameOperationCompleted(object arg) {
            if ((this.profile_getUserByNameCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Completion for the by-name user lookup, which raises its own event, distinct
                // from the by-id one.
                this.profile_getUserByNameCompleted(this, new profile_getUserByNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("profile_getUsersByEmailReturn")]
        public User[] profile_getUsersByEmail(string accessToken, string emailAddress, string emailType) {
            // emailAddress and emailType are both free strings with no client-side validation.
            // Their order in the array must match the parameter order.
            object[] results = this.Invoke("profile_getUsersByEmail", new object[] {
                        accessToken,
                        emailAddress,
                        emailType});
            // Unlike the single-user lookups, this returns an array, so several users can match
            // one address. A nil reply gives null, not an empty array.
            return ((User[])(results[0]));
        }
        
        /// <remarks/>
        public void profile_getUsersByEmailAsync(string accessToken, string emailAddress, string emailType) {
            this.profile_getUsersByEmailAsync(accessToken, emailAddress, emailType, null);
        }
        
        /// <remarks/>
        public void profile_getUsersByEmailAsync(string accessToken, string emailAddress, string emailType, object userState) {
            if ((this.profile_getUsersByEmailOperationCompleted == null)) {
                this.profile_getUsersByEmailOperationCompleted = new System.Threading.SendOrPostCallback(this.Onprofile_getUsersByEmailOperationCompleted);
            }
            // The async lookup by email keeps the same accessToken, emailAddress, emailType order.
            this.InvokeAsync("profile_getUsersByEmail", new object[] {
                        accessToken,
                        emailAddress,
                        emailType}, this.profile_getUsersByEmailOperationCompleted, userState);
        }
        
        private void Onprofile_getUsersByEmailOperationCompleted(object arg) {
            if ((this.profile_getUsersByEmailCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The typed args receive the results whose first element is the User array.
                this.profile_getUsersByEmailCompleted(this, new profile_getUsersByEmailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("profile_addGroupReturn")]
        public long profile_addGroup(string accessToken, Group group) {
            // The Group instance is serialized in SOAP encoding from its class mapping. Changes to
            // Group's members therefore change what this call sends.
            object[] results = this.Invoke("profile_addGroup", new object[] {
                        accessToken,
                        group});
            // Unboxes the long from profile_addGroupReturn, with the same null and type rules as
            // the workspace call.
            return ((long)(results[0]));
        }
        
        /// <remarks/>
        public void profile_addGroupAsync(string accessToken, Group group) {
            this.profile_addGroupAsync(accessToken, group, null);
        }
        
        /// <remarks/>
        public void profile_addGroupAsync(string accessToken, Group group, object userState) {
            if ((this.profile_addGroupOperationCompleted == null)) {
                this.profile_addGroupOperationCompleted = new System.Threading.SendOrPostCallback(this.Onprofile_addGroupOperationCompleted);
            }
            // Passes the same Group reference. Serialization happens while the async request is
            // built, not at this line.
            this.InvokeAsync("profile_addGroup", new object[] {
                        accessToken,
                        group}, this.profile_addGroupOperationCompleted, userState);
        }
        
        private void Onprofile_addGroupOperationCompleted(object arg) {
            if ((this.profile_addGroupCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Delivers the long result through profile_addGroupCompletedEventArgs instead of a
                // return value.
                this.profile_addGroupCompleted(this, new profile_addGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("profile_addUserReturn")]
        public long profile_addUser(string accessToken, User user, string password) {
            // password is a third positional string, after the serialized User. Placing it before
            // user would misassign both values.
            object[] results = this.Invoke("profile_addUser", new object[] {
                        accessToken,
                        user,
                        password});
            // Returns the long from profile_addUserReturn, and a missing value fails on unboxing.
            return ((long)(results[0]));
        }
        
        /// <remarks/>
        public void profile_addUserAsync(string accessToken, User user, string password) {
            this.profile_addUserAsync(accessToken, user, password, null);
        }
        
        /// <remarks/>
        public void profile_addUserAsync(string accessToken, User user, string password, object userState) {
            if ((this.profile_addUserOperationCompleted == null)) {
                this.profile_addUserOperationCompleted = new System.Threading.SendOrPostCallback(this.Onprofile_addUserOperationCompleted);
            }
            // Non-blocking create keeping the accessToken, user, password order of the blocking
            // form.
            this.InvokeAsync("profile_addUser", new object[] {
                        accessToken,
                        user,
                        password}, this.profile_addUserOperationCompleted, userState);
        }
        
        private void Onprofile_addUserOperationCompleted(object arg) {
            if ((this.profile_addUserCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Surfaces the created value and any fault through the add-user event args.
                this.profile_addUserCompleted(this, new profile_addUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void profile_modifyGroup(string accessToken, Group group) {
            // Sends the whole Group object. The reply carries no value, so success is only the
            // absence of an exception.
            this.Invoke("profile_modifyGroup", new object[] {
                        accessToken,
                        group});
        }
        
        /// <remarks/>
        public void profile_modifyGroupAsync(string accessToken, Group group) {
            this.profile_modifyGroupAsync(accessToken, group, null);
        }
        
        /// <remarks/>
        public void profile_modifyGroupAsync(string accessToken, Group group, object userState) {
            if ((this.profile_modifyGroupOperationCompleted == null)) {
                this.profile_modifyGroupOperationCompleted = new System.Threading.SendOrPostCallback(this.Onprofile_modifyGroupOperationCompleted);
            }
            // Async form of the group update, with the same two-element array.
            this.InvokeAsync("profile_modifyGroup", new object[] {
                        accessToken,
                        group}, this.profile_modifyGroupOperationCompleted, userState);
        }
        
        private void Onprofile_modifyGroupOperationCompleted(object arg) {
            if ((this.profile_modifyGroupCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Plain completion args, since modifyGroup has no return value.
                this.profile_modifyGroupCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void profile_modifyUser(string accessToken, User user) {
            // The user update mirrors profile_modifyGroup but with a User argument.
            this.Invoke("profile_modifyUser", new object[] {
                        accessToken,
                        user});
        }
        
        /// <remarks/>
        public void profile_modifyUserAsync(string accessToken, User user) {
            this.profile_modifyUserAsync(accessToken, user, null);
        }
        
        /// <remarks/>
        public void profile_modifyUserAsync(string accessToken, User user, object userState) {
            if ((this.profile_modifyUserOperationCompleted == null)) {
                this.profile_modifyUserOperationCompleted = new System.Threading.SendOrPostCallback(this.Onprofile_modifyUserOperationCompleted);
            }
            // Completion is reported through Onprofile_modifyUserOperationCompleted and carries no
            // result.
            this.InvokeAsync("profile_modifyUser", new object[] {
                        accessToken,
                        user}, this.profile_modifyUserOperationCompleted, userState);
        }
        
        private void Onprofile_modifyUserOperationCompleted(object arg) {
            if ((this.profile_modifyUserCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.profile_modifyUserCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void profile_removeFile(string accessToken, long principalId, string fileName) {
            // Identifies the file by principalId plus fileName; both are sent positionally, with
            // no client-side check of the name.
            this.Invoke("profile_removeFile", new object[] {
                        accessToken,
                        principalId,
                        fileName});
        }
        
        /// <remarks/>
        public void profile_removeFileAsync(string accessToken, long principalId, string fileName) {
            this.profile_removeFileAsync(accessToken, principalId, fileName, null);
        }
        
        /// <remarks/>
        public void profile_removeFileAsync(string accessToken, long principalId, string fileName, object userState) {
            if ((this.profile_removeFileOperationCompleted == null)) {
                this.profile_removeFileOperationCompleted = new System.Threading.SendOrPostCallback(this.Onprofile_removeFileOperationCompleted);
            }
            // The async removal uses the same principalId, fileName order as the blocking call.
            this.InvokeAsync("profile_removeFile", new object[] {
                        accessToken,
                        principalId,
                        fileName}, this.profile_removeFileOperationCompleted, userState);
        }
        
        private void Onprofile_removeFileOperationCompleted(object arg) {
            if ((this.profile_removeFileCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Only the error and cancellation state reach subscribers of the file removal.
                this.profile_removeFileCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("profile_getFileVersionsReturn")]
        public FileVersions profile_getFileVersions(string accessToken, long principalId, string fileName) {
            // Takes the same principalId and fileName pair as profile_removeFile, but returns the
            // FileVersions element instead of nothing.
            object[] results = this.Invoke("profile_getFileVersions", new object[] {
                        accessToken,
                        principalId,
                        fileName});
            // A nil reply gives a null FileVersions after the cast.
            return ((FileVersions)(results[0]));
        }
        
        /// <remarks/>
        public void profile_getFileVersionsAsync(string accessToken, long principalId, string fileName) {
            this.profile_getFileVersionsAsync(accessToken, principalId, fileName, null);
        }
        
        /// <remarks/>
        public void profile_getFileVersionsAsync(string accessToken, long principalId, string fileName, object userState) {
            if ((this.profile_getFileVersionsOperationCompleted == null)) {
                this.profile_getFileVersionsOperationCompleted = new System.Threading.SendOrPostCallback(this.Onprofile_getFileVersionsOperationCompleted);
            }
            // Async form of the version query with identical argument order.
            this.InvokeAsync("profile_getFileVersions", new object[] {
                        accessToken,
                        principalId,
                        fileName}, this.profile_getFileVersionsOperationCompleted, userState);
        }
        
        private void Onprofile_getFileVersionsOperationCompleted(object arg) {
            if ((this.profile_getFileVersionsCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Forwards the FileVersions result inside the typed event args.
                this.profile_getFileVersionsCompleted(this, new profile_getFileVersionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("profile_getUsersReturn")]
        public UserCollection profile_getUsers(string accessToken, bool captive, int firstRecord, int maxRecords) {
            // captive is a bool placed before the paging pair. It must stay second in the array,
            // after accessToken.
            object[] results = this.Invoke("profile_getUsers", new object[] {
                        accessToken,
                        captive,
                        firstRecord,
                        maxRecords});
            // The result type is UserCollection, which differs from the PrincipalCollection of the
            // other paged listings.
            return ((UserCollection)(results[0]));
        }
        
        /// <remarks/>
        public void profile_getUsersAsync(string accessToken, bool captive, int firstRecord, int maxRecords) {
            this.profile_getUsersAsync(accessToken, captive, firstRecord, maxRecords, null);
        }
        
        /// <remarks/>
        public void profile_getUsersAsync(string accessToken, bool captive, int firstRecord, int maxRecords, object userState) {
            if ((this.profile_getUsersOperationCompleted == null)) {
                this.profile_getUsersOperationCompleted = new System.Threading.SendOrPostCallback(this.Onprofile_getUsersOperationCompleted);
            }
            // Four positional values plus a separate userState, matching the blocking
            // profile_getUsers order.
            this.InvokeAsync("profile_getUsers", new object[] {
                        accessToken,
                        captive,
                        firstRecord,
                        maxRecords}, this.profile_getUsersOperationCompleted, userState);
        }
        
        private void Onprofile_getUsersOperationCompleted(object arg) {
            if ((this.profile_getUsersCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Delivers the UserCollection page through the users event args.
                this.profile_getUsersCompleted(this, new profile_getUsersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void profile_changePassword(string accessToken, long userId, string oldPassword, string newPassword) {
            // oldPassword comes before newPassword. Both are plain strings, so swapping them
            // compiles but changes which value the service receives as the old password.
            this.Invoke("profile_changePassword", new object[] {
                        accessToken,
                        userId,
                        oldPassword,
                        newPassword});
        }
        
        /// <remarks/>
        public void profile_changePasswordAsync(string accessToken, long userId, string oldPassword, string newPassword) {
            this.profile_changePasswordAsync(accessToken, userId, oldPassword, newPassword, null);
        }
        
        /// <remarks/>
        public void profile_changePasswordAsync(string accessToken, long userId, string oldPassword, string newPassword, object userState) {
            if ((this.profile_changePasswordOperationCompleted == null)) {
                this.profile_changePasswordOperationCompleted = new System.Threading.SendOrPostCallback(this.Onprofile_changePasswordOperationCompleted);
            }
            // Non-blocking password change. A rejected change arrives as Error on the completion
            // args, not as an exception here.
            this.InvokeAsync("profile_changePassword", new object[] {
                        accessToken,
                        userId,
                        oldPassword,
                        newPassword}, this.profile_changePasswordOperationCompleted, userState);
        }
        
        private void Onprofile_changePasswordOperationCompleted(object arg) {
            if ((this.profile_changePasswordCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // No return value, so completion carries only error, cancellation and userState.
                this.profile_changePasswordCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("profile_getAttachmentAsByteArrayReturn", DataType="base64Binary")]
        public byte[] profile_getAttachmentAsByteArray(string accessToken, long userId, string attachmentId) {
            // The base64Binary DataType on the return makes the deserializer decode the reply text
            // into raw bytes. The whole attachment ends up in memory as one array.
            object[] results = this.Invoke("profile_getAttachmentAsByteArray", new object[] {
                        accessToken,
                        userId,
                        attachmentId});
            // Base64 adds a third to the size on the wire. For example, a 3,000,000-byte
            // attachment arrives as 4,000,000 characters before decoding into this array.
            return ((byte[])(results[0]));
        }
        
        /// <remarks/>
        public void profile_getAttachmentAsByteArrayAsync(string accessToken, long userId, string attachmentId) {
            this.profile_getAttachmentAsByteArrayAsync(accessToken, userId, attachmentId, null);
        }
        
        /// <remarks/>
        public void profile_getAttachmentAsByteArrayAsync(string accessToken, long userId, string attachmentId, object userState) {
            if ((this.profile_getAttachmentAsByteArrayOperationCompleted == null)) {
                this.profile_getAttachmentAsByteArrayOperationCompleted = new System.Threading.SendOrPostCallback(this.Onprofile_getAttachmentAsByteArrayOperationCompleted);
            }
            // Async download with the same userId, attachmentId order. The decoded bytes arrive
            // through the completion args.
            this.InvokeAsync("profile_getAttachmentAsByteArray", new object[] {
                        accessToken,
                        userId,
                        attachmentId}, this.profile_getAttachmentAsByteArrayOperationCompleted, userState);
        }
        
        private void Onprofile_getAttachmentAsByteArrayOperationCompleted(object arg) {
            if ((this.profile_getAttachmentAsByteArrayCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Hands the decoded byte array to subscribers inside the attachment event args.
                this.profile_getAttachmentAsByteArrayCompleted(this, new profile_getAttachmentAsByteArrayCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void profile_uploadFileAsByteArray(string accessToken, long principalId, string fileUploadDataItemName, string fileName, [System.Xml.Serialization.SoapElementAttribute(DataType="base64Binary")] byte[] fileContent) {
            // fileContent carries base64Binary, so the entire array is encoded into the request
            // body. Every 3 bytes become 4 characters, so a 30,000-byte file adds 40,000
            // characters. The full content must be in memory before the call starts.
            this.Invoke("profile_uploadFileAsByteArray", new object[] {
                        accessToken,
                        principalId,
                        fileUploadDataItemName,
                        fileName,
                        fileContent});
        }
        
        /// <remarks/>
        public void profile_uploadFileAsByteArrayAsync(string accessToken, long principalId, string fileUploadDataItemName, string fileName, byte[] fileContent) {
            // Passes all five upload values unchanged and a null userState.
            this.profile_uploadFileAsByteArrayAsync(accessToken, principalId, fileUploadDataItemName, fileName, fileContent, null);
        }
        
        /// <remarks/>
        public void profile_uploadFileAsByteArrayAsync(string accessToken, long principalId, string fileUploadDataItemName, string fileName, byte[] fileContent, object userState) {
            if ((this.profile_uploadFileAsByteArrayOperationCompleted == null)) {
                this.profile_uploadFileAsByteArrayOperationCompleted = new System.Threading.SendOrPostCallback(this.Onprofile_uploadFileAsByteArrayOperationCompleted);
            }
            // Keeps the blocking upload's order: accessToken, principalId, fileUploadDataItemName,
            // fileName, fileContent. Both name strings sit before the byte array and must not be
            // swapped.
            this.InvokeAsync("profile_uploadFileAsByteArray", new object[] {
                        accessToken,
                        principalId,
                        fileUploadDataItemName,
                        fileName,
                        fileContent}, this.profile_uploadFileAsByteArrayOperationCompleted, userState);
        }
    }
}
