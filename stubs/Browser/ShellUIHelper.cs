// Stand-in for SHDocVw's ShellUIHelper and command ids (Internet Explorer); not the vendor's
// code. Favorites are Internet shortcut files in the user's Favorites folder.
namespace SHDocVw
{
    using System;
    using System.Diagnostics;
    using System.IO;
    using System.Linq;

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
        // The shell's Favorites folder, which Mono leaves empty: ~/Favorites, as the program takes it.
        private static readonly string FavoritesFolder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Favorites");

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
