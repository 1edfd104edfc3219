#pragma warning disable 1591

namespace DordeTo.TeamingServiceV1 {
    using System.Web.Services;
    using System.CodeDom.Compiler;
    using System.Diagnostics;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.4927")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name="TeamingServiceSoapBinding", Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(FunctionMembership))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(TemplateBrief))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(DefinableEntity))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(PrincipalBrief))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(AbstractPageableCollection))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(Field))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(TrashBrief))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(FileVersion))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(SubscriptionStyle))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(WorkflowResponse))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(Workflow))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(DayAndPosition))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(Attachment))]
    public partial class TeamingServiceSoapService : Microsoft.Web.Services3.WebServicesClientProtocol {
        
        private System.Threading.SendOrPostCallback template_addBinderOperationCompleted;
        
        private System.Threading.SendOrPostCallback template_getTemplatesOperationCompleted;
        
        private System.Threading.SendOrPostCallback search_searchOperationCompleted;
        
        private System.Threading.SendOrPostCallback search_getWorkspaceTreeAsXMLOperationCompleted;
        
        private System.Threading.SendOrPostCallback search_getHotContentOperationCompleted;
        
        private System.Threading.SendOrPostCallback search_getUserTeamsOperationCompleted;
        
        private System.Threading.SendOrPostCallback search_getTeamsOperationCompleted;
        
        private System.Threading.SendOrPostCallback search_getFolderEntriesOperationCompleted;
        
        private System.Threading.SendOrPostCallback definition_getDefinitionAsXMLOperationCompleted;
        
        private System.Threading.SendOrPostCallback definition_getDefinitionsOperationCompleted;
        
        private System.Threading.SendOrPostCallback definition_getLocalDefinitionsOperationCompleted;
        
        private System.Threading.SendOrPostCallback definition_getDefinitionByNameOperationCompleted;
        
        private System.Threading.SendOrPostCallback definition_getLocalDefinitionByNameOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_uploadFileOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_getEntryByFileNameOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_getEntryOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_removeFileOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_addEntryWorkflowOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_deleteEntryWorkflowOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_modifyWorkflowStateOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_setWorkflowResponseOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_uploadFileStagedOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_synchronizeMirroredFolderOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_getEntryAsMimeOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_getEntriesOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_addEntryOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_addEntryAsMimeOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_addReplyOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_modifyEntryOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_deleteEntryOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_preDeleteEntryOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_restoreEntryOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_copyEntryOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_moveEntryOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_reserveEntryOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_unreserveEntryOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_getSubscriptionOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_setSubscriptionOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_deleteEntryTagOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_setEntryTagOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_getEntryTagsOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_setRatingOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_getFileVersionsOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_addMicroBlogOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_getAttachmentAsByteArrayOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_uploadFileAsByteArrayOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_getCreatedOrUpdatedEntriesOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_getDeletedEntriesOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_getDeletedEntriesInFoldersOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_getFileVersionAsByteArrayOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_getFileVersionsFromAttachmentOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_removeAttachmentOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_uploadAttachmentAsByteArrayOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_testFolderOperationOperationCompleted;
        
        private System.Threading.SendOrPostCallback folder_testEntryOperationOperationCompleted;
        
        private System.Threading.SendOrPostCallback migration_uploadFolderFileOperationCompleted;
        
        private System.Threading.SendOrPostCallback migration_addFolderEntryWithXMLOperationCompleted;
        
        private System.Threading.SendOrPostCallback migration_addReplyWithXMLOperationCompleted;
        
        private System.Threading.SendOrPostCallback migration_uploadFolderFileStagedOperationCompleted;
        
        private System.Threading.SendOrPostCallback migration_addEntryWorkflowOperationCompleted;
        
        private System.Threading.SendOrPostCallback migration_addBinderWithXMLOperationCompleted;
        
        private System.Threading.SendOrPostCallback migration_addBinderOperationCompleted;
        
        private System.Threading.SendOrPostCallback migration_addFolderEntryOperationCompleted;
        
        private System.Threading.SendOrPostCallback migration_addReplyOperationCompleted;
        
        private System.Threading.SendOrPostCallback binder_uploadFileOperationCompleted;
        
        private System.Threading.SendOrPostCallback binder_getBinderOperationCompleted;
        
        private System.Threading.SendOrPostCallback binder_getBinderByPathNameOperationCompleted;
        
        private System.Threading.SendOrPostCallback binder_getSubscriptionOperationCompleted;
        
        private System.Threading.SendOrPostCallback binder_setSubscriptionOperationCompleted;
        
        private System.Threading.SendOrPostCallback binder_setDefinitionsOperationCompleted;
        
        private System.Threading.SendOrPostCallback binder_setTeamMembersOperationCompleted;
        
        private System.Threading.SendOrPostCallback binder_setFunctionMembershipInheritedOperationCompleted;
        
        private System.Threading.SendOrPostCallback binder_setOwnerOperationCompleted;
        
        private System.Threading.SendOrPostCallback binder_indexBinderOperationCompleted;
        
        private System.Threading.SendOrPostCallback binder_indexTreeOperationCompleted;
        
        private System.Threading.SendOrPostCallback binder_getTeamMembersOperationCompleted;
        
        private System.Threading.SendOrPostCallback binder_addBinderOperationCompleted;
        
        private System.Threading.SendOrPostCallback binder_copyBinderOperationCompleted;
        
        private System.Threading.SendOrPostCallback binder_deleteBinderOperationCompleted;
        
        private System.Threading.SendOrPostCallback binder_preDeleteBinderOperationCompleted;
        
        private System.Threading.SendOrPostCallback binder_restoreBinderOperationCompleted;
        
        private System.Threading.SendOrPostCallback binder_moveBinderOperationCompleted;
        
        private System.Threading.SendOrPostCallback binder_modifyBinderOperationCompleted;
        
        private System.Threading.SendOrPostCallback binder_removeFileOperationCompleted;
        
        private System.Threading.SendOrPostCallback binder_setFunctionMembershipOperationCompleted;
        
        private System.Threading.SendOrPostCallback binder_getFoldersOperationCompleted;
        
        private System.Threading.SendOrPostCallback binder_getAllFoldersOfMatchingFamilyOperationCompleted;
        
        private System.Threading.SendOrPostCallback binder_getTrashEntriesOperationCompleted;
        
        private System.Threading.SendOrPostCallback binder_deleteTagOperationCompleted;
        
        private System.Threading.SendOrPostCallback binder_setTagOperationCompleted;
        
        private System.Threading.SendOrPostCallback binder_getTagsOperationCompleted;
        
        private System.Threading.SendOrPostCallback binder_getFileVersionsOperationCompleted;
        
        private System.Threading.SendOrPostCallback binder_getAttachmentAsByteArrayOperationCompleted;
        
        private System.Threading.SendOrPostCallback binder_uploadFileAsByteArrayOperationCompleted;
        
        private System.Threading.SendOrPostCallback binder_testAccessOperationCompleted;
        
        private System.Threading.SendOrPostCallback binder_testOperationOperationCompleted;
        
        private System.Threading.SendOrPostCallback binder_getTopWorkspaceIdOperationCompleted;
        
        private System.Threading.SendOrPostCallback ical_uploadCalendarEntriesWithXMLOperationCompleted;
        
        private System.Threading.SendOrPostCallback ldap_syncUserOperationCompleted;
        
        private System.Threading.SendOrPostCallback ldap_syncAllOperationCompleted;
        
        private System.Threading.SendOrPostCallback license_getExternalUsersOperationCompleted;
        
        private System.Threading.SendOrPostCallback license_getRegisteredUsersOperationCompleted;
        
        private System.Threading.SendOrPostCallback license_updateLicenseOperationCompleted;
        
        private System.Threading.SendOrPostCallback profile_uploadFileOperationCompleted;
        
        private System.Threading.SendOrPostCallback profile_getGroupOperationCompleted;
        
        private System.Threading.SendOrPostCallback profile_getUserOperationCompleted;
        
        private System.Threading.SendOrPostCallback profile_addGroupMemberOperationCompleted;
        
        private System.Threading.SendOrPostCallback profile_removeGroupMemberOperationCompleted;
        
        private System.Threading.SendOrPostCallback profile_getGroupMembersOperationCompleted;
        
        private System.Threading.SendOrPostCallback profile_deletePrincipalOperationCompleted;
        
        private System.Threading.SendOrPostCallback profile_addUserWorkspaceOperationCompleted;
        
        private System.Threading.SendOrPostCallback profile_getPrincipalsOperationCompleted;
        
        private System.Threading.SendOrPostCallback profile_getGroupByNameOperationCompleted;
        
        private System.Threading.SendOrPostCallback profile_getUserByNameOperationCompleted;
        
        private System.Threading.SendOrPostCallback profile_getUsersByEmailOperationCompleted;
        
        private System.Threading.SendOrPostCallback profile_addGroupOperationCompleted;
        
        private System.Threading.SendOrPostCallback profile_addUserOperationCompleted;
        
        private System.Threading.SendOrPostCallback profile_modifyGroupOperationCompleted;
        
        private System.Threading.SendOrPostCallback profile_modifyUserOperationCompleted;
        
        private System.Threading.SendOrPostCallback profile_removeFileOperationCompleted;
        
        private System.Threading.SendOrPostCallback profile_getFileVersionsOperationCompleted;
        
        private System.Threading.SendOrPostCallback profile_getUsersOperationCompleted;
        
        private System.Threading.SendOrPostCallback profile_changePasswordOperationCompleted;
        
        private System.Threading.SendOrPostCallback profile_getAttachmentAsByteArrayOperationCompleted;
        
        private System.Threading.SendOrPostCallback profile_uploadFileAsByteArrayOperationCompleted;
        
        private System.Threading.SendOrPostCallback profile_getFavoritesOperationCompleted;
        
        private System.Threading.SendOrPostCallback zone_addZoneOperationCompleted;
        
        private System.Threading.SendOrPostCallback zone_modifyZoneOperationCompleted;
        
        private System.Threading.SendOrPostCallback zone_deleteZoneOperationCompleted;
        
        private System.Threading.SendOrPostCallback admin_getApplicationScopedTokenOperationCompleted;
        
        private System.Threading.SendOrPostCallback admin_destroyApplicationScopedTokenOperationCompleted;
        
        private System.Threading.SendOrPostCallback admin_getCurrentServerTimeOperationCompleted;
        
        private System.Threading.SendOrPostCallback admin_getReleaseInfoOperationCompleted;
        
        private bool useDefaultCredentialsSetExplicitly;
        
        public TeamingServiceSoapService() {
            this.Url = "http://teaming.example:8080/ssf/ws/TeamingServiceV1";
            if ((this.IsLocalFileSystemWebService(this.Url) == true)) {
                this.UseDefaultCredentials = true;
                this.useDefaultCredentialsSetExplicitly = false;
            }
            else {
                this.useDefaultCredentialsSetExplicitly = true;
            }
        }
        
        public new string Url {
            get {
                return base.Url;
            }
            set {
                if ((((this.IsLocalFileSystemWebService(base.Url) == true) 
                            && (this.useDefaultCredentialsSetExplicitly == false)) 
                            && (this.IsLocalFileSystemWebService(value) == false))) {
                    base.UseDefaultCredentials = false;
                }
                base.Url = value;
            }
        }
        
        public new bool UseDefaultCredentials {
            get {
                return base.UseDefaultCredentials;
            }
            set {
                base.UseDefaultCredentials = value;
                this.useDefaultCredentialsSetExplicitly = true;
            }
        }
        
        public event template_addBinderCompletedEventHandler template_addBinderCompleted;
        
        public event template_getTemplatesCompletedEventHandler template_getTemplatesCompleted;
        
        public event search_searchCompletedEventHandler search_searchCompleted;
        
        public event search_getWorkspaceTreeAsXMLCompletedEventHandler search_getWorkspaceTreeAsXMLCompleted;
        
        public event search_getHotContentCompletedEventHandler search_getHotContentCompleted;
        
        public event search_getUserTeamsCompletedEventHandler search_getUserTeamsCompleted;
        
        public event search_getTeamsCompletedEventHandler search_getTeamsCompleted;
        
        public event search_getFolderEntriesCompletedEventHandler search_getFolderEntriesCompleted;
        
        public event definition_getDefinitionAsXMLCompletedEventHandler definition_getDefinitionAsXMLCompleted;
        
        public event definition_getDefinitionsCompletedEventHandler definition_getDefinitionsCompleted;
        
        public event definition_getLocalDefinitionsCompletedEventHandler definition_getLocalDefinitionsCompleted;
        
        public event definition_getDefinitionByNameCompletedEventHandler definition_getDefinitionByNameCompleted;
        
        public event definition_getLocalDefinitionByNameCompletedEventHandler definition_getLocalDefinitionByNameCompleted;
        
        public event folder_uploadFileCompletedEventHandler folder_uploadFileCompleted;
        
        public event folder_getEntryByFileNameCompletedEventHandler folder_getEntryByFileNameCompleted;
        
        public event folder_getEntryCompletedEventHandler folder_getEntryCompleted;
        
        public event folder_removeFileCompletedEventHandler folder_removeFileCompleted;
        
        public event folder_addEntryWorkflowCompletedEventHandler folder_addEntryWorkflowCompleted;
        
        public event folder_deleteEntryWorkflowCompletedEventHandler folder_deleteEntryWorkflowCompleted;
        
        public event folder_modifyWorkflowStateCompletedEventHandler folder_modifyWorkflowStateCompleted;
        
        public event folder_setWorkflowResponseCompletedEventHandler folder_setWorkflowResponseCompleted;
        
        public event folder_uploadFileStagedCompletedEventHandler folder_uploadFileStagedCompleted;
    }
}
#pragma warning restore 1591
