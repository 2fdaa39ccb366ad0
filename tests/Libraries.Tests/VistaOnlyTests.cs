using Interfaces;
using Xunit;

public class VistaOnlyTests
{
    [VistaOnly]
    private class VistaTweak { }

    private class AnyTweak { }

    [Fact]
    public void OnlyMarkedClassesBeforeVistaAreVistaOnly()
    {
        var onVista = VistaOnlyAttribute.IsOnVista;
        try
        {
            VistaOnlyAttribute.IsOnVista = false;
            Assert.True(VistaOnlyAttribute.IsVistaOnly(new VistaTweak()));
            Assert.False(VistaOnlyAttribute.IsVistaOnly(new AnyTweak()));
            VistaOnlyAttribute.IsOnVista = true;
            Assert.False(VistaOnlyAttribute.IsVistaOnly(new VistaTweak()));
        }
        finally
        {
            VistaOnlyAttribute.IsOnVista = onVista;
        }
    }
}
