<%@ Page Language="C#" AutoEventWireup="false" Inherits="EvvaLin.Main" %>
<html><head><title>EvvaLin Mobile</title><meta name="viewport" content="width=device-width" /></head><body>
<mobile:Form id="frmMain" runat="server">
<mobile:Image id="Image1" runat="server" /><br />
<mobile:Label id="lblStatus" runat="server" /><br />
<mobile:Link id="lnkMsgs" runat="server" NavigateUrl="/EvvaLin/Mobile/msgs.aspx" Text="Messages" />
<mobile:Link id="lnkNewTickets" runat="server" NavigateUrl="/EvvaLin/Mobile/newtickets.aspx" Text="New Tickets" />
Tickets: <mobile:SelectionList id="lstTickets" runat="server" /> <mobile:Command id="btnTicket" runat="server" Text="View" /><br />
Finish: <mobile:SelectionList id="lstFTickets" runat="server" /> <mobile:Command id="btnFTicket" runat="server" Text="Go" /><br />
Time slip: <mobile:SelectionList id="lstNewTimers" runat="server" /> <mobile:Command id="btnTimeslip" runat="server" Text="New" /><br />
Timers: <mobile:SelectionList id="lstTimers" runat="server" /> <mobile:Command id="btnTimers" runat="server" Text="View" /><br />
Start: <mobile:SelectionList id="lstStartTimers" runat="server" /> <mobile:Command id="btnStartTimer" runat="server" Text="Start" /><br />
Stop: <mobile:SelectionList id="lstStopTimers" runat="server" /> <mobile:Command id="btnStopTimer" runat="server" Text="Stop" /><br />
Clients: <mobile:SelectionList id="lstClients" runat="server" /> <mobile:Command id="btnClient" runat="server" Text="View" /><br />
I'm at: <mobile:SelectionList id="lstAtClients" runat="server" /> <mobile:Command id="btnAtClient" runat="server" Text="Set" /><br />
<mobile:Command id="Command1" runat="server" Text="Log out" />
</mobile:Form></body></html>
