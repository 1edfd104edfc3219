// Stand-in for Microsoft Web Services Enhancements 3.0 (Microsoft.Web.Services3), which no
// registry serves. It holds only what DordeTo calls: a SOAP client protocol whose policy and
// client credential put a WS-Security UsernameToken header on every request.
using System.Web.Services.Protocols;
using System.Xml;
using Microsoft.Web.Services3.Design;
using Microsoft.Web.Services3.Security.Tokens;

namespace Microsoft.Web.Services3
{
    public class WebServicesClientProtocol : SoapHttpClientProtocol
    {
        const string WsseNamespace = "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-wssecurity-secext-1.0.xsd";
        const string PasswordTextType = "http://docs.oasis-open.org/wss/2004/01/oasis-200401-wss-username-token-profile-1.0#PasswordText";

        Policy m_Policy;
        UsernameToken m_Token;

        public void SetPolicy(Policy policy)
        {
            m_Policy = policy;
        }

        public void SetClientCredential<T>(T token)
        {
            m_Token = token as UsernameToken;
        }

        protected override XmlWriter GetWriterForMessage(SoapClientMessage message, int bufferSize)
        {
            if (m_Token != null && m_Policy != null && m_Policy.Has<UsernameOverTransportAssertion>())
            {
                message.Headers.Add(new SoapUnknownHeader { Element = SecurityElement() });
            }
            return base.GetWriterForMessage(message, bufferSize);
        }

        XmlElement SecurityElement()
        {
            XmlDocument doc = new XmlDocument();
            XmlElement security = doc.CreateElement("wsse", "Security", WsseNamespace);
            XmlElement usernameToken = doc.CreateElement("wsse", "UsernameToken", WsseNamespace);
            XmlElement username = doc.CreateElement("wsse", "Username", WsseNamespace);
            username.InnerText = m_Token.Username;
            XmlElement password = doc.CreateElement("wsse", "Password", WsseNamespace);
            password.SetAttribute("Type", PasswordTextType);
            // This stub always sends the password as PasswordText and ignores the token's
            // PasswordOption, whereas WSE sends a hashed digest for SendHashed and no password for
            // SendNone.
            password.InnerText = m_Token.Password;
            usernameToken.AppendChild(username);
            usernameToken.AppendChild(password);
            security.AppendChild(usernameToken);
            return security;
        }
    }
}

namespace Microsoft.Web.Services3.Design
{
    public abstract class PolicyAssertion
    {
    }

    public class RequireActionHeaderAssertion : PolicyAssertion
    {
    }

    public class UsernameOverTransportAssertion : PolicyAssertion
    {
    }

    public class Policy
    {
        readonly PolicyAssertion[] m_Assertions;

        public Policy(params PolicyAssertion[] assertions)
        {
            m_Assertions = assertions;
        }

        internal bool Has<T>() where T : PolicyAssertion
        {
            foreach (PolicyAssertion assertion in m_Assertions)
            {
                if (assertion is T)
                {
                    return true;
                }
            }
            return false;
        }
    }
}

namespace Microsoft.Web.Services3.Security.Tokens
{
    public enum PasswordOption
    {
        SendNone,
        SendHashed,
        SendPlainText
    }

    public class UsernameToken
    {
        public UsernameToken(string username, string password, PasswordOption option)
        {
            Username = username;
            Password = password;
            PasswordOption = option;
        }

        public string Username { get; }
        public string Password { get; }
        public PasswordOption PasswordOption { get; }
    }
}
