using System.Diagnostics;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using Xunit;

public class WaitFormTests
{
    [Fact]
    public void AWaitFormClosesWhenItsWorkEndsThoughAnotherWasShownSince()
    {
        var firstDone = new ManualResetEvent(false);
        var secondDone = new ManualResetEvent(false);
        WaitForm.ShowWaitForm("first", () => Thread.Sleep(2000), () => firstDone.Set());
        Thread.Sleep(300);
        WaitForm.ShowWaitForm("second", () => Thread.Sleep(300), () => secondDone.Set());
        Assert.True(secondDone.WaitOne(10000));
        Assert.True(firstDone.WaitOne(10000));
        var clock = Stopwatch.StartNew();
        while (Application.OpenForms.OfType<WaitForm>().Any() && clock.ElapsedMilliseconds < 5000)
        {
            Thread.Sleep(100);
        }
        Assert.Empty(Application.OpenForms.OfType<WaitForm>());
    }
}
