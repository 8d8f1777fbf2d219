// Stand-in for SHDocVw's ShellUIHelper, ready states and command ids (Internet Explorer); not the vendor's
// code. Favorites are Internet shortcut files in a folder the program names.
namespace SHDocVw
{
    using System;
    using System.Diagnostics;
    using System.IO;
    using System.Linq;

    public enum tagREADYSTATE
    {
        READYSTATE_UNINITIALIZED = 0,
        READYSTATE_LOADING = 1,
        READYSTATE_INTERACTIVE = 3,
        READYSTATE_COMPLETE = 4
    }

    public enum OLECMDID
    {
        OLECMDID_PRINT = 6,
        OLECMDID_ZOOM = 19
    }

    public enum OLECMDEXECOPT
    {
        OLECMDEXECOPT_DODEFAULT = 0,
        OLECMDEXECOPT_DONTPROMPTUSER = 2
    }

    public class ShellUIHelper
    {
        /// <summary>The favorites folder; the program sets it at start (default ~/Favorites).</summary>
        public static string FavoritesFolder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Favorites");

        /// <summary>Writes "Title.url" pointing to URL into the favorites folder, as Functions.CreateHyperlink does.</summary>
        public void AddFavorite(string URL, ref object Title)
        {
            string name = Convert.ToString(Title);
            if (string.IsNullOrWhiteSpace(name))
            {
                name = URL;
            }
            // Characters a Windows file name cannot hold.
            name = new string(name.Where(c => "\\/:*?\"<>|".IndexOf(c) < 0 && !char.IsControl(c)).ToArray()).Trim();
            Directory.CreateDirectory(FavoritesFolder);
            File.WriteAllText(Path.Combine(FavoritesFolder, name + ".url"), "[Internetshortcut]\r\nURL=" + URL + "\r\n");
        }

        /// <summary>"OrganizeFavorites" opens the favorites folder with xdg-open when there is one.</summary>
        public object ShowBrowserUI(string bstrName, ref object pvarIn)
        {
            if (bstrName == "OrganizeFavorites")
            {
                string opener = (Environment.GetEnvironmentVariable("PATH") ?? "").Split(':')
                    .Select(folder => Path.Combine(folder, "xdg-open")).FirstOrDefault(File.Exists);
                if (opener != null)
                {
                    Directory.CreateDirectory(FavoritesFolder);
                    Process.Start(new ProcessStartInfo(opener, "\"" + FavoritesFolder + "\"") { UseShellExecute = false });
                }
            }
            return null;
        }
    }
}
