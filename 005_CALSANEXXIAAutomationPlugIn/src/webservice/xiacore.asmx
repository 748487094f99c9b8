<%@ WebService Class="CALSANEX.XIA.Automation.PlugIn.XIACore" %>
