<%@ WebService Class="Elsazo.ClientApps.ClickToShip.WebServices.Service" %>
