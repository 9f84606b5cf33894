// Stand-in for the head-office web service host: starts the SOAP responder on 127.0.0.1:<port> over the head-office database.
using System;
using System.Threading;

namespace WebService
{
    public static class Program
    {
        public static int Main(string[] args)
        {
            if (args.Length < 2)
            {
                Console.Error.WriteLine("usage: mono WebService.exe <port> <sqlConnectionString>");
                return 2;
            }
            var responder = new SoapResponder(int.Parse(args[0]), new HeadOffice(args[1]));
            responder.Start();
            Console.WriteLine("listening on 127.0.0.1:" + responder.Port);
            Console.Out.Flush();
            Thread.Sleep(Timeout.Infinite);
            return 0;
        }
    }
}
