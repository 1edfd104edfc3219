#pragma warning disable 1591

namespace DordeTo.TeamingServiceV1 {
    using System.Web.Services;
    using System.Diagnostics;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;
    using System.ComponentModel;
    using Microsoft.Web.Services3;
    
    
    /// <remarks/>
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(FunctionMembership))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(Field))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(TrashBrief))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(FileVersion))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(SubscriptionStyle))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(WorkflowResponse))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(Workflow))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(DayAndPosition))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(Attachment))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(TemplateBrief))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(DefinableEntity))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(PrincipalBrief))]
    [System.Xml.Serialization.SoapIncludeAttribute(typeof(AbstractPageableCollection))]
    public partial class TeamingServiceSoapService : Microsoft.Web.Services3.WebServicesClientProtocol {
        
        /// <remarks/>
        public event folder_synchronizeMirroredFolderCompletedEventHandler folder_synchronizeMirroredFolderCompleted;
        
        /// <remarks/>
        public event folder_getEntryAsMimeCompletedEventHandler folder_getEntryAsMimeCompleted;
        
        /// <remarks/>
        public event folder_getEntriesCompletedEventHandler folder_getEntriesCompleted;
        
        /// <remarks/>
        public event folder_addEntryCompletedEventHandler folder_addEntryCompleted;
        
        /// <remarks/>
        public event folder_addEntryAsMimeCompletedEventHandler folder_addEntryAsMimeCompleted;
        
        /// <remarks/>
        public event folder_addReplyCompletedEventHandler folder_addReplyCompleted;
        
        /// <remarks/>
        public event folder_modifyEntryCompletedEventHandler folder_modifyEntryCompleted;
        
        /// <remarks/>
        public event folder_deleteEntryCompletedEventHandler folder_deleteEntryCompleted;
        
        /// <remarks/>
        public event folder_preDeleteEntryCompletedEventHandler folder_preDeleteEntryCompleted;
        
        /// <remarks/>
        public event folder_restoreEntryCompletedEventHandler folder_restoreEntryCompleted;
        
        /// <remarks/>
        public event folder_copyEntryCompletedEventHandler folder_copyEntryCompleted;
        
        /// <remarks/>
        public event folder_moveEntryCompletedEventHandler folder_moveEntryCompleted;
        
        /// <remarks/>
        public event folder_reserveEntryCompletedEventHandler folder_reserveEntryCompleted;
        
        /// <remarks/>
        public event folder_unreserveEntryCompletedEventHandler folder_unreserveEntryCompleted;
        
        /// <remarks/>
        public event folder_getSubscriptionCompletedEventHandler folder_getSubscriptionCompleted;
        
        /// <remarks/>
        public event folder_setSubscriptionCompletedEventHandler folder_setSubscriptionCompleted;
        
        /// <remarks/>
        public event folder_deleteEntryTagCompletedEventHandler folder_deleteEntryTagCompleted;
        
        /// <remarks/>
        public event folder_setEntryTagCompletedEventHandler folder_setEntryTagCompleted;
        
        /// <remarks/>
        public event folder_getEntryTagsCompletedEventHandler folder_getEntryTagsCompleted;
        
        /// <remarks/>
        public event folder_setRatingCompletedEventHandler folder_setRatingCompleted;
        
        /// <remarks/>
        public event folder_getFileVersionsCompletedEventHandler folder_getFileVersionsCompleted;
        
        /// <remarks/>
        public event folder_addMicroBlogCompletedEventHandler folder_addMicroBlogCompleted;
        
        /// <remarks/>
        public event folder_getAttachmentAsByteArrayCompletedEventHandler folder_getAttachmentAsByteArrayCompleted;
        
        /// <remarks/>
        public event folder_uploadFileAsByteArrayCompletedEventHandler folder_uploadFileAsByteArrayCompleted;
        
        /// <remarks/>
        public event folder_getCreatedOrUpdatedEntriesCompletedEventHandler folder_getCreatedOrUpdatedEntriesCompleted;
        
        /// <remarks/>
        public event folder_getDeletedEntriesCompletedEventHandler folder_getDeletedEntriesCompleted;
        
        /// <remarks/>
        public event folder_getDeletedEntriesInFoldersCompletedEventHandler folder_getDeletedEntriesInFoldersCompleted;
        
        /// <remarks/>
        public event folder_getFileVersionAsByteArrayCompletedEventHandler folder_getFileVersionAsByteArrayCompleted;
        
        /// <remarks/>
        public event folder_getFileVersionsFromAttachmentCompletedEventHandler folder_getFileVersionsFromAttachmentCompleted;
        
        /// <remarks/>
        public event folder_removeAttachmentCompletedEventHandler folder_removeAttachmentCompleted;
        
        /// <remarks/>
        public event folder_uploadAttachmentAsByteArrayCompletedEventHandler folder_uploadAttachmentAsByteArrayCompleted;
        
        /// <remarks/>
        public event folder_testFolderOperationCompletedEventHandler folder_testFolderOperationCompleted;
        
        /// <remarks/>
        public event folder_testEntryOperationCompletedEventHandler folder_testEntryOperationCompleted;
        
        /// <remarks/>
        public event migration_uploadFolderFileCompletedEventHandler migration_uploadFolderFileCompleted;
        
        /// <remarks/>
        public event migration_addFolderEntryWithXMLCompletedEventHandler migration_addFolderEntryWithXMLCompleted;
        
        /// <remarks/>
        public event migration_addReplyWithXMLCompletedEventHandler migration_addReplyWithXMLCompleted;
        
        /// <remarks/>
        public event migration_uploadFolderFileStagedCompletedEventHandler migration_uploadFolderFileStagedCompleted;
        
        /// <remarks/>
        public event migration_addEntryWorkflowCompletedEventHandler migration_addEntryWorkflowCompleted;
        
        /// <remarks/>
        public event migration_addBinderWithXMLCompletedEventHandler migration_addBinderWithXMLCompleted;
        
        /// <remarks/>
        public event migration_addBinderCompletedEventHandler migration_addBinderCompleted;
        
        /// <remarks/>
        public event migration_addFolderEntryCompletedEventHandler migration_addFolderEntryCompleted;
        
        /// <remarks/>
        public event migration_addReplyCompletedEventHandler migration_addReplyCompleted;
        
        /// <remarks/>
        public event binder_uploadFileCompletedEventHandler binder_uploadFileCompleted;
        
        /// <remarks/>
        public event binder_getBinderCompletedEventHandler binder_getBinderCompleted;
        
        /// <remarks/>
        public event binder_getBinderByPathNameCompletedEventHandler binder_getBinderByPathNameCompleted;
        
        /// <remarks/>
        public event binder_getSubscriptionCompletedEventHandler binder_getSubscriptionCompleted;
        
        /// <remarks/>
        public event binder_setSubscriptionCompletedEventHandler binder_setSubscriptionCompleted;
        
        /// <remarks/>
        public event binder_setDefinitionsCompletedEventHandler binder_setDefinitionsCompleted;
        
        /// <remarks/>
        public event binder_setTeamMembersCompletedEventHandler binder_setTeamMembersCompleted;
        
        /// <remarks/>
        public event binder_setFunctionMembershipInheritedCompletedEventHandler binder_setFunctionMembershipInheritedCompleted;
        
        /// <remarks/>
        public event binder_setOwnerCompletedEventHandler binder_setOwnerCompleted;
        
        /// <remarks/>
        public event binder_indexBinderCompletedEventHandler binder_indexBinderCompleted;
        
        /// <remarks/>
        public event binder_indexTreeCompletedEventHandler binder_indexTreeCompleted;
        
        /// <remarks/>
        public event binder_getTeamMembersCompletedEventHandler binder_getTeamMembersCompleted;
        
        /// <remarks/>
        public event binder_addBinderCompletedEventHandler binder_addBinderCompleted;
        
        /// <remarks/>
        public event binder_copyBinderCompletedEventHandler binder_copyBinderCompleted;
        
        /// <remarks/>
        public event binder_deleteBinderCompletedEventHandler binder_deleteBinderCompleted;
        
        /// <remarks/>
        public event binder_preDeleteBinderCompletedEventHandler binder_preDeleteBinderCompleted;
        
        /// <remarks/>
        public event binder_restoreBinderCompletedEventHandler binder_restoreBinderCompleted;
        
        /// <remarks/>
        public event binder_moveBinderCompletedEventHandler binder_moveBinderCompleted;
        
        /// <remarks/>
        public event binder_modifyBinderCompletedEventHandler binder_modifyBinderCompleted;
        
        /// <remarks/>
        public event binder_removeFileCompletedEventHandler binder_removeFileCompleted;
        
        /// <remarks/>
        public event binder_setFunctionMembershipCompletedEventHandler binder_setFunctionMembershipCompleted;
        
        /// <remarks/>
        public event binder_getFoldersCompletedEventHandler binder_getFoldersCompleted;
        
        /// <remarks/>
        public event binder_getAllFoldersOfMatchingFamilyCompletedEventHandler binder_getAllFoldersOfMatchingFamilyCompleted;
        
        /// <remarks/>
        public event binder_getTrashEntriesCompletedEventHandler binder_getTrashEntriesCompleted;
        
        /// <remarks/>
        public event binder_deleteTagCompletedEventHandler binder_deleteTagCompleted;
        
        /// <remarks/>
        public event binder_setTagCompletedEventHandler binder_setTagCompleted;
        
        /// <remarks/>
        public event binder_getTagsCompletedEventHandler binder_getTagsCompleted;
        
        /// <remarks/>
        public event binder_getFileVersionsCompletedEventHandler binder_getFileVersionsCompleted;
    }
}

#pragma warning restore 1591
