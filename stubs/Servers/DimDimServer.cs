// Stand-in for a DimDim conferencing server: the JSON API that DimDim.cs posts to, over https with
// a self-signed certificate made at start. Accounts and their rooms are seeded from dimdim-data.json;
// sessions, running meetings and scheduled meetings are kept in memory.
using System.Net;
using System.Security.Cryptography;
using System.Security.Cryptography.X509Certificates;
using System.Text.Json;
using System.Text.Json.Nodes;

/// <summary>
/// Each mapped POST parses the JSON in the form field named request and runs Call under one lock,
/// then answers with result true and the response, or with result false, a reason and a message
/// when a Refusal is thrown. Login gives a random hex token for the account, and every other call
/// needs that token in the X-Dimdim-Auth-Token header. Room lookups guard the room, meeting and
/// schedule calls. Start keeps one running meeting for each group/account/room key. A single
/// counter numbers both meetings and schedule ids, and the pass codes come from it: meeting 3 gets
/// attendee code 1003 and moderator code 9003.
/// </summary>
class DimDimServer
{
    class Account { public string Group, Name, Password, Enterprise; public Dictionary<string, JsonObject> Rooms = new(); }
    class Meeting { public string JoinUrl, AttendeeCode, ModeratorCode; }

    readonly object m_Lock = new();
    readonly List<Account> m_Accounts = new();
    readonly Dictionary<string, Account> m_Sessions = new();
    readonly Dictionary<string, Meeting> m_Running = new();
    readonly Dictionary<string, JsonObject> m_Schedules = new();
    readonly string m_Site;
    int m_Next = 1;

    public DimDimServer(JsonElement data, string site)
    {
        m_Site = site;
        foreach (JsonElement a in data.GetProperty("accounts").EnumerateArray())
        {
            Account account = new() { Group = a.GetProperty("group").GetString(), Name = a.GetProperty("account").GetString(), Password = a.GetProperty("password").GetString(), Enterprise = a.GetProperty("enterpriseName").GetString() };
            foreach (JsonProperty room in a.GetProperty("rooms").EnumerateObject())
            {
                account.Rooms[room.Name] = JsonNode.Parse(room.Value.GetRawText()).AsObject();
            }
            m_Accounts.Add(account);
        }
    }

    // A certificate for localhost and 127.0.0.1, signed by itself; its PEM is written to pemPath so
    // that clients can be made to trust it.
    public static X509Certificate2 MakeCertificate(string pemPath, string owner)
    {
        using RSA rsa = RSA.Create(2048);
        CertificateRequest request = new("CN=localhost, O=" + owner + " " + Guid.NewGuid().ToString("N"), rsa, HashAlgorithmName.SHA256, RSASignaturePadding.Pkcs1);
        SubjectAlternativeNameBuilder names = new();
        names.AddDnsName("localhost");
        names.AddIpAddress(IPAddress.Loopback);
        request.CertificateExtensions.Add(names.Build());
        request.CertificateExtensions.Add(new X509BasicConstraintsExtension(true, false, 0, true));
        request.CertificateExtensions.Add(new X509KeyUsageExtension(X509KeyUsageFlags.DigitalSignature | X509KeyUsageFlags.KeyEncipherment | X509KeyUsageFlags.KeyCertSign, false));
        request.CertificateExtensions.Add(new X509EnhancedKeyUsageExtension(new OidCollection { new Oid("1.3.6.1.5.5.7.3.1") }, false));
        using X509Certificate2 made = request.CreateSelfSigned(DateTimeOffset.UtcNow.AddDays(-1), DateTimeOffset.UtcNow.AddYears(1));
        File.WriteAllText(pemPath, made.ExportCertificatePem());
        return X509CertificateLoader.LoadPkcs12(made.Export(X509ContentType.Pfx), null);
    }

    public void Map(WebApplication app)
    {
        foreach (string path in new[] { "auth/login", "auth/logout", "admn/list", "admn/read", "conf/start_meeting", "conf/join_meeting",
            "prtl/create_schedule", "prtl/edit_schedule", "prtl/get_schedule_details", "prtl/start_scheduled_meeting", "prtl/delete_schedule" })
        {
            app.MapPost("/api/" + path, async context =>
            {
                IFormCollection form = await context.Request.ReadFormAsync();
                JsonObject request = JsonNode.Parse(form["request"].ToString()).AsObject();
                JsonObject answer;
                lock (m_Lock)
                {
                    try
                    {
                        answer = new JsonObject { ["result"] = true, ["response"] = Call(path, request, context.Request.Headers["X-Dimdim-Auth-Token"].ToString()) };
                    }
                    catch (Refusal refused)
                    {
                        answer = new JsonObject { ["result"] = false, ["reason"] = refused.Reason, ["message"] = refused.Message };
                    }
                }
                context.Response.ContentType = "application/json";
                await context.Response.WriteAsync(answer.ToJsonString());
            });
        }
    }

    class Refusal : Exception
    {
        public readonly string Reason;
        public Refusal(string reason, string message) : base(message) { Reason = reason; }
    }

    static Refusal Refuse(string reason, string message) => new(reason, message);

    JsonNode Call(string path, JsonObject request, string token)
    {
        if (path == "auth/login")
        {
            Account found = m_Accounts.FirstOrDefault(a => a.Group == (string)request["group"] && a.Name == (string)request["account"] && a.Password == (string)request["password"])
                ?? throw Refuse("invalid_credentials", "The account or password is wrong.");
            string newToken = Convert.ToHexString(RandomNumberGenerator.GetBytes(16));
            m_Sessions[newToken] = found;
            return new JsonObject { ["authToken"] = newToken, ["authParams"] = new JsonObject { ["enterpriseName"] = found.Enterprise } };
        }
        Account account = m_Sessions.GetValueOrDefault(token) ?? throw Refuse("invalid_token", "Log in first.");
        switch (path)
        {
            case "auth/logout":
                m_Sessions.Remove(token);
                return new JsonObject();
            case "admn/list":
                return new JsonObject { ["data"] = new JsonArray(account.Rooms.Keys.Select(r => (JsonNode)r).ToArray()) };
            case "admn/read":
                string roomName = (string)request["dimdimRoomName"];
                JsonObject defaults = Room(account, roomName).DeepClone().AsObject();
                defaults["dimdimRoomName"] = new JsonArray(roomName);
                return new JsonObject { ["data"] = defaults };
            case "conf/start_meeting":
                return Session(Start(account, (string)request["roomName"]), true);
            case "conf/join_meeting":
                Account host = m_Accounts.FirstOrDefault(a => a.Group == (string)request["groupName"] && a.Name == (string)request["accountName"])
                    ?? throw Refuse("invalid_account", "No such account.");
                Room(host, (string)request["roomName"]);
                Meeting running = m_Running.GetValueOrDefault(Key(host, (string)request["roomName"])) ?? throw Refuse("meeting_not_running", "The meeting has not started.");
                JsonObject joined = Session(running, false);
                joined["joinUrl"] = running.JoinUrl + "&displayName=" + Uri.EscapeDataString((string)request["displayName"] ?? "");
                return joined;
            case "prtl/create_schedule":
                Room(account, (string)request["roomName"]);
                JsonObject schedule = request.DeepClone().AsObject();
                schedule["scheduleId"] = "S" + m_Next++;
                schedule["scheduleStatus"] = true;
                m_Schedules[(string)schedule["scheduleId"]] = schedule;
                return schedule.DeepClone();
            case "prtl/edit_schedule":
                JsonObject edited = Schedule(account, request);
                foreach (KeyValuePair<string, JsonNode> field in request)
                {
                    edited[field.Key] = field.Value?.DeepClone();
                }
                return edited.DeepClone();
            case "prtl/get_schedule_details":
                return Schedule(account, request).DeepClone();
            case "prtl/start_scheduled_meeting":
                JsonObject started = Schedule(account, request).DeepClone().AsObject();
                foreach (KeyValuePair<string, JsonNode> field in Session(Start(account, (string)started["roomName"]), true))
                {
                    started[field.Key] = field.Value?.DeepClone();
                }
                return started;
            case "prtl/delete_schedule":
                Schedule(account, request);
                m_Schedules.Remove((string)request["scheduleId"]);
                return new JsonObject();
        }
        throw Refuse("unknown_call", path);
    }

    static string Key(Account account, string room) => account.Group + "/" + account.Name + "/" + room;

    static JsonObject Room(Account account, string room) => room != null && account.Rooms.TryGetValue(room, out JsonObject defaults) ? defaults : throw Refuse("invalid_room", "No such room: " + room);

    JsonObject Schedule(Account account, JsonObject request)
    {
        Room(account, (string)request["roomName"]);
        return m_Schedules.GetValueOrDefault((string)request["scheduleId"] ?? "") ?? throw Refuse("invalid_schedule", "No such schedule: " + request["scheduleId"]);
    }

    Meeting Start(Account account, string room)
    {
        Room(account, room);
        string key = Key(account, room);
        if (!m_Running.ContainsKey(key))
        {
            int n = m_Next++;
            m_Running[key] = new Meeting { JoinUrl = m_Site + "/portal/join?room=" + Uri.EscapeDataString(key) + "&meeting=" + n, AttendeeCode = (1000 + n).ToString(), ModeratorCode = (9000 + n).ToString() };
        }
        return m_Running[key];
    }

    static JsonObject Session(Meeting meeting, bool moderator) => new()
    {
        ["joinUrl"] = meeting.JoinUrl + (moderator ? "&role=moderator" : ""),
        ["toll"] = "+1 555 0100",
        ["tollfree"] = "+1 800 555 0100",
        ["att_pass_code"] = meeting.AttendeeCode,
        ["mod_pass_code"] = meeting.ModeratorCode
    };
}
