// Stand-in for help/pptview.exe, the presentation viewer that shows the lectures. The viewer is a
// host program that can't be had here: this only opens a window that says so and lists the
// arguments it was started with.
using System;
using System.Windows.Forms;

static class Pptview
{
    [STAThread]
    static void Main(string[] args)
    {
        Label poruka = new Label();
        poruka.Dock = DockStyle.Fill;
        poruka.Text = "Stand-in for the lecture viewer (pptview.exe).\r\n\r\nArguments: " +
                      (args.Length == 0 ? "(none)" : string.Join(" ", args));
        Form prozor = new Form();
        prozor.Text = "pptview (stand-in)";
        prozor.Controls.Add(poruka);
        Application.Run(prozor);
    }
}
