// Stand-in for the updater program (see Updater.csproj): shows the version the shell wrote to its
// settings (VB SaveSetting: HKCU\Software\VB and VBA Program Settings\ElveRix\Version) and exits.
using System.Windows.Forms;
using Microsoft.Win32;

static class Program
{
    static void Main(string[] args)
    {
        string current = args.Length > 0 ? args[0] : "";
        string next = "", built = "";
        using (RegistryKey key = Registry.CurrentUser.OpenSubKey(@"Software\VB and VBA Program Settings\ElveRix\Version"))
        {
            if (key != null)
            {
                next = (string)key.GetValue("version", "");
                built = (string)key.GetValue("builddate", "");
            }
        }
        MessageBox.Show("ElveRix " + current + " must be updated to " + next + " (" + built + ").\n" +
                        "This updater stand-in has no update server to install it from.",
                        "Update", MessageBoxButtons.OK, MessageBoxIcon.Information);
    }
}
