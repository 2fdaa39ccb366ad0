using System;
using System.Linq;
using System.Text;
using System.IO;
using System.Xml;
using System.Xml.Serialization;

public class Serializer
{
  #region static methods
    public static String ToXml (Object obj)
    {
      var myXmlSerializer = new XmlSerializer(obj.GetType());
      // Create a MemoryStream and serialize the MyObject to it.

      using (MemoryStream myStream = new MemoryStream())
      {
        // Serialize the object and write it to the memory stream.
        myXmlSerializer.Serialize(myStream, obj);
        // Return the contents of the stream as an ASCII string.
        return Encoding.ASCII.GetString(myStream.ToArray());
      }

    }

    public static Object FromXml(String xml, Type type)
    {
      var current = new XmlSerializer(type);
      StringReader reader = new StringReader(xml);
      XmlReaderSettings settings = new XmlReaderSettings();
      settings.DtdProcessing = DtdProcessing.Prohibit;
      settings.XmlResolver = null;
      Object output;
      using (XmlReader xmlReader = XmlReader.Create(reader, settings))
      {
        output = current.Deserialize(xmlReader);
      }
      reader.Close();
      return output;
    }

  
  #endregion

}
