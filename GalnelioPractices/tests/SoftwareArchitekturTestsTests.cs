/*
 * Tests two checks over project files.
 * TesteIntermediateOutputPathBeiAllenVisualStudioProjektDateien reports per file whether each
 * configuration's IntermediateOutputPath passes. TesteVerweiseInformationen compares the
 * references of several projects and returns one message per finding. Projekt writes a small
 * project file into a temporary folder that the constructor creates and Dispose deletes. xUnit
 * makes a new instance for each test, so each test gets its own folder.
 */
using System;
using System.Collections.Generic;
using System.IO;
using Galnelio.Practices.testing;
using Xunit;

namespace Galnelio.Practices.Tests
{
    public class SoftwareArchitekturTestsTests : IDisposable
    {
        /// <summary>
        /// The Guid makes the folder name unique, so runs do not share files.
        /// </summary>
        private readonly string m_Ordner = Path.Combine(Path.GetTempPath(), "Architektur" + Guid.NewGuid().ToString("N"));

        public SoftwareArchitekturTestsTests()
        {
            Directory.CreateDirectory(m_Ordner);
        }

        public void Dispose()
        {
            Directory.Delete(m_Ordner, true);
        }

        /// <summary>
        /// p_IntermediateOutputPath fills only the Debug group, while Release always gets
        /// ..\..\..\obj\. p_Verweis is inserted after the System reference, which the tests pass as
        /// ignored.
        /// </summary>
        private string Projekt(string p_Name, string p_IntermediateOutputPath, string p_Verweis)
        {
            string datei = Path.Combine(m_Ordner, p_Name);
            File.WriteAllText(datei,
                "<?xml version=\"1.0\" encoding=\"utf-8\"?>\n" +
                "<Project ToolsVersion=\"4.0\" xmlns=\"http://schemas.microsoft.com/developer/msbuild/2003\">\n" +
                "  <PropertyGroup>\n    <OutputType>Library</OutputType>\n  </PropertyGroup>\n" +
                "  <PropertyGroup Condition=\" '$(Configuration)|$(Platform)' == 'Debug|AnyCPU' \">\n" +
                "    <OutputPath>bin\\Debug\\</OutputPath>\n" +
                "    <IntermediateOutputPath>" + p_IntermediateOutputPath + "</IntermediateOutputPath>\n" +
                "  </PropertyGroup>\n" +
                "  <PropertyGroup Condition=\" '$(Configuration)|$(Platform)' == 'Release|AnyCPU' \">\n" +
                "    <IntermediateOutputPath>..\\..\\..\\obj\\</IntermediateOutputPath>\n" +
                "  </PropertyGroup>\n" +
                "  <ItemGroup>\n    <Reference Include=\"System\" />\n" + p_Verweis +
                "    <ProjectReference Include=\"..\\Other\\Other.csproj\" />\n  </ItemGroup>\n" +
                "</Project>\n");
            return datei;
        }

        [Fact]
        public void IntermediateOutputPath_RightAndWrong()
        {
            // Gut uses ..\..\..\obj\ in both configurations, Schlecht uses obj\ in Debug. Each
            // result tuple holds a pass flag, a number expected to be 1 for Gut, and a message
            // that names Debug|AnyCPU for Schlecht.
            string gut = Projekt("Gut.csproj", @"..\..\..\obj\", "");
            string schlecht = Projekt("Schlecht.vbproj", @"obj\", "");

            Dictionary<string, Tuple<bool, int, string>> result =
                SoftwareArchitekturTests.TesteIntermediateOutputPathBeiAllenVisualStudioProjektDateien(new[] { gut, schlecht });

            Assert.True(result[gut].Item1);
            Assert.Equal(1, result[gut].Item2);
            Assert.False(result[schlecht].Item1);
            Assert.Contains("Debug|AnyCPU", result[schlecht].Item3);
            // An empty file list throws instead of giving an empty result.
            Assert.Throws<ArgumentOutOfRangeException>(() =>
                SoftwareArchitekturTests.TesteIntermediateOutputPathBeiAllenVisualStudioProjektDateien(new string[0]));
        }

        [Fact]
        public void Verweise_PassingAndFailingProjects()
        {
            // This reference has SpecificVersion False and a HintPath. A and B carry the same one,
            // so no message is expected.
            const string verweisGut =
                "    <Reference Include=\"Calc\">\n      <SpecificVersion>False</SpecificVersion>\n      <HintPath>..\\lib\\Calc.dll</HintPath>\n    </Reference>\n";
            string a = Projekt("A.csproj", @"..\..\..\obj\", verweisGut);
            string b = Projekt("B.csproj", @"..\..\..\obj\", verweisGut);
            var ignorieren = new[] { "System" };

            Assert.Empty(SoftwareArchitekturTests.TesteVerweiseInformationen(new[] { a, b }, ignorieren));

            // C references Calc twice. The first has version and culture in Include,
            // SpecificVersion True and no HintPath. The second has a HintPath to another folder
            // and no SpecificVersion. Against A this gives the five messages checked below.
            string c = Projekt("C.csproj", @"..\..\..\obj\",
                "    <Reference Include=\"Calc, Version=1.0.0.0, Culture=neutral\">\n      <SpecificVersion>True</SpecificVersion>\n    </Reference>\n" +
                "    <Reference Include=\"Calc\">\n      <HintPath>..\\anders\\Calc.dll</HintPath>\n    </Reference>\n");

            List<string> result = SoftwareArchitekturTests.TesteVerweiseInformationen(new[] { a, c }, ignorieren);

            Assert.Equal(5, result.Count);
            Assert.Contains(result, m => m.Contains("mit zusätzlichen Angaben zur Plattform und Versionsnummer"));
            Assert.Contains(result, m => m.Contains("SpecificVersion = true"));
            Assert.Contains(result, m => m.Contains("SpecificVersion nicht vorhanden"));
            Assert.Contains(result, m => m.Contains("HintPath nicht vorhanden"));
            Assert.Contains(result, m => m.Contains("unterschiedliche Werte beim HintPath"));
        }
    }
}
