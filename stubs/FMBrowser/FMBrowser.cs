// Stand-in for FMBrowser.exe, the helper that reports the page open in a browser to MelnoRex.
// Usage: FMBrowser.exe iexplore|firefox|opera. No browser runs here: the page's URL is the first
// line of FMBrowser.url beside the exe. It sends "<browser> <url>" on DataInter channel 1.
using System;
using System.IO;
using System.Linq;
using System.Reflection;
using Microsoft.VisualBasic;

namespace FMBrowser
{
    internal static class Program
    {
        // Started by a path written with "\", Mono takes the folder above this one as the base: the
        // URL file and the libraries are looked for beside this exe instead.
        private static readonly string Folder = Path.GetDirectoryName(typeof(Program).Assembly.Location.Replace('\\', '/'));

        private static void Main(string[] args)
        {
            AppDomain.CurrentDomain.AssemblyResolve += (sender, e) => Assembly.LoadFrom(Path.Combine(Folder, new AssemblyName(e.Name).Name + ".dll"));
            Send(args);
        }

        private static void Send(string[] args)
        {
            string file = Path.Combine(Folder, "FMBrowser.url");
            if (args.Length == 0 || !File.Exists(file))
            {
                return;
            }
            string url = (File.ReadLines(file).FirstOrDefault() ?? "").Trim();
            if (url.Length == 0)
            {
                return;
            }
            var channel = (DataInter._uDataInter)Interaction.CreateObject("DataInter.uDataInter");
            channel.Connect(1);
            string data = args[0] + " " + url;
            channel.SendData(ref data, true);
            channel.Finish();
        }
    }
}
