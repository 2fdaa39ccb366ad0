using System;

static class Program
{
  [STAThread]
  static void Main()
  {
    TrayApp.RunTray();
  }
}
