<%@ WebService Class="CALSANEX.XIA.Automation.PlugIn.XIAAutomation" %>
