<%@ WebService Language="C#" Class="wsWinProc.ProcessService" %>
// Stand-in for 007's Windows-services SOAP service (http://localhost/wsWinProc/Service1.asmx):
// keeps a small table of named services in memory; Stop/Start change a service's status and say
// whether they did. An index outside the table gives no service and False.
using System.Web.Services;

namespace wsWinProc
{
    public class ServiceClass
    {
        public string ServiceName;
        public string ServiceStatus;
    }

    [WebService(Namespace = "http://tempuri.org/")]
    [WebServiceBinding(Name = "ProcessServiceSoap", Namespace = "http://tempuri.org/")]
    public class ProcessService : WebService
    {
        static readonly string[] names = { "Alerter", "EventLog", "Schedule", "Spooler", "W3SVC" };
        static readonly string[] status = { "Running", "Running", "Running", "Running", "Running" };

        static bool InTable(int index) { return index >= 0 && index < names.Length; }

        [WebMethod]
        public int ProcessCount() { return names.Length; }

        [WebMethod]
        public ServiceClass ViewProcess(int index)
        {
            lock (status)
            {
                if (!InTable(index)) return null;
                ServiceClass s = new ServiceClass();
                s.ServiceName = names[index];
                s.ServiceStatus = status[index];
                return s;
            }
        }

        [WebMethod]
        public bool StopProcess(int index) { return Change(index, "Running", "Stopped"); }

        [WebMethod]
        public bool StartProcess(int index) { return Change(index, "Stopped", "Running"); }

        static bool Change(int index, string from, string to)
        {
            lock (status)
            {
                if (!InTable(index) || status[index] != from) return false;
                status[index] = to;
                return true;
            }
        }
    }
}
