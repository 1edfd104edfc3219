// Stand-in for the Teaming web service: SOAP 1.1 RPC/encoded at /ssf/ws/TeamingServiceV1, with only
// the operations DordeTo calls, answering from binders, entries, users and teams it keeps in memory.
using System.Text;
using System.Text.Json;
using System.Xml.Linq;

class SoapFault : Exception
{
    public SoapFault(string message) : base(message) { }
}

// A value of a SOAP type: its type name and its fields in order.
record Rec(string Type, params (string Name, object Value)[] Fields);
record Arr(string ItemType, IEnumerable<object> Items);

class TeamingServer
{
    static readonly XNamespace Env = "http://schemas.xmlsoap.org/soap/envelope/";
    static readonly XNamespace Enc = "http://schemas.xmlsoap.org/soap/encoding/";
    static readonly XNamespace Xsi = "http://www.w3.org/2001/XMLSchema-instance";
    static readonly XNamespace Xsd = "http://www.w3.org/2001/XMLSchema";
    static readonly XNamespace V1 = "http://ws.remoting.teaming.kablink.org/v1";
    static readonly XNamespace Wsse = "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-secext-1.0.xsd";

    class Binder { public long Id, ParentId; public string Type, Title; }
    class FileItem { public string Id, Name; public byte[] Content; public DateTime Created, Modified; public string Creator; }
    class Entry { public long Id, BinderId; public string Title, Description, DefinitionId, Creator; public DateTime Created, Modified; public List<FileItem> Files = new(); }
    class User { public long Id, WorkspaceId; public string Name, Password, FirstName, LastName, Email, Phone; }

    readonly object m_Lock = new();
    readonly int m_PageSize;
    readonly long m_TopWorkspaceId;
    readonly List<Binder> m_Binders = new();
    readonly List<Entry> m_Entries = new();
    readonly List<User> m_Users = new();
    readonly Dictionary<long, List<long>> m_Teams = new();
    readonly Dictionary<string, List<(long BinderId, string Title)>> m_Favorites = new();
    readonly List<(long Id, string Name)> m_Templates = new();
    readonly List<(string Id, string Name)> m_Definitions = new();
    long m_NextId = 1000;
    int m_NextFile = 1;

    public TeamingServer(JsonElement data, int pageSize)
    {
        m_PageSize = pageSize;
        m_TopWorkspaceId = data.GetProperty("topWorkspaceId").GetInt64();
        foreach (JsonElement b in data.GetProperty("binders").EnumerateArray())
        {
            m_Binders.Add(new Binder { Id = b.GetProperty("id").GetInt64(), ParentId = b.GetProperty("parentId").GetInt64(), Type = b.GetProperty("type").GetString(), Title = b.GetProperty("title").GetString() });
        }
        foreach (JsonElement u in data.GetProperty("users").EnumerateArray())
        {
            m_Users.Add(new User
            {
                Id = u.GetProperty("id").GetInt64(), Name = u.GetProperty("name").GetString(), Password = u.GetProperty("password").GetString(),
                FirstName = u.GetProperty("firstName").GetString(), LastName = u.GetProperty("lastName").GetString(),
                Email = u.GetProperty("email").GetString(), Phone = u.GetProperty("phone").GetString(), WorkspaceId = u.GetProperty("workspaceId").GetInt64()
            });
        }
        foreach (JsonElement e in data.GetProperty("entries").EnumerateArray())
        {
            DateTime created = e.GetProperty("created").GetDateTime().ToUniversalTime();
            Entry entry = new() { Id = e.GetProperty("id").GetInt64(), BinderId = e.GetProperty("binderId").GetInt64(), Title = e.GetProperty("title").GetString(), Description = e.GetProperty("description").GetString(), Creator = e.GetProperty("creator").GetString(), Created = created, Modified = created };
            foreach (JsonElement f in e.GetProperty("files").EnumerateArray())
            {
                AddFile(entry, f.GetProperty("name").GetString(), Encoding.UTF8.GetBytes(f.GetProperty("content").GetString()), entry.Creator, created);
            }
            m_Entries.Add(entry);
        }
        foreach (JsonElement t in data.GetProperty("teams").EnumerateArray())
        {
            m_Teams[t.GetProperty("binderId").GetInt64()] = t.GetProperty("members").EnumerateArray().Select(m => m.GetInt64()).ToList();
        }
        foreach (JsonProperty f in data.GetProperty("favorites").EnumerateObject())
        {
            m_Favorites[f.Name] = f.Value.EnumerateArray().Select(b => (b.GetProperty("binderId").GetInt64(), b.GetProperty("title").GetString())).ToList();
        }
        foreach (JsonElement t in data.GetProperty("templates").EnumerateArray())
        {
            m_Templates.Add((t.GetProperty("id").GetInt64(), t.GetProperty("name").GetString()));
        }
        foreach (JsonElement d in data.GetProperty("definitions").EnumerateArray())
        {
            m_Definitions.Add((d.GetProperty("id").GetString(), d.GetProperty("name").GetString()));
        }
    }

    public async Task Handle(HttpContext context)
    {
        XDocument request = XDocument.Parse(await new StreamReader(context.Request.Body).ReadToEndAsync());
        XElement body = request.Root.Element(Env + "Body");
        XElement call = body.Elements().First();
        string op = call.Name.LocalName;
        XElement answer;
        try
        {
            User user = Authenticate(request.Root.Element(Env + "Header"));
            object result;
            lock (m_Lock)
            {
                result = Call(op, new Args(call, body), user, context.Request);
            }
            XElement response = new(V1 + (op + "Response"), new XAttribute(Env + "encodingStyle", Enc.NamespaceName));
            if (result != Void)
            {
                response.Add(Value(op + "Return", result));
            }
            answer = response;
        }
        catch (SoapFault fault)
        {
            context.Response.StatusCode = 500;
            answer = new XElement(Env + "Fault", new XElement("faultcode", "soapenv:Server.generalException"), new XElement("faultstring", fault.Message));
        }
        XDocument envelope = new(new XElement(Env + "Envelope",
            new XAttribute(XNamespace.Xmlns + "soapenv", Env), new XAttribute(XNamespace.Xmlns + "soapenc", Enc),
            new XAttribute(XNamespace.Xmlns + "xsi", Xsi), new XAttribute(XNamespace.Xmlns + "xsd", Xsd), new XAttribute(XNamespace.Xmlns + "ns1", V1),
            new XElement(Env + "Body", answer)));
        context.Response.ContentType = "text/xml; charset=utf-8";
        await context.Response.WriteAsync(envelope.ToString(SaveOptions.DisableFormatting));
    }

    public bool KnownUser(string name, string password) => FindUser(name, password) != null;

    User FindUser(string name, string password) => m_Users.FirstOrDefault(u => u.Name == name && u.Password == password);

    // The site's portal sign-in form: a known user gets the site's session cookie, anyone else the form again.
    public async Task PortalLogin(HttpContext context)
    {
        IFormCollection form = await context.Request.ReadFormAsync();
        if (KnownUser(form["j_username"], form["j_password"]))
        {
            context.Response.Cookies.Append("JSESSIONID", Guid.NewGuid().ToString("N"), new CookieOptions { Path = "/ssf" });
        }
        await context.Response.WriteAsync("<html><body>portal</body></html>");
    }

    User Authenticate(XElement header)
    {
        // Only the UsernameToken's Username and Password text are read and compared with the
        // stored plain password. The nonce, created time and password type that the WS-Security
        // UsernameToken profile allows are ignored here, so a digest password never matches.
        XElement token = header?.Element(Wsse + "Security")?.Element(Wsse + "UsernameToken");
        string name = token?.Element(Wsse + "Username")?.Value;
        string password = token?.Element(Wsse + "Password")?.Value;
        User user = FindUser(name, password);
        if (user == null)
        {
            throw new SoapFault("WSDoAllReceiver: security processing failed; nested exception is: org.apache.ws.security.WSSecurityException: The security token could not be authenticated or authorized");
        }
        return user;
    }

    // The parameters of a call, by name, following href to their multiRef elements.
    class Args
    {
        readonly XElement m_Call, m_Body;
        public Args(XElement call, XElement body) { m_Call = call; m_Body = body; }
        public XElement this[string name] => Resolve(m_Call.Element(name));
        public XElement Resolve(XElement e)
        {
            string href = e?.Attribute("href")?.Value;
            return href == null ? e : m_Body.Descendants().First(d => (string)d.Attribute("id") == href.TrimStart('#'));
        }
        public string Str(string name) => this[name]?.Value;
        public long Long(string name) => long.Parse(this[name].Value);
        public int Int(string name) => int.Parse(this[name].Value);
        public bool Bool(string name) => bool.Parse(this[name].Value);
        public byte[] Bytes(string name) => Convert.FromBase64String(this[name].Value);
    }

    static readonly object Void = new();

    object Call(string op, Args a, User user, HttpRequest http)
    {
        switch (op)
        {
            case "search_getWorkspaceTreeAsXML":
                return TreeXml(FindBinder(a.Long("binderId")), a.Int("levels"), http);
            case "binder_getTopWorkspaceId":
                return m_TopWorkspaceId;
            case "template_getTemplates":
                return new Rec("TemplateCollection", ("templates", new Arr("TemplateBrief", m_Templates.Select(t => (object)new Rec("TemplateBrief", ("id", t.Id), ("name", t.Name))))));
            case "template_addBinder":
                return AddBinder(a.Long("parentBinderId"), a.Long("binderConfigId"), a.Str("title"));
            case "folder_addEntry":
                return AddEntry(a["entry"], a, user);
            case "folder_addEntryAsMime":
                return AddMimeEntry(FindBinder(a.Long("binderId")), a.Bytes("mimeData"), user);
            case "folder_uploadFileAsByteArray":
                AddFile(FindEntry(a.Long("entryId")), a.Str("fileName"), a.Bytes("fileContent"), user.Name, DateTime.UtcNow);
                return Void;
            case "folder_deleteEntry":
                m_Entries.Remove(FindEntry(a.Long("entryId")));
                return Void;
            case "folder_getEntry":
                return EntryRec(FindEntry(a.Long("entryId")));
            case "folder_getEntryByFileName":
                long binderId = FindBinder(a.Long("binderId")).Id;
                string fileName = a.Str("fileName");
                Entry named = m_Entries.FirstOrDefault(e => e.BinderId == binderId && e.Files.Any(f => f.Name == fileName));
                return named == null ? throw new SoapFault("NoFileByTheNameException: " + fileName) : EntryRec(named);
            case "folder_getEntries":
                long folderId = FindBinder(a.Long("binderId")).Id;
                return new Rec("FolderEntryCollection", ("entries", new Arr("FolderEntryBrief",
                    Page(m_Entries.Where(e => e.BinderId == folderId), a.Int("firstRecord"), a.Int("maxRecords")).Select(e => (object)new Rec("FolderEntryBrief", ("id", e.Id), ("title", e.Title))))));
            case "folder_getEntryAsMime":
                return Mime(FindEntry(a.Long("entryId")), a.Bool("includeAttachments"));
            case "folder_getAttachmentAsByteArray":
                string attachmentId = a.Str("attachmentId");
                return FindEntry(a.Long("entryId")).Files.FirstOrDefault(f => f.Id == attachmentId)?.Content ?? throw new SoapFault("NoFileByTheIdException: " + attachmentId);
            case "search_search":
                return Search(a.Str("query"), a.Int("offset"), a.Int("maxResults"), http);
            case "profile_getUsers":
                return new Rec("UserCollection", ("users", new Arr("UserBrief", Page(m_Users, a.Int("firstRecord"), a.Int("maxRecords")).Select(u => (object)UserBrief(u, http)))));
            case "profile_getUser":
                long userId = a.Long("userId");
                return UserRec(m_Users.FirstOrDefault(u => u.Id == userId) ?? throw new SoapFault("NoUserByTheIdException: " + userId));
            case "profile_getUserByName":
                string userName = a.Str("userName");
                return UserRec(m_Users.FirstOrDefault(u => u.Name == userName) ?? throw new SoapFault("NoUserByTheNameException: " + userName));
            case "binder_getTeamMembers":
                Binder team = FindBinder(a.Long("binderId"));
                return new Rec("TeamMemberCollection", ("inherited", false), ("principals", new Arr("PrincipalBrief",
                    Page(m_Users.Where(u => m_Teams.GetValueOrDefault(team.Id, new List<long>()).Contains(u.Id)), a.Int("firstRecord"), a.Int("maxRecords")).Select(u => (object)UserBrief(u, http)))));
            case "search_getTeams":
                return new Rec("TeamCollection", ("teams", new Arr("TeamBrief",
                    m_Teams.Where(t => t.Value.Contains(user.Id)).Select(t => (object)new Rec("TeamBrief", ("id", t.Key), ("title", FindBinder(t.Key).Title))))));
            case "profile_getFavorites":
                return new Arr("BinderBrief", m_Favorites.GetValueOrDefault(user.Name, new()).Select(f => (object)new Rec("BinderBrief", ("id", f.BinderId), ("title", f.Title))));
            case "definition_getDefinitionByName":
                string definition = a.Str("name");
                return m_Definitions.Where(d => d.Name == definition).Select(d => new Rec("DefinitionBrief", ("id", d.Id), ("name", d.Name))).FirstOrDefault()
                    ?? throw new SoapFault("NoDefinitionByTheNameException: " + definition);
        }
        throw new SoapFault("No such operation: " + op);
    }

    static IEnumerable<T> Page<T>(IEnumerable<T> items, int first, int max) => max < 0 ? items.Skip(first) : items.Skip(first).Take(max);

    Binder FindBinder(long id) => m_Binders.FirstOrDefault(b => b.Id == id) ?? throw new SoapFault("org.kablink.teaming.domain.NoBinderByTheIdException: Binder with id " + id + " does not exist");

    Entry FindEntry(long id) => m_Entries.FirstOrDefault(e => e.Id == id) ?? throw new SoapFault("org.kablink.teaming.domain.NoFolderEntryByTheIdException: Entry with id " + id + " does not exist");

    static string Site(HttpRequest http) => "http://" + http.Host;

    string TreeXml(Binder top, int levels, HttpRequest http)
    {
        XElement root = new("root", TreeNode(top, levels, http));
        return root.ToString(SaveOptions.DisableFormatting);
    }

    XElement TreeNode(Binder binder, int levels, HttpRequest http)
    {
        XElement node = new("child", new XAttribute("id", binder.Id), new XAttribute("title", binder.Title), new XAttribute("type", binder.Type));
        if (binder.Type == "folder")
        {
            node.Add(new XAttribute("rss", Site(http) + "/ssf/rss/list?bf=" + binder.Id), new XAttribute("ical", Site(http) + "/ssf/ical/basic.ics?bf=" + binder.Id));
        }
        if (levels != 0)
        {
            List<Binder> children = m_Binders.Where(b => b.ParentId == binder.Id).OrderBy(b => b.Title).ToList();
            if (children.Count > m_PageSize)
            {
                for (int page = 0; page * m_PageSize < children.Count; page++)
                {
                    List<Binder> part = children.Skip(page * m_PageSize).Take(m_PageSize).ToList();
                    node.Add(new XElement("child", new XAttribute("id", binder.Id), new XAttribute("type", "range"), new XAttribute("page", page),
                        new XAttribute("title", part.First().Title + " - " + part.Last().Title)));
                }
            }
            else
            {
                node.Add(children.Select(c => TreeNode(c, levels - 1, http)));
            }
        }
        return node;
    }

    long AddBinder(long parentId, long templateId, string title)
    {
        Binder parent = FindBinder(parentId);
        if (!m_Templates.Any(t => t.Id == templateId))
        {
            throw new SoapFault("NoBinderByTheIdException: template " + templateId + " does not exist");
        }
        Binder binder = new() { Id = ++m_NextId, ParentId = parent.Id, Type = "folder", Title = title };
        m_Binders.Add(binder);
        return binder.Id;
    }

    long AddEntry(XElement e, Args a, User user)
    {
        Binder folder = FindBinder(long.Parse(e.Element("parentBinderId").Value));
        DateTime now = DateTime.UtcNow;
        Entry entry = new()
        {
            Id = ++m_NextId, BinderId = folder.Id, Title = e.Element("title")?.Value, Description = a.Resolve(e.Element("description"))?.Element("text")?.Value ?? "",
            DefinitionId = e.Element("definitionId")?.Value, Creator = user.Name, Created = now, Modified = now
        };
        m_Entries.Add(entry);
        return entry.Id;
    }

    void AddFile(Entry entry, string name, byte[] content, string creator, DateTime when)
    {
        entry.Files.RemoveAll(f => f.Name == name);
        entry.Files.Add(new FileItem { Id = "f" + m_NextFile++, Name = name, Content = content, Creator = creator, Created = when, Modified = when });
        entry.Modified = when;
    }

    // A MIME message: its Subject is the title, its first text part the description and every
    // part with a file name an attached file.
    long AddMimeEntry(Binder folder, byte[] mime, User user)
    {
        DateTime now = DateTime.UtcNow;
        Entry entry = new() { Id = ++m_NextId, BinderId = folder.Id, Creator = user.Name, Created = now, Modified = now, Description = "" };
        (Dictionary<string, string> headers, string body) = MimePart(Encoding.UTF8.GetString(mime));
        entry.Title = headers.GetValueOrDefault("subject", "");
        string boundary = Parameter(headers.GetValueOrDefault("content-type", ""), "boundary");
        IEnumerable<string> parts = boundary == null ? new[] { Encoding.UTF8.GetString(mime) }
            : body.Split("--" + boundary).Skip(1).TakeWhile(p => !p.StartsWith("--"));
        foreach (string part in parts)
        {
            (Dictionary<string, string> partHeaders, string content) = MimePart(part.TrimStart('\r', '\n'));
            string fileName = Parameter(partHeaders.GetValueOrDefault("content-disposition", ""), "filename");
            // Only base64 is decoded as a transfer encoding here. A quoted-printable part, which
            // MIME (RFC 2045) also allows, is kept as its encoded text.
            byte[] bytes = partHeaders.GetValueOrDefault("content-transfer-encoding", "") == "base64" ? Convert.FromBase64String(content) : Encoding.UTF8.GetBytes(content.TrimEnd('\r', '\n'));
            if (fileName != null)
            {
                AddFile(entry, fileName, bytes, user.Name, now);
            }
            else if (entry.Description == "")
            {
                entry.Description = Encoding.UTF8.GetString(bytes);
            }
        }
        m_Entries.Add(entry);
        return entry.Id;
    }

    static (Dictionary<string, string>, string) MimePart(string text)
    {
        string normal = text.Replace("\r\n", "\n");
        int split = normal.IndexOf("\n\n");
        Dictionary<string, string> headers = new();
        // Each header line is read on its own, so a header folded over several lines, as RFC 5322
        // allows, is not joined. Its continuation is dropped, or, if it holds a colon, read as a
        // header of its own.
        foreach (string line in (split < 0 ? normal : normal.Substring(0, split)).Split('\n'))
        {
            int colon = line.IndexOf(':');
            if (colon > 0)
            {
                headers[line.Substring(0, colon).Trim().ToLowerInvariant()] = line.Substring(colon + 1).Trim();
            }
        }
        return (headers, split < 0 ? "" : normal.Substring(split + 2));
    }

    static string Parameter(string header, string name)
    {
        // Parameters are split on every semicolon and on the first equals sign, with quotes
        // trimmed only from the ends. A quoted value that itself holds a semicolon, as RFC 2045
        // permits, comes back cut short.
        foreach (string part in header.Split(';').Skip(1))
        {
            string[] pair = part.Split('=', 2);
            if (pair.Length == 2 && pair[0].Trim().Equals(name, StringComparison.OrdinalIgnoreCase))
            {
                return pair[1].Trim().Trim('"');
            }
        }
        return null;
    }

    byte[] Mime(Entry entry, bool includeAttachments)
    {
        string boundary = "----=_Part_" + entry.Id;
        StringBuilder mime = new();
        mime.Append("Subject: " + entry.Title + "\r\nMIME-Version: 1.0\r\nContent-Type: multipart/mixed; boundary=\"" + boundary + "\"\r\n\r\n");
        mime.Append("--" + boundary + "\r\nContent-Type: text/plain; charset=utf-8\r\n\r\n" + entry.Description + "\r\n");
        if (includeAttachments)
        {
            foreach (FileItem file in entry.Files)
            {
                mime.Append("--" + boundary + "\r\nContent-Type: application/octet-stream\r\nContent-Transfer-Encoding: base64\r\n");
                mime.Append("Content-Disposition: attachment; filename=\"" + file.Name + "\"\r\n\r\n" + Convert.ToBase64String(file.Content) + "\r\n");
            }
        }
        mime.Append("--" + boundary + "--\r\n");
        return Encoding.UTF8.GetBytes(mime.ToString());
    }

    Rec EntryRec(Entry entry) => new("FolderEntry", ("id", entry.Id), ("parentBinderId", entry.BinderId), ("definitionId", entry.DefinitionId), ("title", entry.Title),
        ("description", new Rec("Description", ("format", 1), ("text", entry.Description))),
        ("attachmentsField", new Rec("AttachmentsField", ("attachments", new Arr("Attachment", entry.Files.Select(f => (object)new Rec("Attachment",
            ("id", f.Id), ("fileName", f.Name), ("href", "/ssf/s/readFile/folderEntry/" + entry.Id + "/" + f.Id + "/" + f.Name), ("length", (long)f.Content.Length),
            ("creation", new Rec("Timestamp", ("date", f.Created), ("principal", f.Creator))),
            ("modification", new Rec("Timestamp", ("date", f.Modified), ("principal", f.Creator))))))))));

    Rec UserRec(User u) => new("User", ("id", u.Id), ("name", u.Name), ("firstName", u.FirstName), ("middleName", null), ("lastName", u.LastName),
        ("phone", u.Phone), ("emailAddress", u.Email), ("workspaceId", u.WorkspaceId));

    Rec UserBrief(User u, HttpRequest http) => new("UserBrief", ("id", u.Id), ("binderId", u.WorkspaceId), ("definitionId", null), ("title", u.FirstName + " " + u.LastName),
        ("emailAddress", u.Email), ("disabled", false), ("reserved", false), ("permaLink", Site(http) + "/ssf/a/c/p_name/ss_forum/p_action/1/action/view_permalink/entityType/user/entryId/" + u.Id));

    string Search(string query, int offset, int max, HttpRequest http)
    {
        string[] words = query.Split(new[] { ' ', '\t', '\n' }, StringSplitOptions.RemoveEmptyEntries);
        bool Matches(string text) => text != null && words.Any(w => text.Contains(w, StringComparison.OrdinalIgnoreCase));
        List<XElement> found = new();
        foreach (Entry entry in m_Entries)
        {
            XAttribute[] common =
            {
                new("id", entry.Id), new("binderId", entry.BinderId), new("definitionId", entry.DefinitionId ?? ""), new("title", entry.Title ?? ""),
                new("creationDate", entry.Created.ToString("o")), new("creatorName", entry.Creator), new("creatorTitle", entry.Creator),
                new("modificationDate", entry.Modified.ToString("o")), new("modificationName", entry.Creator), new("modificationTitle", entry.Creator)
            };
            if (Matches(entry.Title))
            {
                found.Add(new XElement("entry", common, new XAttribute("docNumber", entry.Id), new XAttribute("docLevel", 1), new XAttribute("href", Site(http) + "/ssf/a/entry/" + entry.Id)));
            }
            foreach (FileItem file in entry.Files.Where(f => Matches(f.Name)))
            {
                found.Add(new XElement("file", common, new XAttribute("fileID", file.Id), new XAttribute("fileName", file.Name)));
            }
        }
        return new XElement("searchResults", new XAttribute("total", found.Count), new XAttribute("first", offset), Page(found, offset, max)).ToString(SaveOptions.DisableFormatting);
    }

    static XElement Value(XName name, object value)
    {
        XElement e = new(name);
        switch (value)
        {
            case null:
                e.Add(new XAttribute(Xsi + "nil", true));
                break;
            case Rec rec:
                e.Add(new XAttribute(Xsi + "type", "ns1:" + rec.Type), rec.Fields.Select(f => Value(f.Name, f.Value)));
                break;
            case Arr arr:
                List<object> items = arr.Items.ToList();
                e.Add(new XAttribute(Xsi + "type", "soapenc:Array"), new XAttribute(Enc + "arrayType", "ns1:" + arr.ItemType + "[" + items.Count + "]"),
                    items.Select(i => Value("item", i)));
                break;
            case byte[] bytes:
                e.Add(new XAttribute(Xsi + "type", "xsd:base64Binary"), Convert.ToBase64String(bytes));
                break;
            case DateTime date:
                e.Add(new XAttribute(Xsi + "type", "xsd:dateTime"), date.ToUniversalTime().ToString("yyyy-MM-dd'T'HH:mm:ss.fff'Z'"));
                break;
            case bool flag:
                e.Add(new XAttribute(Xsi + "type", "xsd:boolean"), flag ? "true" : "false");
                break;
            case long number:
                e.Add(new XAttribute(Xsi + "type", "xsd:long"), number);
                break;
            case int number:
                e.Add(new XAttribute(Xsi + "type", "xsd:int"), number);
                break;
            default:
                e.Add(new XAttribute(Xsi + "type", "xsd:string"), value.ToString());
                break;
        }
        return e;
    }
}
