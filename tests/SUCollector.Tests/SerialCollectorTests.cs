using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using System.Text.RegularExpressions;
using System.Threading;
using Xunit;

public class SerialCollectorTests
{
  // The list the server answers and ellipter.xml holds (List<SerialData> as XML).
  static string Records(params string[] rows)
  {
    return "<?xml version=\"1.0\"?><ArrayOfSerialData>" + String.Concat(rows.Select(r => r.Split(',')).Select(r =>
      "<SerialData><Product>" + r[0] + "</Product><Serial>" + r[1] + "</Serial><IP>" + r[2] + "</IP></SerialData>")) + "</ArrayOfSerialData>";
  }

  static SerialUploader TwoFetches()
  {
    var uploader = new SerialUploader("unused");
    uploader.LoadSerials(Records("Tool,TOOL-1111,192.0.2.1", "Tool,TOOL-2222,192.0.2.1"));
    uploader.LoadSerials(Records("Tool,TOOL-1111,192.0.2.1", "Tool,TOOL-1111,192.0.2.2"));
    return uploader;
  }

  [Fact]
  public void TwoFetchesMergeBySerialAndIp()
  {
    var snapshot = TwoFetches().Snapshot();

    Assert.Equal(new[] { "Tool:TOOL-1111", "Tool:TOOL-2222" }, snapshot.Keys.OrderBy(k => k));
    Assert.Equal(new[] { "192.0.2.1", "192.0.2.2" }, snapshot["Tool:TOOL-1111"].Keys.OrderBy(k => k));
  }

  [Fact]
  public void ExportsWhatWasMerged()
  {
    var uploader = TwoFetches();

    String xml = uploader.ExportXml();
    Assert.Equal(3, Regex.Matches(xml, "<SerialData>").Count);
    Assert.Contains("<Serial>TOOL-2222</Serial>", xml);
    String text = uploader.ExportText();
    Assert.Equal(3, Regex.Matches(text, "<tr>").Count);
    Assert.Contains("<tr><td>Tool</td><td>192.0.2.2</td>", text);
    Assert.DoesNotContain("TOOL-", text);
  }

  [Fact]
  public void AddAfterTwentyFourHoursStartsAfresh()
  {
    var cache = new SerialCache();
    cache.Add("Tool", "TOOL-1111", "192.0.2.1");
    typeof(SerialCache).GetField("m_lastPull", BindingFlags.NonPublic | BindingFlags.Instance)
      .SetValue(cache, DateTime.UtcNow.AddHours(-24));

    cache.Add("Tool", "TOOL-2222", "192.0.2.1");

    Assert.Equal(new[] { "Tool:TOOL-2222" }, cache.Snapshot().Keys);
  }

  [Fact]
  public void FetchesRecordsFromServer()
  {
    String data = Path.GetTempFileName();
    File.WriteAllText(data, "Tool,TOOL-1111,192.0.2.1\nOther,OTHER-3333,192.0.2.9\n");
    var listener = new TcpListener(IPAddress.Loopback, 0);
    listener.Start();
    int port = ((IPEndPoint)listener.LocalEndpoint).Port;
    listener.Stop();
    String script = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "suserver.py");
    var server = Process.Start(new ProcessStartInfo("python3", $"\"{script}\" \"{data}\" --port {port}")
      { UseShellExecute = false, RedirectStandardOutput = true, RedirectStandardError = true });
    try
    {
      var uploader = new SerialUploader($"http://localhost:{port}/suserver/site");
      String fetched = null;
      for (int i = 0; i < 50 && fetched == null; i++)
      {
        Thread.Sleep(100);
        fetched = uploader.FetchRemote();
      }

      uploader.LoadSerials(fetched);

      Assert.Equal(new[] { "Other:OTHER-3333", "Tool:TOOL-1111" }, uploader.Snapshot().Keys.OrderBy(k => k));
    }
    finally
    {
      server.Kill();
      File.Delete(data);
    }
  }
}
