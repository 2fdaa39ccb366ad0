/*
 * Keeps an in-memory map from a "product:serial" key to the IPs seen with that serial, each IP
 * holding its latest SerialData. Add stamps every entry with the current UTC time and clears the
 * whole map once 24 hours have passed since the last reset. ExportXml flattens the map into an
 * array for XML, ExportText flattens it into an HTML table, and Snapshot hands out a copy of the
 * outer map. Add and ExportXml lock on the map object.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using BrateNix.SUCollector;

public class SerialCache
{
    #region private fields

    /// <summary>
    /// The outer key is product + ":" + serial and the inner key is the IP, so one serial seen from
    /// two IPs gives two entries.
    /// </summary>
    private Dictionary<String, Dictionary<String, SerialData>> m_serialMap;
    /// <summary>
    /// UTC time of construction or of the last Reset; Add measures the 24-hour window from it.
    /// </summary>
    private DateTime m_lastPull;
    #endregion

    #region public methods

    public SerialCache()
    {
        this.m_serialMap = new Dictionary<String, Dictionary<String, SerialData>>();
        this.m_lastPull = DateTime.Now.ToUniversalTime();
    }

    public void Add(String product, String serial, String ip)
    {
      String key = product + ":" + serial;           
      // The elapsed time is taken before the lock is entered, and reaching 24 hours clears every
      // entry, not only the old ones.
      TimeSpan timeSinceLastPull = (DateTime.Now.ToUniversalTime() - this.m_lastPull);
      lock (this.m_serialMap)
      {
        if (timeSinceLastPull.TotalHours >= 24)
        {
          this.Reset();
        }
        if (!this.m_serialMap.ContainsKey(key))
        {
          this.m_serialMap[key] = new Dictionary<String, SerialData>();
        }

          // No need to check if there since it's a hashmap. 
        this.m_serialMap[key][ip] = new SerialData(product,serial,ip,DateTime.Now.ToUniversalTime());
      }
    }

    /// <summary>
    /// Replaces the map with an empty one and restarts the 24-hour window; everything collected so
    /// far is dropped.
    /// </summary>
    public void Reset()
    {
      this.m_serialMap = new Dictionary<String, Dictionary<String, SerialData>>();
      this.m_lastPull = DateTime.Now.ToUniversalTime();
    }


    public String ExportXml()
    {
      lock (this.m_serialMap)
      {
        List<SerialData> serials = new List<SerialData>();

        foreach (KeyValuePair<String,  Dictionary<String,SerialData>> serial in this.m_serialMap) 
        {
          foreach (KeyValuePair<String,SerialData> ips in serial.Value)
          {
            serials.Add(ips.Value);
          }
        }

        // Serializes a SerialData[]; SerialUploader.LoadSerials reads the same XML back as a
        // List<SerialData>.
        return Serializer.ToXml(serials.ToArray());
      }
    }

    public String ExportText()
    {
        String ret = String.Empty;
        foreach (KeyValuePair<String, Dictionary<String, SerialData>> serial in this.m_serialMap)
        {
            foreach (KeyValuePair<String, SerialData> ips in serial.Value)
            {
              String serialWithoutProducttName = ips.Value.Serial;
              if ( serialWithoutProducttName.Contains("-")) 
              {
                  // The substring starts at the first hyphen and keeps it: "ABC-123" becomes
                  // "-123". A serial without a hyphen is shown unchanged.
                  serialWithoutProducttName = serialWithoutProducttName.Substring(serialWithoutProducttName.IndexOf('-'));
              }
              
              String row = "<tr><td>{0}</td><td>{1}</td><td>{2}</td><td>{3}</td></tr>";

              // Columns are product, IP, time and serial; Time is formatted with the current
              // culture's default DateTime format.
              ret += String.Format(row, ips.Value.Product, ips.Value.IP, ips.Value.Time, serialWithoutProducttName);

            }
        }
        return String.Format("<html><head><title>Connected Clients</title></head><table border=1>{0}</table></html>", ret);
    }
    #endregion

    #region accessors

    public Dictionary<String, Dictionary<String, SerialData>> Snapshot()
    {
      // Copies only the outer dictionary; the inner IP dictionaries and the SerialData objects
      // stay shared with the cache.
      return new Dictionary<String, Dictionary<String, SerialData>>(this.m_serialMap);
    }
    #endregion
}
