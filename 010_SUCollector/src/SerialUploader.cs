/*
 * Wraps one SerialCache and moves its data between a local file, a remote pull URL and the cache.
 * FetchRemote gets XML from url?request=data, and LoadSerials parses a list of SerialData from XML
 * and adds each entry to the cache. ExportXml, ExportText and Snapshot pass straight through to
 * the cache, while ReadFile and WriteFile read or overwrite a whole text file.
 */
using System;
using System.Net;
using System.IO;
using System.Security;
using System.Text;

using System.Collections.Generic;
using BrateNix.SUCollector;
using System.Xml.Serialization;

public class SerialUploader
{

    #region private fields
    private readonly String m_pullUrl;
    private readonly SerialCache m_collector;
    #endregion

    #region public methods

    public SerialUploader(String pullUrl)
    {
        this.m_pullUrl = pullUrl;
        m_collector = new SerialCache();
    }

    public String ReadFile(String filePath)
    {
        Console.WriteLine("getPulledDataFrom");
      // The reader is created outside the try, so a missing file throws to the caller; once it is
      // open, the finally closes it.
      StreamReader reader = new StreamReader(filePath);
      try
      {
        return reader.ReadToEnd();
      }
      finally
      {
        if (reader != null)
        {
          reader.Close();
        }
      }
    }

    public void WriteFile(String data, String filePath)
    {
        Console.WriteLine("savedata");
      // false means overwrite: the file is replaced by data followed by a line terminator.
      StreamWriter writer = new StreamWriter(filePath, false);
      try
      {
        writer.WriteLine(data);
      }
      finally
      {
        if (writer != null)
        {
          writer.Close();
        }
      }
    }

    public String FetchRemote()
    {
        
      try
      {
        Console.WriteLine("pull from site");
        String url = String.Format("{0}?request=data", this.m_pullUrl);
        WebRequest request = WebRequest.Create(url);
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
        System.Console.WriteLine(e.Message);
      }
      // Reached only when the request or the read throws; null tells the caller nothing was
      // fetched.
      return null;
    }

    public void LoadSerials(String fileContents)
    {
        try
        {
            Console.WriteLine("insert to");
            // The root must deserialize as a list of SerialData; if parsing or the cast fails, the
            // message is printed and no entries are added.
            var collection = (List<SerialData>)Serializer.FromXml(fileContents, typeof(List<SerialData>));

            foreach (SerialData data in collection)
            {
                // Only product, serial and IP are passed on, so the stored time becomes the load
                // time, not the Time held in the XML.
                this.m_collector.Add(data.Product, data.Serial, data.IP);
            }
        }
        catch (Exception e)
        {
            Console.WriteLine(e.Message);
        }
    }

    public String ExportXml()
    {
      return this.m_collector.ExportXml();
    }

    public String ExportText()
    {
      return this.m_collector.ExportText();
    }

    public Dictionary<String, Dictionary<String, SerialData>> Snapshot()
    {
      return this.m_collector.Snapshot();
    }
    #endregion



}
