using System;
using System.IO;
using Xunit;

public class LanguageListTests
{
    [Fact]
    public void LanguagesAreTheTxtFilesBesideTheLibrary()
    {
        var dir = Path.Combine(Path.GetDirectoryName(typeof(Localizator.SG).Assembly.Location), "Languages");
        Directory.CreateDirectory(dir);
        try
        {
            File.WriteAllText(Path.Combine(dir, "German.txt"), "1001 Hallo\n");
            File.WriteAllText(Path.Combine(dir, "French.txt"), "1001 Bonjour\n");
            File.WriteAllText(Path.Combine(dir, "notes.doc"), "");
            var languages = Localizator.Localizator.GetAvailableLanguages();
            Array.Sort(languages);
            Assert.Equal(new[] { "French", "German" }, languages);
        }
        finally
        {
            Directory.Delete(dir, true);
        }
    }
}
