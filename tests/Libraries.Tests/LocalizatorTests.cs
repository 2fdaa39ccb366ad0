using System.IO;
using Localizator;
using Xunit;

public class LocalizatorTests
{
    [Fact]
    public void LanguageFileLoadsAndTrFormsAgree()
    {
        var file = Path.GetTempFileName();
        File.WriteAllText(file, "// comment\n1001 Hello {0}\r\n1002 World\n");
        SG.InitFromFile(file);
        Assert.Equal("Hello x", SG.Get(1001, "d", "x"));
        Assert.Equal("Hello y", SG.Tr("d", 1001, "y"));
        Assert.Equal("World", Translations.Tr("d", 1002));
        Assert.Equal("fallback", Translator.Tr("fallback", 9999));
    }
}
