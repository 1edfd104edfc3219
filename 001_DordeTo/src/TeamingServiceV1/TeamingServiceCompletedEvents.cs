/*
 * Declares the completion callbacks for the asynchronous TeamingServiceV1 operations. There is one
 * delegate per operation, and each operation that returns a value also gets an
 * AsyncCompletedEventArgs subclass that carries that value. Each subclass keeps the raw object[]
 * passed to its internal constructor and exposes element 0 through a typed Result getter. That
 * getter first calls RaiseExceptionIfNecessary, so a failed or cancelled call throws instead of
 * yielding a value. Operations without a return value use plain AsyncCompletedEventArgs, so their
 * handlers must check Error and Cancelled themselves.
 */
namespace DordeTo.TeamingServiceV1 {

    /// <summary>
    /// This operation returns no value, so the handler gets plain AsyncCompletedEventArgs. Success
    /// shows only as Error being null and Cancelled being false.
    /// </summary>
    public delegate void admin_destroyApplicationScopedTokenCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    /// <summary>
    /// Handler for a string-returning operation. Once the call has succeeded, e.Result holds the
    /// string that was stored in the results array.
    /// </summary>
    public delegate void admin_getApplicationScopedTokenCompletedEventHandler(object sender, admin_getApplicationScopedTokenCompletedEventArgs e);

    public partial class admin_getApplicationScopedTokenCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        /// <summary>
        /// Raw return values of the call, kept exactly as received. Only element 0 is ever read,
        /// and nothing in this class writes the field after construction.
        /// </summary>
        private object[] results;
        
        /// <summary>
        /// Internal, so only code in this assembly can create one. exception, cancelled and
        /// userState go to AsyncCompletedEventArgs, which exposes them as Error, Cancelled and
        /// UserState.
        /// </summary>
        internal admin_getApplicationScopedTokenCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// A cast to a reference type lets null through, so a null results[0] yields a null string
        /// rather than an exception.
        /// </summary>
        public string Result {
            get {
                // When Error is set, this throws TargetInvocationException with Error as its inner
                // exception. When the call was cancelled, it throws InvalidOperationException.
                // Either way it throws before results is touched.
                this.RaiseExceptionIfNecessary();
                return ((string)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Handler whose Result is a DateTime. Unlike the reference-typed results nearby, this value is
    /// unboxed when read.
    /// </summary>
    public delegate void admin_getCurrentServerTimeCompletedEventHandler(object sender, admin_getCurrentServerTimeCompletedEventArgs e);

    public partial class admin_getCurrentServerTimeCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        /// <summary>
        /// Set once by the constructor. The array itself is never checked for length, so an empty
        /// array would only fail when Result indexes it.
        /// </summary>
        private object[] results;
        
        internal admin_getCurrentServerTimeCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// Unboxes results[0], so the element must be a boxed DateTime. A null element throws
        /// NullReferenceException instead of giving DateTime's default value.
        /// </summary>
        public System.DateTime Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((System.DateTime)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Completion of the release-info call, whose value arrives as a ReleaseInfo object.
    /// </summary>
    public delegate void admin_getReleaseInfoCompletedEventHandler(object sender, admin_getReleaseInfoCompletedEventArgs e);

    public partial class admin_getReleaseInfoCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal admin_getReleaseInfoCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// Returns the same ReleaseInfo instance that is held in results[0]. A cast does not copy,
        /// so changes made through Result are seen by every later read.
        /// </summary>
        public ReleaseInfo Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((ReleaseInfo)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Completion of binder_addBinder, whose value is a single long.
    /// </summary>
    public delegate void binder_addBinderCompletedEventHandler(object sender, binder_addBinderCompletedEventArgs e);

    public partial class binder_addBinderCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal binder_addBinderCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// (long) unboxes, so results[0] must hold exactly a boxed long. A boxed int 5 would throw
        /// InvalidCastException even though 5 fits in a long.
        /// </summary>
        public long Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((long)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Same shape as binder_addBinder: one long comes back in results[0].
    /// </summary>
    public delegate void binder_copyBinderCompletedEventHandler(object sender, binder_copyBinderCompletedEventArgs e);

    public partial class binder_copyBinderCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        /// <summary>
        /// Stores the array reference it is given, not a copy, so the caller that built the array
        /// and this object share the same elements.
        /// </summary>
        internal binder_copyBinderCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// After a successful completion, results = { 42L } reads back as 42. If Error is set, the
        /// throw happens before the unboxing.
        /// </summary>
        public long Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((long)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Plain AsyncCompletedEventArgs, so there is no Result getter to throw on failure. A handler
    /// must test e.Error itself.
    /// </summary>
    public delegate void binder_deleteBinderCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    /// <summary>
    /// No return value. A handler that ignores e.Error treats a failed call exactly like a
    /// successful one.
    /// </summary>
    public delegate void binder_deleteTagCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    /// <summary>
    /// Handler for a call that completes with a FolderCollection.
    /// </summary>
    public delegate void binder_getAllFoldersOfMatchingFamilyCompletedEventHandler(object sender, binder_getAllFoldersOfMatchingFamilyCompletedEventArgs e);

    public partial class binder_getAllFoldersOfMatchingFamilyCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        /// <summary>
        /// The four arguments map one to one onto results, Error, Cancelled and UserState, and none
        /// of them is validated here.
        /// </summary>
        internal binder_getAllFoldersOfMatchingFamilyCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// A null results[0] yields null without an exception, so a successful completion does not
        /// by itself guarantee a non-null collection.
        /// </summary>
        public FolderCollection Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((FolderCollection)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Completion that carries a byte array.
    /// </summary>
    public delegate void binder_getAttachmentAsByteArrayCompletedEventHandler(object sender, binder_getAttachmentAsByteArrayCompletedEventArgs e);

    public partial class binder_getAttachmentAsByteArrayCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal binder_getAttachmentAsByteArrayCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// Returns the byte[] held in results[0] itself, not a copy. Writing into it changes what
        /// later reads of Result return.
        /// </summary>
        public byte[] Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((byte[])(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Completion that carries a Binder.
    /// </summary>
    public delegate void binder_getBinderCompletedEventHandler(object sender, binder_getBinderCompletedEventArgs e);

    public partial class binder_getBinderCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        /// <summary>
        /// The base constructor runs before this body, so Error, Cancelled and UserState are
        /// already set when results is assigned.
        /// </summary>
        internal binder_getBinderCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// Each read of Result repeats both the error check and the cast, and the Binder is not
        /// cached between reads.
        /// </summary>
        public Binder Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((Binder)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Another Binder-returning completion. Its args class matches binder_getBinder member for
    /// member.
    /// </summary>
    public delegate void binder_getBinderByPathNameCompletedEventHandler(object sender, binder_getBinderByPathNameCompletedEventArgs e);

    public partial class binder_getBinderByPathNameCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal binder_getBinderByPathNameCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// If results[0] holds an object of another type, the cast throws InvalidCastException, but
        /// only after the error check has passed.
        /// </summary>
        public Binder Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((Binder)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Completion that carries FileVersions.
    /// </summary>
    public delegate void binder_getFileVersionsCompletedEventHandler(object sender, binder_getFileVersionsCompletedEventArgs e);

    public partial class binder_getFileVersionsCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal binder_getFileVersionsCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// Reads only results[0], and any further elements in the array are ignored.
        /// </summary>
        public FileVersions Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((FileVersions)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Handler for the FolderCollection that binder_getFolders returns.
    /// </summary>
    public delegate void binder_getFoldersCompletedEventHandler(object sender, binder_getFoldersCompletedEventArgs e);

    public partial class binder_getFoldersCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        /// <summary>
        /// userState comes back unchanged as UserState, which lets a handler match this completion
        /// to the call that supplied that object.
        /// </summary>
        internal binder_getFoldersCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// Same order as every Result getter in this file: error check first, then the cast. A
        /// failed call never reaches the cast.
        /// </summary>
        public FolderCollection Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((FolderCollection)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Completion that carries a Subscription.
    /// </summary>
    public delegate void binder_getSubscriptionCompletedEventHandler(object sender, binder_getSubscriptionCompletedEventArgs e);

    public partial class binder_getSubscriptionCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal binder_getSubscriptionCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// Reference-typed result, so null passes through the cast untouched.
        /// </summary>
        public Subscription Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((Subscription)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Completion that carries a Tag array.
    /// </summary>
    public delegate void binder_getTagsCompletedEventHandler(object sender, binder_getTagsCompletedEventArgs e);

    public partial class binder_getTagsCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal binder_getTagsCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// Returns the Tag[] as stored. An empty array and a null array can both come back, and
        /// callers need a separate check for each.
        /// </summary>
        public Tag[] Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((Tag[])(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Completion that carries a TeamMemberCollection.
    /// </summary>
    public delegate void binder_getTeamMembersCompletedEventHandler(object sender, binder_getTeamMembersCompletedEventArgs e);

    public partial class binder_getTeamMembersCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal binder_getTeamMembersCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// A plain cast: nothing here converts the value to this assembly's ITeamMembers.
        /// </summary>
        public TeamMemberCollection Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((TeamMemberCollection)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Completion whose value is a single long.
    /// </summary>
    public delegate void binder_getTopWorkspaceIdCompletedEventHandler(object sender, binder_getTopWorkspaceIdCompletedEventArgs e);

    public partial class binder_getTopWorkspaceIdCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal binder_getTopWorkspaceIdCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// Unboxing again: results[0] must be non-null and a boxed long, otherwise reading Result
        /// throws.
        /// </summary>
        public long Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((long)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Completion that carries a TrashCollection.
    /// </summary>
    public delegate void binder_getTrashEntriesCompletedEventHandler(object sender, binder_getTrashEntriesCompletedEventArgs e);

    public partial class binder_getTrashEntriesCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal binder_getTrashEntriesCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// A cancelled call throws InvalidOperationException here even if results happens to hold a
        /// value.
        /// </summary>
        public TrashCollection Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((TrashCollection)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// No return value, so success is read from Error and Cancelled alone.
    /// </summary>
    public delegate void binder_indexBinderCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    /// <summary>
    /// Completion that carries an array of longs.
    /// </summary>
    public delegate void binder_indexTreeCompletedEventHandler(object sender, binder_indexTreeCompletedEventArgs e);

    public partial class binder_indexTreeCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal binder_indexTreeCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// long[] is a reference type, so the cast only checks the array type and does no unboxing.
        /// A three-element long[] comes back as that same three-element array.
        /// </summary>
        public long[] Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((long[])(this.results[0]));
            }
        }
    }

    /// <summary>
    /// The binder_ handlers from here to binder_setTeamMembers carry no value and share plain
    /// AsyncCompletedEventArgs. Each of them can only report failure, cancellation and user state.
    /// </summary>
    public delegate void binder_modifyBinderCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    public delegate void binder_moveBinderCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    public delegate void binder_preDeleteBinderCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    public delegate void binder_removeFileCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    public delegate void binder_restoreBinderCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    public delegate void binder_setDefinitionsCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    /// <summary>
    /// Even though this delegate has the same signature as its neighbours, C# does not convert one
    /// delegate type into another. A handler of this type can only be attached where this exact
    /// type is expected.
    /// </summary>
    public delegate void binder_setFunctionMembershipCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    public delegate void binder_setFunctionMembershipInheritedCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    public delegate void binder_setOwnerCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    public delegate void binder_setSubscriptionCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    public delegate void binder_setTagCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    /// <summary>
    /// No value is returned, so e.Error must be checked before the change is treated as done.
    /// </summary>
    public delegate void binder_setTeamMembersCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    /// <summary>
    /// Completion that carries a bool array.
    /// </summary>
    public delegate void binder_testAccessCompletedEventHandler(object sender, binder_testAccessCompletedEventArgs e);

    public partial class binder_testAccessCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal binder_testAccessCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// Returns the bool[] as it is held, sharing it with the results array rather than copying
        /// it.
        /// </summary>
        public bool[] Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((bool[])(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Same bool[]-carrying shape as binder_testAccess.
    /// </summary>
    public delegate void binder_testOperationCompletedEventHandler(object sender, binder_testOperationCompletedEventArgs e);

    public partial class binder_testOperationCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        /// <summary>
        /// No argument is checked, and the array is kept exactly as passed, including when it is
        /// null.
        /// </summary>
        internal binder_testOperationCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// The element order and length are whatever results[0] holds. Nothing here sorts the array
        /// or checks how long it is.
        /// </summary>
        public bool[] Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((bool[])(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Void completion. Only Error and Cancelled tell how the upload went.
    /// </summary>
    public delegate void binder_uploadFileCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    /// <summary>
    /// Void completion, like binder_uploadFile. The handler receives no bytes or identifiers back.
    /// </summary>
    public delegate void binder_uploadFileAsByteArrayCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    /// <summary>
    /// Completion that carries a string.
    /// </summary>
    public delegate void definition_getDefinitionAsXMLCompletedEventHandler(object sender, definition_getDefinitionAsXMLCompletedEventArgs e);

    public partial class definition_getDefinitionAsXMLCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal definition_getDefinitionAsXMLCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// Null passes through as null, and no empty string is substituted for it.
        /// </summary>
        public string Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((string)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Completion that carries a DefinitionBrief, the same type that ITeaming.GetDefinitionByName
    /// returns.
    /// </summary>
    public delegate void definition_getDefinitionByNameCompletedEventHandler(object sender, definition_getDefinitionByNameCompletedEventArgs e);

    public partial class definition_getDefinitionByNameCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal definition_getDefinitionByNameCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// Cast only, so a null element gives a null DefinitionBrief and no exception.
        /// </summary>
        public DefinitionBrief Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((DefinitionBrief)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Completion that carries a DefinitionCollection.
    /// </summary>
    public delegate void definition_getDefinitionsCompletedEventHandler(object sender, definition_getDefinitionsCompletedEventArgs e);

    public partial class definition_getDefinitionsCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal definition_getDefinitionsCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// Each read runs RaiseExceptionIfNecessary again, so a failed call throws on every access
        /// to Result, not just the first.
        /// </summary>
        public DefinitionCollection Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((DefinitionCollection)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// DefinitionBrief-returning, with the same shape as definition_getDefinitionByName.
    /// </summary>
    public delegate void definition_getLocalDefinitionByNameCompletedEventHandler(object sender, definition_getLocalDefinitionByNameCompletedEventArgs e);

    public partial class definition_getLocalDefinitionByNameCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal definition_getLocalDefinitionByNameCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// Same error-then-cast path, so a local lookup that failed never hands back a partial
        /// value.
        /// </summary>
        public DefinitionBrief Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((DefinitionBrief)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// DefinitionCollection-returning, with the same shape as definition_getDefinitions.
    /// </summary>
    public delegate void definition_getLocalDefinitionsCompletedEventHandler(object sender, definition_getLocalDefinitionsCompletedEventArgs e);

    public partial class definition_getLocalDefinitionsCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal definition_getLocalDefinitionsCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public DefinitionCollection Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((DefinitionCollection)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Completion whose value is a single long.
    /// </summary>
    public delegate void folder_addEntryCompletedEventHandler(object sender, folder_addEntryCompletedEventArgs e);

    public partial class folder_addEntryCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal folder_addEntryCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// Unboxes a long: results = { 7L } gives 7, while results = { null } throws
        /// NullReferenceException.
        /// </summary>
        public long Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((long)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Long-valued completion, with the same shape as folder_addEntry.
    /// </summary>
    public delegate void folder_addEntryAsMimeCompletedEventHandler(object sender, folder_addEntryAsMimeCompletedEventArgs e);

    public partial class folder_addEntryAsMimeCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        /// <summary>
        /// The array reference is kept as passed. Whatever code fills its elements decides what
        /// Result later reads.
        /// </summary>
        internal folder_addEntryAsMimeCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// Only index 0 is unboxed, so a longer results array still yields its first element.
        /// </summary>
        public long Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((long)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Void completion, with only Error, Cancelled and UserState to inspect.
    /// </summary>
    public delegate void folder_addEntryWorkflowCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    /// <summary>
    /// Long-valued completion.
    /// </summary>
    public delegate void folder_addMicroBlogCompletedEventHandler(object sender, folder_addMicroBlogCompletedEventArgs e);

    public partial class folder_addMicroBlogCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal folder_addMicroBlogCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// Same unboxing rule as the other long results: only a boxed long in results[0] reads back
        /// without an exception.
        /// </summary>
        public long Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((long)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Long-valued completion.
    /// </summary>
    public delegate void folder_addReplyCompletedEventHandler(object sender, folder_addReplyCompletedEventArgs e);

    public partial class folder_addReplyCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal folder_addReplyCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// The value is unboxed on every read, so each access returns a fresh copy of the long.
        /// </summary>
        public long Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((long)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Long-valued completion.
    /// </summary>
    public delegate void folder_copyEntryCompletedEventHandler(object sender, folder_copyEntryCompletedEventArgs e);

    public partial class folder_copyEntryCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal folder_copyEntryCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// Error is checked before cancellation, so when both are set, TargetInvocationException is
        /// what the caller sees.
        /// </summary>
        public long Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((long)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// The folder_ delete handlers that follow carry no value. Each one reports only whether its
    /// call failed or was cancelled.
    /// </summary>
    public delegate void folder_deleteEntryCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    public delegate void folder_deleteEntryTagCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    public delegate void folder_deleteEntryWorkflowCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    /// <summary>
    /// Completion that carries a byte array.
    /// </summary>
    public delegate void folder_getAttachmentAsByteArrayCompletedEventHandler(object sender, folder_getAttachmentAsByteArrayCompletedEventArgs e);

    public partial class folder_getAttachmentAsByteArrayCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal folder_getAttachmentAsByteArrayCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// Returns the stored array itself. A zero-length array is a valid result and is distinct
        /// from null.
        /// </summary>
        public byte[] Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((byte[])(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Completion that carries an array of longs.
    /// </summary>
    public delegate void folder_getCreatedOrUpdatedEntriesCompletedEventHandler(object sender, folder_getCreatedOrUpdatedEntriesCompletedEventArgs e);

    public partial class folder_getCreatedOrUpdatedEntriesCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal folder_getCreatedOrUpdatedEntriesCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// An array cast with no unboxing of its elements: each long stays inside the returned
        /// array.
        /// </summary>
        public long[] Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((long[])(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Long-array completion, with the same shape as folder_getCreatedOrUpdatedEntries.
    /// </summary>
    public delegate void folder_getDeletedEntriesCompletedEventHandler(object sender, folder_getDeletedEntriesCompletedEventArgs e);

    public partial class folder_getDeletedEntriesCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal folder_getDeletedEntriesCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// Shares the array held in results[0], so sorting Result in place also reorders what later
        /// reads return.
        /// </summary>
        public long[] Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((long[])(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Long-array completion, with the same shape as folder_getDeletedEntries.
    /// </summary>
    public delegate void folder_getDeletedEntriesInFoldersCompletedEventHandler(object sender, folder_getDeletedEntriesInFoldersCompletedEventArgs e);

    public partial class folder_getDeletedEntriesInFoldersCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal folder_getDeletedEntriesInFoldersCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public long[] Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((long[])(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Completion that carries a FolderEntryCollection.
    /// </summary>
    public delegate void folder_getEntriesCompletedEventHandler(object sender, folder_getEntriesCompletedEventArgs e);

    public partial class folder_getEntriesCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal folder_getEntriesCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// Reference cast, so a null collection comes back as null once the error check has passed.
        /// </summary>
        public FolderEntryCollection Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((FolderEntryCollection)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Completion that carries a single FolderEntry.
    /// </summary>
    public delegate void folder_getEntryCompletedEventHandler(object sender, folder_getEntryCompletedEventArgs e);

    public partial class folder_getEntryCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal folder_getEntryCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// The same FolderEntry instance is returned on every read, because nothing is copied or
        /// cached.
        /// </summary>
        public FolderEntry Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((FolderEntry)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Completion that carries the entry as raw bytes.
    /// </summary>
    public delegate void folder_getEntryAsMimeCompletedEventHandler(object sender, folder_getEntryAsMimeCompletedEventArgs e);

    public partial class folder_getEntryAsMimeCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal folder_getEntryAsMimeCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// The bytes are returned as held, and nothing here decodes or checks them.
        /// </summary>
        public byte[] Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((byte[])(this.results[0]));
            }
        }
    }

    /// <summary>
    /// FolderEntry-returning, with the same shape as folder_getEntry.
    /// </summary>
    public delegate void folder_getEntryByFileNameCompletedEventHandler(object sender, folder_getEntryByFileNameCompletedEventArgs e);

    public partial class folder_getEntryByFileNameCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal folder_getEntryByFileNameCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public FolderEntry Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((FolderEntry)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Tag-array completion, with the same shape as binder_getTags.
    /// </summary>
    public delegate void folder_getEntryTagsCompletedEventHandler(object sender, folder_getEntryTagsCompletedEventArgs e);

    public partial class folder_getEntryTagsCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal folder_getEntryTagsCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public Tag[] Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((Tag[])(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Completion that carries a byte array.
    /// </summary>
    public delegate void folder_getFileVersionAsByteArrayCompletedEventHandler(object sender, folder_getFileVersionAsByteArrayCompletedEventArgs e);

    public partial class folder_getFileVersionAsByteArrayCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal folder_getFileVersionAsByteArrayCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public byte[] Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((byte[])(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Completion that carries FileVersions.
    /// </summary>
    public delegate void folder_getFileVersionsCompletedEventHandler(object sender, folder_getFileVersionsCompletedEventArgs e);

    public partial class folder_getFileVersionsCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal folder_getFileVersionsCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public FileVersions Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((FileVersions)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// FileVersions completion, with the same shape as folder_getFileVersions.
    /// </summary>
    public delegate void folder_getFileVersionsFromAttachmentCompletedEventHandler(object sender, folder_getFileVersionsFromAttachmentCompletedEventArgs e);

    public partial class folder_getFileVersionsFromAttachmentCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal folder_getFileVersionsFromAttachmentCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public FileVersions Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((FileVersions)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Completion that carries a Subscription, with the same shape as binder_getSubscription.
    /// </summary>
    public delegate void folder_getSubscriptionCompletedEventHandler(object sender, folder_getSubscriptionCompletedEventArgs e);

    public partial class folder_getSubscriptionCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal folder_getSubscriptionCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public Subscription Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((Subscription)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// The folder_ modify, move, reserve, rating and workflow handlers that follow are all void
    /// completions. Their outcome is visible only through Error and Cancelled.
    /// </summary>
    public delegate void folder_modifyEntryCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    public delegate void folder_modifyWorkflowStateCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    public delegate void folder_moveEntryCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    public delegate void folder_preDeleteEntryCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    public delegate void folder_removeAttachmentCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    public delegate void folder_removeFileCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    /// <summary>
    /// Void completion: nothing about the reservation comes back in the args.
    /// </summary>
    public delegate void folder_reserveEntryCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    public delegate void folder_restoreEntryCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    public delegate void folder_setEntryTagCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    public delegate void folder_setRatingCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    public delegate void folder_setSubscriptionCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    /// <summary>
    /// Void completion. A rejected response shows up only as a non-null Error.
    /// </summary>
    public delegate void folder_setWorkflowResponseCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    public delegate void folder_synchronizeMirroredFolderCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    /// <summary>
    /// Completion that carries a bool array.
    /// </summary>
    public delegate void folder_testEntryOperationCompletedEventHandler(object sender, folder_testEntryOperationCompletedEventArgs e);

    public partial class folder_testEntryOperationCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal folder_testEntryOperationCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// Returns the bool[] from results[0] unchanged, and its length is whatever that array
        /// holds.
        /// </summary>
        public bool[] Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((bool[])(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Bool-array completion, with the same shape as folder_testEntryOperation.
    /// </summary>
    public delegate void folder_testFolderOperationCompletedEventHandler(object sender, folder_testFolderOperationCompletedEventArgs e);

    public partial class folder_testFolderOperationCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal folder_testFolderOperationCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// Cancelled calls throw InvalidOperationException here rather than returning an empty
        /// array.
        /// </summary>
        public bool[] Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((bool[])(this.results[0]));
            }
        }
    }

    /// <summary>
    /// The folder_ upload and unreserve handlers that follow are void completions and carry no
    /// value.
    /// </summary>
    public delegate void folder_unreserveEntryCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    public delegate void folder_uploadAttachmentAsByteArrayCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    public delegate void folder_uploadFileCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    public delegate void folder_uploadFileAsByteArrayCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    public delegate void folder_uploadFileStagedCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    /// <summary>
    /// Void completion for the calendar upload.
    /// </summary>
    public delegate void ical_uploadCalendarEntriesWithXMLCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    /// <summary>
    /// Void completion. A handler sees only Error, Cancelled and UserState.
    /// </summary>
    public delegate void ldap_syncAllCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    public delegate void ldap_syncUserCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    /// <summary>
    /// Completion whose value is a single long.
    /// </summary>
    public delegate void license_getExternalUsersCompletedEventHandler(object sender, license_getExternalUsersCompletedEventArgs e);

    public partial class license_getExternalUsersCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal license_getExternalUsersCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// Unboxed from results[0], so a null element throws NullReferenceException instead of
        /// reading as 0.
        /// </summary>
        public long Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((long)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Long-valued completion, with the same shape as license_getExternalUsers.
    /// </summary>
    public delegate void license_getRegisteredUsersCompletedEventHandler(object sender, license_getRegisteredUsersCompletedEventArgs e);

    public partial class license_getRegisteredUsersCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal license_getRegisteredUsersCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public long Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((long)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Void completion for the license update.
    /// </summary>
    public delegate void license_updateLicenseCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    /// <summary>
    /// Long-valued completion that opens the migration_ group.
    /// </summary>
    public delegate void migration_addBinderCompletedEventHandler(object sender, migration_addBinderCompletedEventArgs e);

    public partial class migration_addBinderCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal migration_addBinderCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// Same long-unboxing path as binder_addBinder: the error check comes first, then
        /// (long)results[0].
        /// </summary>
        public long Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((long)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Long-valued completion.
    /// </summary>
    public delegate void migration_addBinderWithXMLCompletedEventHandler(object sender, migration_addBinderWithXMLCompletedEventArgs e);

    public partial class migration_addBinderWithXMLCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal migration_addBinderWithXMLCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// A boxed value of any other numeric type in results[0] throws InvalidCastException.
        /// </summary>
        public long Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((long)(this.results[0]));
            }
        }
    }

    public delegate void migration_addEntryWorkflowCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    /// <summary>
    /// Long-valued completion.
    /// </summary>
    public delegate void migration_addFolderEntryCompletedEventHandler(object sender, migration_addFolderEntryCompletedEventArgs e);

    public partial class migration_addFolderEntryCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal migration_addFolderEntryCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public long Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((long)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Long-valued completion.
    /// </summary>
    public delegate void migration_addFolderEntryWithXMLCompletedEventHandler(object sender, migration_addFolderEntryWithXMLCompletedEventArgs e);

    public partial class migration_addFolderEntryWithXMLCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal migration_addFolderEntryWithXMLCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public long Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((long)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Long-valued completion.
    /// </summary>
    public delegate void migration_addReplyCompletedEventHandler(object sender, migration_addReplyCompletedEventArgs e);

    public partial class migration_addReplyCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal migration_addReplyCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public long Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((long)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Long-valued completion, the last of the migration_ ones.
    /// </summary>
    public delegate void migration_addReplyWithXMLCompletedEventHandler(object sender, migration_addReplyWithXMLCompletedEventArgs e);

    public partial class migration_addReplyWithXMLCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal migration_addReplyWithXMLCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public long Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((long)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Void completion.
    /// </summary>
    public delegate void migration_uploadFolderFileCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    /// <summary>
    /// Void completion, like migration_uploadFolderFile.
    /// </summary>
    public delegate void migration_uploadFolderFileStagedCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    /// <summary>
    /// Long-valued completion that opens the profile_ group.
    /// </summary>
    public delegate void profile_addGroupCompletedEventHandler(object sender, profile_addGroupCompletedEventArgs e);

    public partial class profile_addGroupCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal profile_addGroupCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// Unboxes the single long held in results[0].
        /// </summary>
        public long Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((long)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Void completion.
    /// </summary>
    public delegate void profile_addGroupMemberCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    /// <summary>
    /// Long-valued completion.
    /// </summary>
    public delegate void profile_addUserCompletedEventHandler(object sender, profile_addUserCompletedEventArgs e);

    public partial class profile_addUserCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal profile_addUserCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public long Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((long)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Long-valued completion.
    /// </summary>
    public delegate void profile_addUserWorkspaceCompletedEventHandler(object sender, profile_addUserWorkspaceCompletedEventArgs e);

    public partial class profile_addUserWorkspaceCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal profile_addUserWorkspaceCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public long Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((long)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Void completion. A failed password change shows up only as a non-null Error.
    /// </summary>
    public delegate void profile_changePasswordCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    /// <summary>
    /// Void completion.
    /// </summary>
    public delegate void profile_deletePrincipalCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    /// <summary>
    /// Completion that carries a byte array.
    /// </summary>
    public delegate void profile_getAttachmentAsByteArrayCompletedEventHandler(object sender, profile_getAttachmentAsByteArrayCompletedEventArgs e);

    public partial class profile_getAttachmentAsByteArrayCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal profile_getAttachmentAsByteArrayCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public byte[] Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((byte[])(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Completion that carries an array of BinderBrief.
    /// </summary>
    public delegate void profile_getFavoritesCompletedEventHandler(object sender, profile_getFavoritesCompletedEventArgs e);

    public partial class profile_getFavoritesCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal profile_getFavoritesCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// Returns the BinderBrief[] stored in results[0], shared rather than copied.
        /// </summary>
        public BinderBrief[] Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((BinderBrief[])(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Completion that carries FileVersions.
    /// </summary>
    public delegate void profile_getFileVersionsCompletedEventHandler(object sender, profile_getFileVersionsCompletedEventArgs e);

    public partial class profile_getFileVersionsCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal profile_getFileVersionsCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public FileVersions Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((FileVersions)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Completion that carries a Group.
    /// </summary>
    public delegate void profile_getGroupCompletedEventHandler(object sender, profile_getGroupCompletedEventArgs e);

    public partial class profile_getGroupCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal profile_getGroupCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public Group Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((Group)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Group-returning, with the same shape as profile_getGroup.
    /// </summary>
    public delegate void profile_getGroupByNameCompletedEventHandler(object sender, profile_getGroupByNameCompletedEventArgs e);

    public partial class profile_getGroupByNameCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal profile_getGroupByNameCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public Group Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((Group)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Completion that carries a PrincipalCollection.
    /// </summary>
    public delegate void profile_getGroupMembersCompletedEventHandler(object sender, profile_getGroupMembersCompletedEventArgs e);

    public partial class profile_getGroupMembersCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal profile_getGroupMembersCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public PrincipalCollection Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((PrincipalCollection)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// PrincipalCollection-returning, with the same shape as profile_getGroupMembers.
    /// </summary>
    public delegate void profile_getPrincipalsCompletedEventHandler(object sender, profile_getPrincipalsCompletedEventArgs e);

    public partial class profile_getPrincipalsCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal profile_getPrincipalsCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public PrincipalCollection Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((PrincipalCollection)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Completion that carries a User.
    /// </summary>
    public delegate void profile_getUserCompletedEventHandler(object sender, profile_getUserCompletedEventArgs e);

    public partial class profile_getUserCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal profile_getUserCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// The cast does not map the value to this assembly's IUser. Callers get the
        /// TeamingServiceV1 User type itself.
        /// </summary>
        public User Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((User)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// User-returning, with the same shape as profile_getUser.
    /// </summary>
    public delegate void profile_getUserByNameCompletedEventHandler(object sender, profile_getUserByNameCompletedEventArgs e);

    public partial class profile_getUserByNameCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal profile_getUserByNameCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public User Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((User)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Completion that carries a UserCollection.
    /// </summary>
    public delegate void profile_getUsersCompletedEventHandler(object sender, profile_getUsersCompletedEventArgs e);

    public partial class profile_getUsersCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal profile_getUsersCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public UserCollection Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((UserCollection)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Completion that carries an array of User, unlike profile_getUsers, which carries a
    /// collection object.
    /// </summary>
    public delegate void profile_getUsersByEmailCompletedEventHandler(object sender, profile_getUsersByEmailCompletedEventArgs e);

    public partial class profile_getUsersByEmailCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal profile_getUsersByEmailCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// An empty array and null are both returned as held, and nothing here turns one into the
        /// other.
        /// </summary>
        public User[] Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((User[])(this.results[0]));
            }
        }
    }

    /// <summary>
    /// The profile_ modify, remove and upload handlers that follow are void completions.
    /// </summary>
    public delegate void profile_modifyGroupCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    public delegate void profile_modifyUserCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    public delegate void profile_removeFileCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    public delegate void profile_removeGroupMemberCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    public delegate void profile_uploadFileCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    public delegate void profile_uploadFileAsByteArrayCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    /// <summary>
    /// Completion that carries a FolderEntryCollection, with the same shape as folder_getEntries.
    /// </summary>
    public delegate void search_getFolderEntriesCompletedEventHandler(object sender, search_getFolderEntriesCompletedEventArgs e);

    public partial class search_getFolderEntriesCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal search_getFolderEntriesCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public FolderEntryCollection Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((FolderEntryCollection)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Completion whose value is a plain string.
    /// </summary>
    public delegate void search_getHotContentCompletedEventHandler(object sender, search_getHotContentCompletedEventArgs e);

    public partial class search_getHotContentCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal search_getHotContentCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// The string is returned unparsed, so any structure inside it is left for the handler to
        /// read.
        /// </summary>
        public string Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((string)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Completion that carries a TeamCollection.
    /// </summary>
    public delegate void search_getTeamsCompletedEventHandler(object sender, search_getTeamsCompletedEventArgs e);

    public partial class search_getTeamsCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal search_getTeamsCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public TeamCollection Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((TeamCollection)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// TeamCollection-returning, with the same shape as search_getTeams.
    /// </summary>
    public delegate void search_getUserTeamsCompletedEventHandler(object sender, search_getUserTeamsCompletedEventArgs e);

    public partial class search_getUserTeamsCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal search_getUserTeamsCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public TeamCollection Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((TeamCollection)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Completion that carries the workspace tree as a string.
    /// </summary>
    public delegate void search_getWorkspaceTreeAsXMLCompletedEventHandler(object sender, search_getWorkspaceTreeAsXMLCompletedEventArgs e);

    public partial class search_getWorkspaceTreeAsXMLCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal search_getWorkspaceTreeAsXMLCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public string Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((string)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// The search completion carries a string, not a structured result. ITeaming.Search returns
    /// ISearchResults instead.
    /// </summary>
    public delegate void search_searchCompletedEventHandler(object sender, search_searchCompletedEventArgs e);

    public partial class search_searchCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal search_searchCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// Same reference cast as the other string results, so a null string passes through once
        /// the error check succeeds.
        /// </summary>
        public string Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((string)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Long-valued completion.
    /// </summary>
    public delegate void template_addBinderCompletedEventHandler(object sender, template_addBinderCompletedEventArgs e);

    public partial class template_addBinderCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal template_addBinderCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public long Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((long)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Completion that carries a TemplateCollection.
    /// </summary>
    public delegate void template_getTemplatesCompletedEventHandler(object sender, template_getTemplatesCompletedEventArgs e);

    public partial class template_getTemplatesCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal template_getTemplatesCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// Reference cast with no copy: the collection returned is the one held in results[0].
        /// </summary>
        public TemplateCollection Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((TemplateCollection)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Long-valued completion.
    /// </summary>
    public delegate void zone_addZoneCompletedEventHandler(object sender, zone_addZoneCompletedEventArgs e);

    public partial class zone_addZoneCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal zone_addZoneCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <summary>
        /// Unboxes a long, so results[0] must be a non-null boxed long.
        /// </summary>
        public long Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((long)(this.results[0]));
            }
        }
    }

    /// <summary>
    /// Void completion.
    /// </summary>
    public delegate void zone_deleteZoneCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

    /// <summary>
    /// Void completion, the last handler declared here. It reports only Error, Cancelled and
    /// UserState.
    /// </summary>
    public delegate void zone_modifyZoneCompletedEventHandler(object sender, System.ComponentModel.AsyncCompletedEventArgs e);

}
