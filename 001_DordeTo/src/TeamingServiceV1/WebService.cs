/*
 * Subclasses TeamingServiceSoapService without adding members, so callers use it under this name.
 */
using Microsoft.Web.Services3;

namespace DordeTo.TeamingServiceV1
{
    public class WebService : TeamingServiceSoapService
    {
		public WebService()
		{

		}
    }
}
