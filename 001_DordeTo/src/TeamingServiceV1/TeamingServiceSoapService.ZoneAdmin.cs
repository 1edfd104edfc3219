/*
 * Client-side proxy calls for a SOAP RPC service: favorites lookup, zone creation, change and
 * deletion, application-scoped tokens, server time and release info, each taking an access token
 * as its first argument. Each operation with a blocking method here passes its arguments to
 * Invoke, and those that return a value cast the first entry of the reply array. A matching pair
 * of Async methods starts the same call through InvokeAsync. The async path keeps one lazily
 * created SendOrPostCallback field per operation; when the call ends, the private On...Completed
 * method wraps the InvokeCompletedEventArgs in event args and raises the public Completed event.
 * The operation name strings, argument order and attribute namespaces must stay in step with the
 * service contract, or requests will not serialize or will not match.
 */
namespace DordeTo.TeamingServiceV1 {
    using System;
    using System.Web.Services;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;
    
    
    public partial class TeamingServiceSoapService : Microsoft.Web.Services3.WebServicesClientProtocol {
        
        /// <summary>
        /// Runs as the SendOrPostCallback for the byte-array upload, so it receives the
        /// InvokeCompletedEventArgs built by the base class. It forwards only Error, Cancelled and
        /// UserState in plain AsyncCompletedEventArgs, so handlers get no Results from it.
        /// </summary>
        private void Onprofile_uploadFileAsByteArrayOperationCompleted(object arg) {
            // The completion is raised only when its event has a handler. Otherwise the result, including
            // any Error or Cancelled state, is dropped without notice.
            if ((this.profile_uploadFileAsByteArrayCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.profile_uploadFileAsByteArrayCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <summary>
        /// The empty first argument sets the SOAP action to an empty string. The request and
        /// response elements are qualified with the service namespace, and RPC style encodes each
        /// parameter as its own element.
        /// </summary>
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("profile_getFavoritesReturn")]
        public BinderBrief[] profile_getFavorites(string accessToken) {
            // Invoke finds this method by the name string, serializes the array in parameter order
            // and blocks until the reply arrives. A SOAP fault comes out of this call as an
            // exception rather than as a return value, and renaming the method without the string
            // breaks the lookup.
            object[] results = this.Invoke("profile_getFavorites", new object[] {
                        accessToken});
            // results[0] holds the value read from the profile_getFavoritesReturn element named by
            // the return attribute. The cast expects the deserializer to have produced a
            // BinderBrief array.
            return ((BinderBrief[])(results[0]));
        }
        
        /// <summary>
        /// Overload for callers that need no correlation object: it passes a null userState, so
        /// handlers see UserState as null and cannot tell these calls apart.
        /// </summary>
        public void profile_getFavoritesAsync(string accessToken) {
            this.profile_getFavoritesAsync(accessToken, null);
        }
        
        public void profile_getFavoritesAsync(string accessToken, object userState) {
            // The callback delegate is built on first use and reused afterwards, so every pending
            // call of this operation completes through the same private method.
            if ((this.profile_getFavoritesOperationCompleted == null)) {
                this.profile_getFavoritesOperationCompleted = new System.Threading.SendOrPostCallback(this.Onprofile_getFavoritesOperationCompleted);
            }
            // Returns at once. The outcome arrives only through profile_getFavoritesCompleted,
            // with failures reported in Error instead of thrown. The callback is posted through
            // the synchronization context captured when the call started, so a UI caller gets the
            // event on its own thread.
            this.InvokeAsync("profile_getFavorites", new object[] {
                        accessToken}, this.profile_getFavoritesOperationCompleted, userState);
        }
        
        private void Onprofile_getFavoritesOperationCompleted(object arg) {
            if ((this.profile_getFavoritesCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Results from the base class are passed on unchanged, so the typed event args can
                // expose the returned array to the handler.
                this.profile_getFavoritesCompleted(this, new profile_getFavoritesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("zone_addZoneReturn")]
        public long zone_addZone(string accessToken, string zoneName, string virtualHost, string mailDomain) {
            // The four strings travel in exactly this order, matching the zone_addZone parameters
            // that Invoke maps them onto positionally.
            object[] results = this.Invoke("zone_addZone", new object[] {
                        accessToken,
                        zoneName,
                        virtualHost,
                        mailDomain});
            // The zone_addZoneReturn element comes back boxed and is unboxed to long here, so it
            // must have been deserialized as a 64-bit integer.
            return ((long)(results[0]));
        }
        
        public void zone_addZoneAsync(string accessToken, string zoneName, string virtualHost, string mailDomain) {
            // Same as the five-argument overload with a null userState.
            this.zone_addZoneAsync(accessToken, zoneName, virtualHost, mailDomain, null);
        }
        
        public void zone_addZoneAsync(string accessToken, string zoneName, string virtualHost, string mailDomain, object userState) {
            if ((this.zone_addZoneOperationCompleted == null)) {
                this.zone_addZoneOperationCompleted = new System.Threading.SendOrPostCallback(this.Onzone_addZoneOperationCompleted);
            }
            // The argument array must list the same values, in the same order, as the blocking
            // zone_addZone builds, since both paths serialize against that method's signature.
            this.InvokeAsync("zone_addZone", new object[] {
                        accessToken,
                        zoneName,
                        virtualHost,
                        mailDomain}, this.zone_addZoneOperationCompleted, userState);
        }
        
        private void Onzone_addZoneOperationCompleted(object arg) {
            if ((this.zone_addZoneCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The typed event args receive the boxed result array so the handler can read the
                // new zone's long value.
                this.zone_addZoneCompleted(this, new zone_addZoneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void zone_modifyZone(string accessToken, string zoneName, string virtualHost, string mailDomain) {
            // This operation returns nothing, so the reply array is discarded and success shows
            // only as Invoke returning without an exception.
            this.Invoke("zone_modifyZone", new object[] {
                        accessToken,
                        zoneName,
                        virtualHost,
                        mailDomain});
        }
        
        public void zone_modifyZoneAsync(string accessToken, string zoneName, string virtualHost, string mailDomain) {
            this.zone_modifyZoneAsync(accessToken, zoneName, virtualHost, mailDomain, null);
        }
        
        public void zone_modifyZoneAsync(string accessToken, string zoneName, string virtualHost, string mailDomain, object userState) {
            if ((this.zone_modifyZoneOperationCompleted == null)) {
                this.zone_modifyZoneOperationCompleted = new System.Threading.SendOrPostCallback(this.Onzone_modifyZoneOperationCompleted);
            }
            // Completion for this call goes only to zone_modifyZoneCompleted. A caller that needs
            // to know the change took effect must handle that event and check Error.
            this.InvokeAsync("zone_modifyZone", new object[] {
                        accessToken,
                        zoneName,
                        virtualHost,
                        mailDomain}, this.zone_modifyZoneOperationCompleted, userState);
        }
        
        private void Onzone_modifyZoneOperationCompleted(object arg) {
            if ((this.zone_modifyZoneCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Plain AsyncCompletedEventArgs are enough because the operation returns no value,
                // and Results from the base class is ignored.
                this.zone_modifyZoneCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void zone_deleteZone(string accessToken, string zoneName) {
            // Only the access token and the zone name are sent; the reply carries no value.
            this.Invoke("zone_deleteZone", new object[] {
                        accessToken,
                        zoneName});
        }
        
        public void zone_deleteZoneAsync(string accessToken, string zoneName) {
            this.zone_deleteZoneAsync(accessToken, zoneName, null);
        }
        
        public void zone_deleteZoneAsync(string accessToken, string zoneName, object userState) {
            if ((this.zone_deleteZoneOperationCompleted == null)) {
                this.zone_deleteZoneOperationCompleted = new System.Threading.SendOrPostCallback(this.Onzone_deleteZoneOperationCompleted);
            }
            this.InvokeAsync("zone_deleteZone", new object[] {
                        accessToken,
                        zoneName}, this.zone_deleteZoneOperationCompleted, userState);
        }
        
        private void Onzone_deleteZoneOperationCompleted(object arg) {
            if ((this.zone_deleteZoneCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Handlers learn of a failed deletion only through Error, since nothing is thrown
                // on this path.
                this.zone_deleteZoneCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("admin_getApplicationScopedTokenReturn")]
        public string admin_getApplicationScopedToken(string accessToken, long applicationId, long userId) {
            // applicationId and userId go on the wire as 64-bit integers, after the access token
            // and in this order.
            object[] results = this.Invoke("admin_getApplicationScopedToken", new object[] {
                        accessToken,
                        applicationId,
                        userId});
            // Casting a null entry to string yields null without error, so a missing token reaches
            // the caller as null.
            return ((string)(results[0]));
        }
        
        public void admin_getApplicationScopedTokenAsync(string accessToken, long applicationId, long userId) {
            this.admin_getApplicationScopedTokenAsync(accessToken, applicationId, userId, null);
        }
        
        public void admin_getApplicationScopedTokenAsync(string accessToken, long applicationId, long userId, object userState) {
            if ((this.admin_getApplicationScopedTokenOperationCompleted == null)) {
                this.admin_getApplicationScopedTokenOperationCompleted = new System.Threading.SendOrPostCallback(this.Onadmin_getApplicationScopedTokenOperationCompleted);
            }
            this.InvokeAsync("admin_getApplicationScopedToken", new object[] {
                        accessToken,
                        applicationId,
                        userId}, this.admin_getApplicationScopedTokenOperationCompleted, userState);
        }
        
        private void Onadmin_getApplicationScopedTokenOperationCompleted(object arg) {
            if ((this.admin_getApplicationScopedTokenCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // The typed event args get Results so the handler can read the issued token
                // string.
                this.admin_getApplicationScopedTokenCompleted(this, new admin_getApplicationScopedTokenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        public void admin_destroyApplicationScopedToken(string accessToken, string token) {
            // Sends the token to be destroyed along with the caller's access token; nothing is
            // returned, so success is only the absence of an exception.
            this.Invoke("admin_destroyApplicationScopedToken", new object[] {
                        accessToken,
                        token});
        }
        
        public void admin_destroyApplicationScopedTokenAsync(string accessToken, string token) {
            this.admin_destroyApplicationScopedTokenAsync(accessToken, token, null);
        }
        
        public void admin_destroyApplicationScopedTokenAsync(string accessToken, string token, object userState) {
            if ((this.admin_destroyApplicationScopedTokenOperationCompleted == null)) {
                this.admin_destroyApplicationScopedTokenOperationCompleted = new System.Threading.SendOrPostCallback(this.Onadmin_destroyApplicationScopedTokenOperationCompleted);
            }
            this.InvokeAsync("admin_destroyApplicationScopedToken", new object[] {
                        accessToken,
                        token}, this.admin_destroyApplicationScopedTokenOperationCompleted, userState);
        }
        
        private void Onadmin_destroyApplicationScopedTokenOperationCompleted(object arg) {
            if ((this.admin_destroyApplicationScopedTokenCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Like the other void operations, the event carries only Error, Cancelled and
                // UserState.
                this.admin_destroyApplicationScopedTokenCompleted(this, new System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("admin_getCurrentServerTimeReturn")]
        public System.DateTime admin_getCurrentServerTime(string accessToken) {
            object[] results = this.Invoke("admin_getCurrentServerTime", new object[] {
                        accessToken});
            // The value is the server's clock as deserialized from the reply, not the local
            // machine time.
            return ((System.DateTime)(results[0]));
        }
        
        public void admin_getCurrentServerTimeAsync(string accessToken) {
            this.admin_getCurrentServerTimeAsync(accessToken, null);
        }
        
        public void admin_getCurrentServerTimeAsync(string accessToken, object userState) {
            if ((this.admin_getCurrentServerTimeOperationCompleted == null)) {
                this.admin_getCurrentServerTimeOperationCompleted = new System.Threading.SendOrPostCallback(this.Onadmin_getCurrentServerTimeOperationCompleted);
            }
            this.InvokeAsync("admin_getCurrentServerTime", new object[] {
                        accessToken}, this.admin_getCurrentServerTimeOperationCompleted, userState);
        }
        
        private void Onadmin_getCurrentServerTimeOperationCompleted(object arg) {
            if ((this.admin_getCurrentServerTimeCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Results is handed on so the handler can read the server time once the call
                // completes.
                this.admin_getCurrentServerTimeCompleted(this, new admin_getCurrentServerTimeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        [System.Web.Services.Protocols.SoapRpcMethodAttribute("", RequestNamespace="http://ws.remoting.teaming.kablink.org/v1", ResponseNamespace="http://ws.remoting.teaming.kablink.org/v1")]
        [return: System.Xml.Serialization.SoapElementAttribute("admin_getReleaseInfoReturn")]
        public ReleaseInfo admin_getReleaseInfo(string accessToken) {
            object[] results = this.Invoke("admin_getReleaseInfo", new object[] {
                        accessToken});
            // ReleaseInfo arrives as a deserialized object. If the reply holds no value, the cast
            // passes null through to the caller.
            return ((ReleaseInfo)(results[0]));
        }
        
        public void admin_getReleaseInfoAsync(string accessToken) {
            this.admin_getReleaseInfoAsync(accessToken, null);
        }
        
        public void admin_getReleaseInfoAsync(string accessToken, object userState) {
            if ((this.admin_getReleaseInfoOperationCompleted == null)) {
                this.admin_getReleaseInfoOperationCompleted = new System.Threading.SendOrPostCallback(this.Onadmin_getReleaseInfoOperationCompleted);
            }
            this.InvokeAsync("admin_getReleaseInfo", new object[] {
                        accessToken}, this.admin_getReleaseInfoOperationCompleted, userState);
        }
        
        private void Onadmin_getReleaseInfoOperationCompleted(object arg) {
            if ((this.admin_getReleaseInfoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                // Passes Results through so the handler can reach the ReleaseInfo object.
                this.admin_getReleaseInfoCompleted(this, new admin_getReleaseInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <summary>
        /// Hides the base CancelAsync with new and forwards to it. The pending call started with
        /// the same userState object is aborted, and that operation's Completed event then reports
        /// Cancelled.
        /// </summary>
        public new void CancelAsync(object userState) {
            base.CancelAsync(userState);
        }
        
        /// <summary>
        /// Returns true only for an absolute URL whose host is localhost in any letter case and
        /// whose port is 1024 or higher. A localhost URL on port 8080 gives true, the same host on
        /// port 80 gives false, and null or empty input returns false before any parsing.
        /// </summary>
        private bool IsLocalFileSystemWebService(string url) {
            if (((url == null) 
                        || (url == string.Empty))) {
                return false;
            }
            // System.Uri throws UriFormatException for text that is not an absolute URI, so a
            // relative or malformed address raises an exception instead of returning false.
            System.Uri wsUri = new System.Uri(url);
            // Uri.Port supplies the scheme default when no port is written, so an http localhost
            // URL without a port counts as 80 and fails the test.
            if (((wsUri.Port >= 1024) 
                        && (string.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) == 0))) {
                return true;
            }
            return false;
        }
    }
}
