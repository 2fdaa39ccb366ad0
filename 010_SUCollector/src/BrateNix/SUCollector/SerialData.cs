/*
 * Holds one sighting of a product serial: the product, the serial, the client IP and the UTC time
 * it was recorded. Plain get/set properties let XmlSerializer write and read it.
 */
using System;

namespace BrateNix.SUCollector
{
  [Serializable]
  public class SerialData
  {
    #region private fields
    private String product;
    private String serial;
    private String ip;
    private DateTime time;
    #endregion

    #region accessors

    public String Product
    {
      get { return product; }
      set { product = value; }
    }

    public String Serial
    {
      get { return serial; }
      set { serial = value; }
    }

    public String IP
    {
      get { return ip; }
      set { ip = value; }
    }

    public DateTime Time
    {
      get { return time; }
      set { time = value; }
    }
    #endregion

    #region public methods

    public SerialData(String product, String serial, String ip, DateTime time)
    {
      Product = product;
      Serial = serial;
      IP = ip;
      Time = time;
    }

    /// <summary>
    /// XmlSerializer needs this public parameterless constructor to rebuild instances from XML
    /// before it sets the properties.
    /// </summary>
    public SerialData()
    {
    }
    #endregion
  }
}
