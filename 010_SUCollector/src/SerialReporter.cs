/*
 * Sends a single blacklist request for one IP with a reason as an HTTP GET to
 * url?request=blacklist&reason=...&ip=..., and returns the response body read as ASCII. Any
 * exception becomes a string starting with "Error: ", so Report does not throw to its caller.
 */
using System;
using System.Net;
using System.IO;
using System.Security;
using System.Text;

public class SerialReporter
{

    #region private fields
    private readonly String m_url;
    private String m_reason;
    private String m_ip;
    #endregion
    
    #region public methods


    public SerialReporter(String url, String reason, String ip)
    {
        this.m_url = url;
        this.m_reason = reason;
        this.m_ip = ip;
    }

    public String Report()
    {
      try
      {

        String urlCall = String.Format("{0}?request=blacklist&reason={1}&ip={2}", this.m_url, this.m_reason, this.m_ip);
        WebRequest request = WebRequest.Create(urlCall);
        WebResponse response = request.GetResponse();
        Stream stream = response.GetResponseStream();
        using (StreamReader reader =
          new StreamReader(stream, Encoding.ASCII))
        {
          return reader.ReadToEnd();
        }
      }
      catch (Exception e)
      {
        return "Error: " + e.Message;
      }
    }
    #endregion
}
