using System;
using System.IO;
using System.Net;
using System.Text;
using System.Runtime.InteropServices;
using LitJson;

namespace DordeTo
{
	/// <summary>
	/// Implementation of IConferencing for DimDim, a browser-based conferencing software
	/// with a server-based product.
	/// </summary>
	[ComVisible(true)]
	public class DimDim: IConferencing
	{
		private const string ADMIN_ROOM_LIST = "/api/admn/list";
		private const string ADMIN_ROOM_SETTINGS = "/api/admn/read";
		private const string AUTH_LOGIN_PATH = "/api/auth/login";
		private const string AUTH_LOGOUT_PATH = "/api/auth/logout";
		private const string CONF_START_MEETING = "/api/conf/start_meeting";
		private const string CONF_JOIN_MEETING = "/api/conf/join_meeting";
		private const string PRTL_CREATE_SCHEDULE = "/api/prtl/create_schedule";
		private const string PRTL_EDIT_SCHEDULE = "/api/prtl/edit_schedule";
		private const string PRTL_GET_MEETING = "/api/prtl/get_schedule_details";
		private const string PRTL_START_SCHEDULED_MEETING = "/api/prtl/start_scheduled_meeting";
		private const string PRTL_DELETE_SCHEDULE = "/api/prtl/delete_schedule";
		private const string CLIENT_ID = "GroupWise";
		
		private const string URI_SCHEME = "https";
		
		public const uint SUCCESS = 0x0;
		public const uint ERROR_GENERAL = 0x1;
		public const uint ERROR_CREDENTIALS = 0x2;
		public const uint ERROR_NO_SSL_CONNECTION = 0x3;
		public const uint ERROR_WEB = 0x10;
		public const uint ERROR_WEB_HOST = 0x11;
		public const uint ERROR_WEB_CONNECT = 0x12;
		public const uint ERROR_WEB_RECEIVE = 0x13;
		public const uint ERROR_HTTP = 0x20;
		public const uint ERROR_HTTP_PATH = 0x21;
		public const uint ERROR_HTTP_REDIRECT = 0x22;
		public const uint ERROR_HTTP_CONFLICT = 0x23;
		public const uint ERROR_HTTP_UNAUTHORIZED = 0x24;
		public const uint ERROR_SOAP = 0x30;
		
		private string m_Host;
		private int m_Port;
		private string m_Group;
		private string m_Account;
		private string m_Password;
		private string m_AuthToken;
		private string m_EnterpriseName;
		private string m_Url;
		private uint m_RpcErrCode;
		
		/// <summary>
		/// Constructor
		/// </summary>
		public DimDim()
		{
			Init("", -1);
		}
		
		/// <summary>
		/// Constructor that initialized the API object reference for the Dimdim enterprise web service.
		/// </summary>
		/// <param name="host">Network path to the Dimdim enterprise web service
		/// end points.</param>
		/// <param name="port">The port used by the Dimdim enterprise web service.</param>
		public DimDim(string host, int port)
		{
			Init(host, port);
		}
		
		/// <summary>
		/// Initializes the Dimdim object. Must be called if using the Dimdim object as a COM object.
		/// </summary>
		/// <param name="host">Network path to the
		/// Dimdim enterprise service end points. May also be a URL.</param>
		/// <param name="port">The network port used by the service.</param>
		public void Init(string host, int port)
		{
			Uri hostUri = null;
			try
			{
				// A bare host name with no scheme throws UriFormatException and is kept as given;
				// a full URL is reduced to its host part.
				hostUri = new Uri(host);
				if (hostUri != null)
					m_Host = hostUri.Host;
			}
			catch (UriFormatException)
			{
				m_Host = host;
			}
			// The default constructor passes -1, which UriBuilder treats as the scheme's default
			// port, so 443 is used for https.
			m_Port = port;
			m_AuthToken = "";
			m_EnterpriseName = "";
			// Login sends this same group name when the caller passes null or empty, and a
			// successful login replaces it with the group it signed in with.
			m_Group = "all";
			m_Account = "";
			m_Password = "";

			// The cached Url only reflects the host and port; RpcMethod rebuilds its own URI for
			// each call rather than reading this field.
			UriBuilder uriBuilder = new UriBuilder(URI_SCHEME, m_Host, m_Port);
			m_Url = uriBuilder.ToString();
		}
		
		/// <summary>
		/// Returns the host name.
		/// </summary>
		public string Host {
			get {
				return m_Host;
			}
		}
		
		/// <summary>
		/// Returns the port.
		/// </summary>
		public int Port {
			get {
				return m_Port;
			}
		}
		
		/// <summary>
		/// Returns the group name.
		/// </summary>
		public string Group {
			get {
				return m_Group;
			}
		}
		
		/// <summary>
		/// Returns the account.
		/// </summary>
		public string Account {
			get {
				return m_Account;
			}
		}

		/// <summary>
		/// Returns the password.
		/// </summary>
		public string Password {
			get {
				return m_Password;
			}
		}
		
		/// <summary>
		/// Returns the API URL.
		/// </summary>
		public string Url {
			get {
				return m_Url;
			}
		}

		// Sends a JSON request as a form POST to the given API path and returns the parsed
		// JSON response.
		private JsonData RpcMethod(string path, JsonData input, bool throwExceptionOnError)
		{
			Uri uri;
			UriBuilder uriBuilder;
			HttpWebRequest request;
			Stream requestStream;
			string form;
			byte[] payload;
			StreamReader sr;
			JsonData rpcResponse;
			HttpWebResponse response;
			
			// Every call resets the code first, so Login's return value and the error state only
			// describe the most recent request.
			m_RpcErrCode = SUCCESS;
			rpcResponse = null;
			
			//
			// Construct the URL manually using an UriBuilder.
			//
			uriBuilder = new UriBuilder(URI_SCHEME, m_Host, m_Port);
			uriBuilder.Path = path;
			request = (HttpWebRequest) WebRequest.Create(uriBuilder.Uri);
			request.ContentType = "application/x-www-form-urlencoded";
			request.Method = "POST";
			// Before Login succeeds the token is empty and no auth header is sent, which is what
			// the login request itself needs.
			if (m_AuthToken.Length > 0)
				request.Headers.Add("X-Dimdim-Auth-Token", m_AuthToken);
			// The whole JSON body travels as one form field named "request"; escaping keeps it
			// plain ASCII, so counting ASCII bytes gives the right ContentLength.
			form = "request=" + Uri.EscapeDataString(input.ToJson());
			payload = Encoding.ASCII.GetBytes(form);
			request.ContentLength = payload.Length;
			requestStream = null;
			try
			{
				requestStream = request.GetRequestStream();
				if (requestStream != null)
				{
					requestStream.Write(payload, 0, payload.Length);
					requestStream.Close();
				}
			}
			catch (Exception ex)
			{
				m_RpcErrCode = ExceptionToErrorCode(ex);
				// A 401 is reported as a credentials error so callers see the same code as a
				// rejected login.
				if (m_RpcErrCode == ERROR_HTTP_UNAUTHORIZED)
					m_RpcErrCode = ERROR_CREDENTIALS;
			}
			
			response = null;
			// The response is only read if the body was written; otherwise the earlier error code
			// stands and the result stays null.
			if (m_RpcErrCode == SUCCESS)
			{
				try
				{
					response = (HttpWebResponse) request.GetResponse();
					if (response != null)
					{
						sr = new StreamReader(response.GetResponseStream());
						rpcResponse = JsonMapper.ToObject(sr);
						response.Close();
					}
				}
				catch (Exception ex)
				{
					m_RpcErrCode = ExceptionToErrorCode(ex);
					if (m_RpcErrCode == ERROR_HTTP_UNAUTHORIZED)
						m_RpcErrCode = ERROR_CREDENTIALS;
				}
			}
			
			// With throwing disabled the caller gets null on transport failure and must check the
			// error code itself; with it enabled a server reply whose "result" is false becomes a
			// DimDimException carrying its reason and message.
			if (throwExceptionOnError)
			{
				if (rpcResponse == null)
					throw new Exception("");
				if (!((bool) rpcResponse["result"]))
					throw new DimDimException(rpcResponse["reason"].ToString(), rpcResponse["message"].ToString());
			}
			
			return rpcResponse;
		}
		
		// Converts a network exception into an error code
		protected uint ExceptionToErrorCode(Exception ex)
		{
			uint errCode;
			
			errCode = SUCCESS;
			if (ex is WebException)
			{
				WebException we;
				we = (WebException) ex;
				switch (we.Status)
				{
				// ProtocolError means the server answered with an HTTP error status, so the
				// response status gives a finer code; without an HTTP response it falls back to
				// ERROR_HTTP.
				case WebExceptionStatus.ProtocolError:
					if (we.Response is HttpWebResponse)
					{
						HttpWebResponse hwr;
						hwr = (HttpWebResponse) we.Response;
						switch (hwr.StatusCode)
						{
						case HttpStatusCode.NotFound:
							errCode = ERROR_HTTP_PATH;
							break;
						// A 302 is singled out as ERROR_HTTP_REDIRECT.
						case HttpStatusCode.Found:
							errCode = ERROR_HTTP_REDIRECT;
							break;
						case HttpStatusCode.Conflict:
							errCode = ERROR_HTTP_CONFLICT;
							break;
						case HttpStatusCode.Unauthorized:
							errCode = ERROR_HTTP_UNAUTHORIZED;
							break;
						default:
							errCode = ERROR_HTTP;
							break;
						}
					}
					else
					{
						errCode = ERROR_HTTP;
					}
					break;
				case WebExceptionStatus.NameResolutionFailure:
					errCode = ERROR_WEB_HOST;
					break;
				case WebExceptionStatus.TrustFailure:
					errCode = ERROR_NO_SSL_CONNECTION;
					break;
				case WebExceptionStatus.ConnectFailure:
					errCode = ERROR_WEB_CONNECT;
					break;
				case WebExceptionStatus.ReceiveFailure:
					errCode = ERROR_WEB_RECEIVE;
					break;
				default:
					errCode = ERROR_WEB;
					break;
				}
			}
			else if (ex is System.Web.Services.Protocols.SoapException)
			{
				string msg;
				
				msg = ex.Message;
				// A SOAP fault whose message names the WS-Security exception class is treated as a
				// bad sign-in rather than a general SOAP error.
				if (msg.Contains("org.apache.ws.security.WSSecurityException"))
					errCode = ERROR_CREDENTIALS;
				else
					errCode = ERROR_SOAP;
			}
			else
			{
				errCode = ERROR_GENERAL;
			}
			
			return errCode;
		}
		
		// Inserts the account credentials into an outgoing message.
		private void AddAccountParameters(JsonData param)
		{
			param["groupName"] = m_Group;
			param["accountName"] = m_Account;
		}
		
		
		/// <summary>
		/// Logs into the API service.
		/// </summary>
		/// <param name="user">Name of the user.</param>
		/// <param name="pass">User's password.</param>
		/// <param name="group">Name of the group containing the user.</param>
		/// <returns>Error code SUCCESS (0x00000000) if login was successful,
		/// else one of the ERROR_* codes if login failed.</returns>
		public uint Login(string user, string pass, string group)
		{
			JsonData param;
			JsonData response;
			
			// An empty or missing group is sent as "all".
			if (group == null || group.Length == 0)
				group = "all";
			param = new JsonData();
			param["group"] = group;
			param["account"] = user;
			param["password"] = pass;
			response = RpcMethod(AUTH_LOGIN_PATH, param, false);
			if (response != null)
			{
				// A reply without an auth token or enterprise name is counted as a credentials
				// failure, and the stored group, account and password are left unchanged.
				try 
				{
					m_AuthToken = response["response"]["authToken"].ToString();
					m_EnterpriseName = response["response"]["authParams"]["enterpriseName"].ToString();
					m_Group = group;
					m_Account = user;
					m_Password = pass;
				}
				catch (Exception)
				{
					m_RpcErrCode = ERROR_CREDENTIALS;
				}
			}
			
			return m_RpcErrCode;
		}
		
		/// <summary>
		/// Logs out of the API service.
		/// </summary>
		public void Logout()
		{
			// Without a token there is no session, so nothing is sent. If the server rejects the
			// logout, RpcMethod throws first and the token is not cleared.
			if (m_AuthToken.Length > 0)
			{
				JsonData param;
				param = new JsonData();
				param["authName"] = m_AuthToken;
				RpcMethod(AUTH_LOGOUT_PATH, param, true);
				m_AuthToken = "";
				m_EnterpriseName = "";
			}
		}
	
		/// <summary>
		/// Returns a list of rooms owned by the caller.
		/// </summary>
		/// <returns>Comma separated list of room names.</returns>
		public string GetRoomList()
		{
			JsonData param;
			JsonData response;
			JsonData roomList;
			string s;
			
			param = new JsonData();
			param["object"] = "room";
			param["dimdimEnterpriseName"] = m_EnterpriseName;
			param["dimdimGroupName"] = m_Group;			
			param["dimdimUserName"] = m_Account;
			response = RpcMethod(ADMIN_ROOM_LIST, param, true);
			// Assumes "data" is a JSON array of room names; each element is converted to text as
			// it is appended.
			roomList = response["response"]["data"];
			s = null;
			int i;
			for (i = 0; i < roomList.Count; ++i)
			{
				if (s != null)
					s += ",";
				s = s + roomList[i];
			}
			
			return s;
		}
	
		/// <summary>
		/// Returns a meeting options object with the default options for the given room.
		/// </summary>
		/// <param name="room">Name of the room.</param>
		/// <returns>IMeetingInfo object with the default options.</returns>
		public IMeetingInfo GetMeetingDefaults(string room)
		{
			// Needs a prior successful Login, since the enterprise name comes only from the login
			// reply.
			JsonData param;
			JsonData response;
			
			param = new JsonData();
			param["object"] = "room";
			param["dimdimEnterpriseName"] = m_EnterpriseName;
			param["dimdimGroupName"] = m_Group;
			param["dimdimUserName"] = m_Account;
			param["dimdimRoomName"] = room;
			response = RpcMethod(ADMIN_ROOM_SETTINGS, param, true);
			
			return DimDimMeetingInfo.FromJson(response["response"]["data"]);
		}
	
		/// <summary>
		/// Starts an instant meeting.
		/// </summary>
		/// <param name="room">Name of the room.</param>
		/// <returns>An IMeetingSession that can be used only to get the launch URL for the current user.</returns>
		public IMeetingSession Start(string room)
		{
			JsonData param;
			JsonData response;
			
			param = new JsonData();
			// Identifies the owner by group and account, in contrast to Join, which takes them
			// from the caller so a guest can reach someone else's room.
			AddAccountParameters(param);
			param["clientId"] = CLIENT_ID;
			param["roomName"] = room;
			response = RpcMethod(CONF_START_MEETING, param, true);
			
			return new DimDimMeetingSession(response["response"]);
		}
		
		/// <summary>
		/// Joins an instant meeting as a guest.
		/// </summary>
		/// <param name="group">Name of the group containing the meeting. Usually this is "all".</param>
		/// <param name="account">Account under which the meeting is being held.</param>
		/// <param name="room">Name of the room.</param>
		/// <param name="name">Display name of the guest attending the meeting.</param>
		/// <returns>An IMeetingSession that can be used only to get the launch URL for the current guest.</returns>
		public IMeetingSession Join(string group, string account, string room, string name)
		{
			JsonData param;
			JsonData response;
			
			param = new JsonData();
			param["clientId"] = CLIENT_ID;
			param["groupName"] = group;
			param["accountName"] = account;
			param["roomName"] = room;
			param["displayName"] = name;
			response = RpcMethod(CONF_JOIN_MEETING, param, true);
			
			return new DimDimMeetingSession(response["response"]);
		}
		
		/// <summary>
		/// Schedules a new meeting.
		/// </summary>
		/// <param name="options">IMeetingInfo object containing the meeting's
		/// over-ridable default parameters.</param>
		/// <returns>The updated IMeetingInfo object containing any over-ridden default
		/// parameters.</returns>
		public IMeetingInfo ScheduleMeeting(IMeetingInfo options)
		{
			JsonData param;
			JsonData response;
			
			// Account fields are added after serialising, so they replace any same-named values
			// produced from the options.
			param = DimDimMeetingInfo.ToJson(options);
			AddAccountParameters(param);
			response = RpcMethod(PRTL_CREATE_SCHEDULE, param, true);
			
			return DimDimMeetingInfo.FromJson(response["response"]);
		}
		
		/// <summary>
		/// Changes a scheduled meeting's over-ridable default parameters.
		/// </summary>
		/// <param name="options">IMeetingInfo object containing the meeting's updated
		/// default parameters.</param>
		/// <returns>The updated IMeetingInfo object containing any over-ridden defalt
		/// parameters.</returns>
		public IMeetingInfo EditMeeting(IMeetingInfo options)
		{
			JsonData param;
			JsonData response;
			
			param = DimDimMeetingInfo.ToJson(options);
			AddAccountParameters(param);
			response = RpcMethod(PRTL_EDIT_SCHEDULE, param, true);
			
			return DimDimMeetingInfo.FromJson(response["response"]);
		}

		/// <summary>
		/// Retrieves a scheduled meeting's current losgged-in user over-ridden defaults.
		/// </summary>
		/// <param name="roomName">Name of the room.</param>
		/// <param name="scheduleId">The scheduled meeting's schedule ID.</param>
		/// <returns>IMeetingInfo object containing the scheduled meeting's
		/// over-ridden defaults for the currently logged in user.</returns>
		public IMeetingInfo GetMeeting(string roomName, string scheduleId)
		{
			JsonData param;
			JsonData response;
			
			param = new JsonData();
			param["roomName"] = roomName;
			param["scheduleId"] = scheduleId;
			AddAccountParameters(param);
			response = RpcMethod(PRTL_GET_MEETING, param, true);
	
			return DimDimMeetingInfo.FromJson(response["response"]);
		}
		
		/// <summary>
		/// Starts a scheduled meeting.
		/// </summary>
		/// <param name="roomName">Name of the room</param>
		/// <param name="scheduleId">The scheduled meeting's schedule ID.</param>
		/// <returns>The scheduled meeting's IMeetingInfo object containing launch URL for the currently
		/// logged in user.</returns>
		public IMeetingInfo StartMeeting(string roomName, string scheduleId)
		{
			JsonData param;
			JsonData response;
			
			param = new JsonData();
			param["roomName"] = roomName;
			param["scheduleId"] = scheduleId;
			AddAccountParameters(param);
			response = RpcMethod(PRTL_START_SCHEDULED_MEETING, param, true);
			
			return DimDimMeetingInfo.FromJson(response["response"]);
		}
			
		/// <summary>
		/// Deletes a scheduled meeting (but not after it has started)
		/// </summary>
		/// <param name="roomName">Name of the room</param>
		/// <param name="scheduleId">The scheduled meeting's schedule ID.</param>
		public void DeleteMeeting(string roomName, string scheduleId)
		{
			JsonData param;
			
			param = new JsonData();
			param["roomName"] = roomName;
			param["scheduleId"] = scheduleId;
			AddAccountParameters(param);
			// The reply carries nothing to return; a refusal from the server arrives as a
			// DimDimException.
			RpcMethod(PRTL_DELETE_SCHEDULE, param, true);
		}

	}
}
