#pragma warning disable 1591

namespace DordeTo.TeamingServiceV1 {

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class AbstractPageableCollection {
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class DefinableEntity {
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class Field {
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class Description {
        /// <summary>
        /// A plain int rather than int?, so a response that leaves this element out reads as 0,
        /// which cannot be told apart from an explicit 0.
        /// </summary>
        public int format;
        public string text;
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class Timestamp {
        /// <summary>
        /// Nullable, so a timestamp whose date element is absent keeps null instead of
        /// DateTime.MinValue.
        /// </summary>
        public System.DateTime? date;
        public string principal;
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class Attachment {
        /// <summary>
        /// Kept as a string, unlike the long? ids on entries, users, teams and binders.
        /// </summary>
        public string id;
        public string fileName;
        public string href;
        /// <summary>
        /// long? so an absent length stays null and is not confused with a file of length 0.
        /// </summary>
        public long? length;
        /// <summary>
        /// Both timestamps are references that stay null when the response omits them, so readers
        /// must check them before reading date or principal.
        /// </summary>
        public Timestamp creation;
        public Timestamp modification;
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class AttachmentsField {
        /// <summary>
        /// Null rather than an empty array when the element is missing, so code that walks the
        /// attachments needs a null check.
        /// </summary>
        public Attachment[] attachments;
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class FolderEntry {
        /// <summary>
        /// The ids are nullable so that an unset id can be told apart from 0.
        /// </summary>
        public long? id;
        public long? parentBinderId;
        public string definitionId;
        public string title;
        /// <summary>
        /// Both nested objects stay null when absent, just like the Attachment timestamps.
        /// </summary>
        public Description description;
        public AttachmentsField attachmentsField;
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class FolderEntryBrief {
        /// <summary>
        /// The brief form keeps only id and title; FolderEntryCollection returns these rather than
        /// full FolderEntry records.
        /// </summary>
        public long? id;
        public string title;
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class FolderEntryCollection : AbstractPageableCollection {
        /// <summary>
        /// With no entries element this array stays null, not empty.
        /// </summary>
        public FolderEntryBrief[] entries;
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class TemplateBrief {
        public long? id;
        public string name;
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class TemplateCollection : AbstractPageableCollection {
        public TemplateBrief[] templates;
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class PrincipalBrief {
        /// <summary>
        /// These fields are shared by UserBrief through inheritance; disabled and reserved are
        /// bool?, so a missing flag stays null rather than reading false.
        /// </summary>
        public long? id;
        public long? binderId;
        public string definitionId;
        public string title;
        public string emailAddress;
        public bool? disabled;
        public bool? reserved;
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class UserBrief : PrincipalBrief {
        /// <summary>
        /// The only field UserBrief adds to PrincipalBrief.
        /// </summary>
        public string permaLink;
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class UserCollection : AbstractPageableCollection {
        public UserBrief[] users;
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class User {
        /// <summary>
        /// The full user record does not derive from PrincipalBrief and declares its own nullable
        /// id and email fields.
        /// </summary>
        public long? id;
        public string name;
        public string firstName;
        public string middleName;
        public string lastName;
        public string phone;
        public string emailAddress;
        public long? workspaceId;
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class TeamBrief {
        public long? id;
        public string title;
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class TeamCollection {
        public TeamBrief[] teams;
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class TeamMemberCollection : AbstractPageableCollection {
        /// <summary>
        /// A non-nullable bool, so an omitted element reads as false.
        /// </summary>
        public bool inherited;
        /// <summary>
        /// Declared with the base type PrincipalBrief rather than UserBrief.
        /// </summary>
        public PrincipalBrief[] principals;
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class BinderBrief {
        public long? id;
        public string title;
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class DefinitionBrief {
        /// <summary>
        /// A string id, which is the type FolderEntry.definitionId and PrincipalBrief.definitionId
        /// hold.
        /// </summary>
        public string id;
        public string name;
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class Binder {
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class Tag {
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class Subscription {
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class SubscriptionStyle {
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class Group {
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class FunctionMembership {
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class FileVersions {
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class FileVersion {
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class Workflow {
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class WorkflowResponse {
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class TrashBrief {
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class TrashCollection {
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class DayAndPosition {
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class PrincipalCollection {
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class FolderCollection {
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class DefinitionCollection {
    }

    [System.Xml.Serialization.SoapTypeAttribute(Namespace="http://ws.remoting.teaming.kablink.org/v1")]
    public partial class ReleaseInfo {
    }

}
