// Stand-in for the update host that Main.vb asks on start, which can't be had here. Started with
// the newest version of each app, e.g. "sysinfo=3.1", it listens on this machine's port 80 and
// answers GET /appvers.php?a=APP&v=VERSION with "true" when APP's newest version is greater than
// VERSION, else "false", and prints each such request. A hosts-file line points the update host's name at this machine.
using System;
using System.Linq;
using System.Net;
using System.Text;

var newest = args.Select(arg => arg.Split('=')).ToDictionary(pair => pair[0], pair => Version.Parse(pair[1]));
var listener = new HttpListener();
listener.Prefixes.Add("http://*:80/");
listener.Start();
Console.WriteLine("Listening on port 80");
while (true)
{
    var context = listener.GetContext();
    var query = context.Request.QueryString;
    if (context.Request.Url.AbsolutePath != "/appvers.php" || query["a"] == null || !Version.TryParse(query["v"], out var asked))
    {
        context.Response.StatusCode = 404;
        context.Response.Close();
        continue;
    }
    var answer = newest.TryGetValue(query["a"], out var version) && version > asked ? "true" : "false";
    Console.WriteLine(context.Request.Url.PathAndQuery + " -> " + answer);
    context.Response.Close(Encoding.ASCII.GetBytes(answer), false);
}
