/*
 * Runs the tray application. RunTray starts a background worker and shows a tray icon whose
 * double-click or Licenses item opens a ResultForm with the cache's HTML table, then blocks in
 * Application.Run until Exit. The worker loads saved serials from the local XML file, then every
 * 60 seconds pulls remote data, merges it, prints the table and rewrites the file. The static
 * m_startedCollector flag links the two: RunTray sets it before starting the worker and clears it
 * when the message loop ends, so the worker saves once more and stops.
 */
using System;
using System.IO;
using System.Windows.Forms;
using System.Threading;
using System.Xml.Serialization;
using BrateNix.SUCollector;

class TrayApp
{
  private const String filePath = "ellipter.xml";
  private static bool m_startedCollector = false;
  private static NotifyIcon m_icon;
  private static SerialUploader myBits;

    #region static methods

  public static void RunTray()
    {
      // Must be set before the thread starts, or the worker's loop would be skipped at once.
      m_startedCollector = true;

      Thread collector = new Thread(RunWorker);
      collector.Start();
      m_icon = new NotifyIcon();
      m_icon.Icon = new System.Drawing.Icon("favicon.ico");
      m_icon.DoubleClick += new EventHandler(IconDoubleClick);
      m_icon.ContextMenu = new ContextMenu(new MenuItem[]{
        new MenuItem("Licenses", ShowLicenses),
        new MenuItem("Exit", ExitAction)
      });
      m_icon.Visible = true;
      Application.Run();
      m_icon.Visible = false;
      m_startedCollector = false;
    }

    private static void ExitAction(object sender, EventArgs e)
    {
        Application.Exit();
    }

    private static void ShowLicenses(object sender, EventArgs e)
    {
      // myBits is assigned by RunWorker on the worker thread; each opening shows a fresh export of
      // the cache.
      new ResultForm(myBits.ExportText()).Show();
    }

    private static void IconDoubleClick(object sender, EventArgs e)
    {
        ShowLicenses(null, null);
    }

    public static void RunWorker()
    {

      int iterations = 0;
      try
      {
        // This loads the XML to memory and pulls new data every 60 secs.
        myBits = new SerialUploader("http://localhost/suserver/site");

        String monitorFileContents = null;

        // Check if it should consume the local file by reading xml.
        if (File.Exists("ellipter.xml"))
        {
          // Read the local file.
          monitorFileContents = myBits.ReadFile("ellipter.xml");
        }
        else
        {
          Console.WriteLine("got no file");
        }

        if (monitorFileContents != null)
        {
          // When the content does not start with '<', the first three characters are dropped so
          // that the text passed to LoadSerials begins with the XML.
          if (monitorFileContents[0] != '<') { monitorFileContents = monitorFileContents.Substring(3); }
          myBits.LoadSerials(monitorFileContents);
        }

        // Check. When tool shutdown, stop loop.
        while (m_startedCollector)
        {
          try
          {
            // Look for more data on the querying server.
            monitorFileContents = myBits.FetchRemote();
            // A failed fetch (null) or an empty reply is skipped, but the file is still rewritten
            // from the cache.
            if (!String.IsNullOrEmpty(monitorFileContents))
            {
              myBits.LoadSerials(monitorFileContents);
            }

            Console.WriteLine("out here");
            Console.WriteLine(myBits.ExportText());
            myBits.WriteFile(myBits.ExportXml(), "ellipter.xml");
          }
          catch (Exception t)
          {
            Console.WriteLine(t);
          }

          iterations = 0;
          // Waits in 100 ms steps, 600 steps making 60 seconds, so clearing the flag ends the wait
          // within about 100 ms instead of after a full minute.
          while (m_startedCollector)
          {
            ++iterations;
            if (iterations > 600) { break; } // 60 seconds.
            Thread.Sleep(100);
          }
        }

        // Final save after the flag is cleared, so the cache's last state is kept on disk.
        myBits.WriteFile(myBits.ExportXml(), "ellipter.xml");
        Console.WriteLine("save 2");
      }
      catch (Exception e)
      {
        Console.WriteLine(e);
        // Failures outside the inner try, such as a file that cannot be read, are shown in a
        // message box and end the message loop.
        MessageBox.Show(e.ToString(), filePath, MessageBoxButtons.OK, MessageBoxIcon.Error);
        Application.Exit();
      }

    }

    
    /// <summary>
    /// Sends one fixed blacklist report through SerialReporter and prints the reply; Report already
    /// turns its own errors into a string.
    /// </summary>
    public static void SendTestReport()
    {
      try
      {
        SerialReporter testCall = new SerialReporter("http://localhost/suserver/importdata.php", "Rape", "0.0.0.1");
        String result = testCall.Report();

        System.Console.WriteLine(result);
      }
      catch (Exception e)
      {
        System.Console.WriteLine(e);
      }
    }

    #endregion
}
