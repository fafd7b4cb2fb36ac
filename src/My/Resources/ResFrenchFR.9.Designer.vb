Namespace My.Resources

    Partial Friend Class ResFrenchFR

        Friend Shared ReadOnly Property T1509() As String
            Get
                Return ResourceManager.GetString("T1509", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1510() As String
            Get
                Return ResourceManager.GetString("T1510", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1511() As String
            Get
                Return ResourceManager.GetString("T1511", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1512() As String
            Get
                Return ResourceManager.GetString("T1512", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1513() As String
            Get
                Return ResourceManager.GetString("T1513", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1514() As String
            Get
                Return ResourceManager.GetString("T1514", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1515() As String
            Get
                Return ResourceManager.GetString("T1515", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1516() As String
            Get
                Return ResourceManager.GetString("T1516", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1517() As String
            Get
                Return ResourceManager.GetString("T1517", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1518() As String
            Get
                Return ResourceManager.GetString("T1518", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1519() As String
            Get
                Return ResourceManager.GetString("T1519", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1520() As String
            Get
                Return ResourceManager.GetString("T1520", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1521() As String
            Get
                Return ResourceManager.GetString("T1521", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1522() As String
            Get
                Return ResourceManager.GetString("T1522", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1523() As String
            Get
                Return ResourceManager.GetString("T1523", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1524() As String
            Get
                Return ResourceManager.GetString("T1524", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1525() As String
            Get
                Return ResourceManager.GetString("T1525", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1526() As String
            Get
                Return ResourceManager.GetString("T1526", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1527() As String
            Get
                Return ResourceManager.GetString("T1527", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1528() As String
            Get
                Return ResourceManager.GetString("T1528", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1529() As String
            Get
                Return ResourceManager.GetString("T1529", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1530() As String
            Get
                Return ResourceManager.GetString("T1530", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1531() As String
            Get
                Return ResourceManager.GetString("T1531", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1532() As String
            Get
                Return ResourceManager.GetString("T1532", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1533() As String
            Get
                Return ResourceManager.GetString("T1533", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1534() As String
            Get
                Return ResourceManager.GetString("T1534", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1535() As String
            Get
                Return ResourceManager.GetString("T1535", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1536() As String
            Get
                Return ResourceManager.GetString("T1536", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1537() As String
            Get
                Return ResourceManager.GetString("T1537", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1538() As String
            Get
                Return ResourceManager.GetString("T1538", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1539() As String
            Get
                Return ResourceManager.GetString("T1539", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1540() As String
            Get
                Return ResourceManager.GetString("T1540", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1541() As String
            Get
                Return ResourceManager.GetString("T1541", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1542() As String
            Get
                Return ResourceManager.GetString("T1542", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1543() As String
            Get
                Return ResourceManager.GetString("T1543", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1544() As String
            Get
                Return ResourceManager.GetString("T1544", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1545() As String
            Get
                Return ResourceManager.GetString("T1545", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1546() As String
            Get
                Return ResourceManager.GetString("T1546", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1547() As String
            Get
                Return ResourceManager.GetString("T1547", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1548() As String
            Get
                Return ResourceManager.GetString("T1548", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1549() As String
            Get
                Return ResourceManager.GetString("T1549", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1550() As String
            Get
                Return ResourceManager.GetString("T1550", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1551() As String
            Get
                Return ResourceManager.GetString("T1551", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1552() As String
            Get
                Return ResourceManager.GetString("T1552", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1553() As String
            Get
                Return ResourceManager.GetString("T1553", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1554() As String
            Get
                Return ResourceManager.GetString("T1554", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1555() As String
            Get
                Return ResourceManager.GetString("T1555", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1556() As String
            Get
                Return ResourceManager.GetString("T1556", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1557() As String
            Get
                Return ResourceManager.GetString("T1557", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1558() As String
            Get
                Return ResourceManager.GetString("T1558", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1559() As String
            Get
                Return ResourceManager.GetString("T1559", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1560() As String
            Get
                Return ResourceManager.GetString("T1560", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1561() As String
            Get
                Return ResourceManager.GetString("T1561", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1562() As String
            Get
                Return ResourceManager.GetString("T1562", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1563() As String
            Get
                Return ResourceManager.GetString("T1563", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1564() As String
            Get
                Return ResourceManager.GetString("T1564", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1565() As String
            Get
                Return ResourceManager.GetString("T1565", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1566() As String
            Get
                Return ResourceManager.GetString("T1566", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1567() As String
            Get
                Return ResourceManager.GetString("T1567", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1568() As String
            Get
                Return ResourceManager.GetString("T1568", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1569() As String
            Get
                Return ResourceManager.GetString("T1569", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1570() As String
            Get
                Return ResourceManager.GetString("T1570", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1571() As String
            Get
                Return ResourceManager.GetString("T1571", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1572() As String
            Get
                Return ResourceManager.GetString("T1572", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1573() As String
            Get
                Return ResourceManager.GetString("T1573", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1574() As String
            Get
                Return ResourceManager.GetString("T1574", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1575() As String
            Get
                Return ResourceManager.GetString("T1575", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1576() As String
            Get
                Return ResourceManager.GetString("T1576", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1577() As String
            Get
                Return ResourceManager.GetString("T1577", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1578() As String
            Get
                Return ResourceManager.GetString("T1578", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1579() As String
            Get
                Return ResourceManager.GetString("T1579", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1580() As String
            Get
                Return ResourceManager.GetString("T1580", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1581() As String
            Get
                Return ResourceManager.GetString("T1581", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1582() As String
            Get
                Return ResourceManager.GetString("T1582", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1583() As String
            Get
                Return ResourceManager.GetString("T1583", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1584() As String
            Get
                Return ResourceManager.GetString("T1584", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1585() As String
            Get
                Return ResourceManager.GetString("T1585", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1586() As String
            Get
                Return ResourceManager.GetString("T1586", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1587() As String
            Get
                Return ResourceManager.GetString("T1587", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1588() As String
            Get
                Return ResourceManager.GetString("T1588", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1589() As String
            Get
                Return ResourceManager.GetString("T1589", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1590() As String
            Get
                Return ResourceManager.GetString("T1590", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1591() As String
            Get
                Return ResourceManager.GetString("T1591", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1592() As String
            Get
                Return ResourceManager.GetString("T1592", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1593() As String
            Get
                Return ResourceManager.GetString("T1593", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1594() As String
            Get
                Return ResourceManager.GetString("T1594", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1595() As String
            Get
                Return ResourceManager.GetString("T1595", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1596() As String
            Get
                Return ResourceManager.GetString("T1596", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1597() As String
            Get
                Return ResourceManager.GetString("T1597", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1598() As String
            Get
                Return ResourceManager.GetString("T1598", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1599() As String
            Get
                Return ResourceManager.GetString("T1599", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1600() As String
            Get
                Return ResourceManager.GetString("T1600", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1601() As String
            Get
                Return ResourceManager.GetString("T1601", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1602() As String
            Get
                Return ResourceManager.GetString("T1602", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1603() As String
            Get
                Return ResourceManager.GetString("T1603", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1604() As String
            Get
                Return ResourceManager.GetString("T1604", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1605() As String
            Get
                Return ResourceManager.GetString("T1605", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1606() As String
            Get
                Return ResourceManager.GetString("T1606", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1607() As String
            Get
                Return ResourceManager.GetString("T1607", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1608() As String
            Get
                Return ResourceManager.GetString("T1608", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1609() As String
            Get
                Return ResourceManager.GetString("T1609", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1610() As String
            Get
                Return ResourceManager.GetString("T1610", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1611() As String
            Get
                Return ResourceManager.GetString("T1611", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1612() As String
            Get
                Return ResourceManager.GetString("T1612", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1613() As String
            Get
                Return ResourceManager.GetString("T1613", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1614() As String
            Get
                Return ResourceManager.GetString("T1614", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1615() As String
            Get
                Return ResourceManager.GetString("T1615", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1616() As String
            Get
                Return ResourceManager.GetString("T1616", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1617() As String
            Get
                Return ResourceManager.GetString("T1617", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1618() As String
            Get
                Return ResourceManager.GetString("T1618", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1619() As String
            Get
                Return ResourceManager.GetString("T1619", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1620() As String
            Get
                Return ResourceManager.GetString("T1620", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1621() As String
            Get
                Return ResourceManager.GetString("T1621", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1622() As String
            Get
                Return ResourceManager.GetString("T1622", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1623() As String
            Get
                Return ResourceManager.GetString("T1623", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1624() As String
            Get
                Return ResourceManager.GetString("T1624", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1625() As String
            Get
                Return ResourceManager.GetString("T1625", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1626() As String
            Get
                Return ResourceManager.GetString("T1626", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1627() As String
            Get
                Return ResourceManager.GetString("T1627", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1628() As String
            Get
                Return ResourceManager.GetString("T1628", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1629() As String
            Get
                Return ResourceManager.GetString("T1629", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1630() As String
            Get
                Return ResourceManager.GetString("T1630", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1631() As String
            Get
                Return ResourceManager.GetString("T1631", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1632() As String
            Get
                Return ResourceManager.GetString("T1632", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1633() As String
            Get
                Return ResourceManager.GetString("T1633", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1634() As String
            Get
                Return ResourceManager.GetString("T1634", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1635() As String
            Get
                Return ResourceManager.GetString("T1635", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1636() As String
            Get
                Return ResourceManager.GetString("T1636", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1637() As String
            Get
                Return ResourceManager.GetString("T1637", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1638() As String
            Get
                Return ResourceManager.GetString("T1638", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1639() As String
            Get
                Return ResourceManager.GetString("T1639", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1640() As String
            Get
                Return ResourceManager.GetString("T1640", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1641() As String
            Get
                Return ResourceManager.GetString("T1641", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1642() As String
            Get
                Return ResourceManager.GetString("T1642", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1643() As String
            Get
                Return ResourceManager.GetString("T1643", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1644() As String
            Get
                Return ResourceManager.GetString("T1644", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1645() As String
            Get
                Return ResourceManager.GetString("T1645", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1646() As String
            Get
                Return ResourceManager.GetString("T1646", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1647() As String
            Get
                Return ResourceManager.GetString("T1647", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1648() As String
            Get
                Return ResourceManager.GetString("T1648", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1649() As String
            Get
                Return ResourceManager.GetString("T1649", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1650() As String
            Get
                Return ResourceManager.GetString("T1650", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1651() As String
            Get
                Return ResourceManager.GetString("T1651", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1652() As String
            Get
                Return ResourceManager.GetString("T1652", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1653() As String
            Get
                Return ResourceManager.GetString("T1653", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1654() As String
            Get
                Return ResourceManager.GetString("T1654", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1655() As String
            Get
                Return ResourceManager.GetString("T1655", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1656() As String
            Get
                Return ResourceManager.GetString("T1656", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1657() As String
            Get
                Return ResourceManager.GetString("T1657", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1658() As String
            Get
                Return ResourceManager.GetString("T1658", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1659() As String
            Get
                Return ResourceManager.GetString("T1659", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1660() As String
            Get
                Return ResourceManager.GetString("T1660", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1661() As String
            Get
                Return ResourceManager.GetString("T1661", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1662() As String
            Get
                Return ResourceManager.GetString("T1662", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1663() As String
            Get
                Return ResourceManager.GetString("T1663", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1664() As String
            Get
                Return ResourceManager.GetString("T1664", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1665() As String
            Get
                Return ResourceManager.GetString("T1665", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1666() As String
            Get
                Return ResourceManager.GetString("T1666", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1667() As String
            Get
                Return ResourceManager.GetString("T1667", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1668() As String
            Get
                Return ResourceManager.GetString("T1668", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1669() As String
            Get
                Return ResourceManager.GetString("T1669", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1670() As String
            Get
                Return ResourceManager.GetString("T1670", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1671() As String
            Get
                Return ResourceManager.GetString("T1671", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1672() As String
            Get
                Return ResourceManager.GetString("T1672", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1673() As String
            Get
                Return ResourceManager.GetString("T1673", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1674() As String
            Get
                Return ResourceManager.GetString("T1674", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1675() As String
            Get
                Return ResourceManager.GetString("T1675", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1676() As String
            Get
                Return ResourceManager.GetString("T1676", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1677() As String
            Get
                Return ResourceManager.GetString("T1677", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1678() As String
            Get
                Return ResourceManager.GetString("T1678", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1679() As String
            Get
                Return ResourceManager.GetString("T1679", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1680() As String
            Get
                Return ResourceManager.GetString("T1680", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1681() As String
            Get
                Return ResourceManager.GetString("T1681", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1682() As String
            Get
                Return ResourceManager.GetString("T1682", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1683() As String
            Get
                Return ResourceManager.GetString("T1683", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1684() As String
            Get
                Return ResourceManager.GetString("T1684", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1685() As String
            Get
                Return ResourceManager.GetString("T1685", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1686() As String
            Get
                Return ResourceManager.GetString("T1686", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1687() As String
            Get
                Return ResourceManager.GetString("T1687", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1688() As String
            Get
                Return ResourceManager.GetString("T1688", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1689() As String
            Get
                Return ResourceManager.GetString("T1689", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1690() As String
            Get
                Return ResourceManager.GetString("T1690", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1691() As String
            Get
                Return ResourceManager.GetString("T1691", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1692() As String
            Get
                Return ResourceManager.GetString("T1692", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1693() As String
            Get
                Return ResourceManager.GetString("T1693", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1694() As String
            Get
                Return ResourceManager.GetString("T1694", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1695() As String
            Get
                Return ResourceManager.GetString("T1695", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1696() As String
            Get
                Return ResourceManager.GetString("T1696", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1697() As String
            Get
                Return ResourceManager.GetString("T1697", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1698() As String
            Get
                Return ResourceManager.GetString("T1698", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1699() As String
            Get
                Return ResourceManager.GetString("T1699", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1700() As String
            Get
                Return ResourceManager.GetString("T1700", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1701() As String
            Get
                Return ResourceManager.GetString("T1701", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1702() As String
            Get
                Return ResourceManager.GetString("T1702", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1703() As String
            Get
                Return ResourceManager.GetString("T1703", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1704() As String
            Get
                Return ResourceManager.GetString("T1704", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1705() As String
            Get
                Return ResourceManager.GetString("T1705", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1706() As String
            Get
                Return ResourceManager.GetString("T1706", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1707() As String
            Get
                Return ResourceManager.GetString("T1707", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1708() As String
            Get
                Return ResourceManager.GetString("T1708", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1709() As String
            Get
                Return ResourceManager.GetString("T1709", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1710() As String
            Get
                Return ResourceManager.GetString("T1710", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1711() As String
            Get
                Return ResourceManager.GetString("T1711", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1712() As String
            Get
                Return ResourceManager.GetString("T1712", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1713() As String
            Get
                Return ResourceManager.GetString("T1713", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1714() As String
            Get
                Return ResourceManager.GetString("T1714", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1715() As String
            Get
                Return ResourceManager.GetString("T1715", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1716() As String
            Get
                Return ResourceManager.GetString("T1716", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1717() As String
            Get
                Return ResourceManager.GetString("T1717", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1718() As String
            Get
                Return ResourceManager.GetString("T1718", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1719() As String
            Get
                Return ResourceManager.GetString("T1719", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1720() As String
            Get
                Return ResourceManager.GetString("T1720", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1721() As String
            Get
                Return ResourceManager.GetString("T1721", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1722() As String
            Get
                Return ResourceManager.GetString("T1722", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1723() As String
            Get
                Return ResourceManager.GetString("T1723", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1724() As String
            Get
                Return ResourceManager.GetString("T1724", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1725() As String
            Get
                Return ResourceManager.GetString("T1725", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1726() As String
            Get
                Return ResourceManager.GetString("T1726", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1727() As String
            Get
                Return ResourceManager.GetString("T1727", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1728() As String
            Get
                Return ResourceManager.GetString("T1728", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1729() As String
            Get
                Return ResourceManager.GetString("T1729", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1730() As String
            Get
                Return ResourceManager.GetString("T1730", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1731() As String
            Get
                Return ResourceManager.GetString("T1731", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1732() As String
            Get
                Return ResourceManager.GetString("T1732", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1733() As String
            Get
                Return ResourceManager.GetString("T1733", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1734() As String
            Get
                Return ResourceManager.GetString("T1734", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1735() As String
            Get
                Return ResourceManager.GetString("T1735", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1736() As String
            Get
                Return ResourceManager.GetString("T1736", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1737() As String
            Get
                Return ResourceManager.GetString("T1737", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1738() As String
            Get
                Return ResourceManager.GetString("T1738", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1739() As String
            Get
                Return ResourceManager.GetString("T1739", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1740() As String
            Get
                Return ResourceManager.GetString("T1740", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1741() As String
            Get
                Return ResourceManager.GetString("T1741", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1742() As String
            Get
                Return ResourceManager.GetString("T1742", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1743() As String
            Get
                Return ResourceManager.GetString("T1743", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1744() As String
            Get
                Return ResourceManager.GetString("T1744", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1745() As String
            Get
                Return ResourceManager.GetString("T1745", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1746() As String
            Get
                Return ResourceManager.GetString("T1746", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1747() As String
            Get
                Return ResourceManager.GetString("T1747", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1748() As String
            Get
                Return ResourceManager.GetString("T1748", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1749() As String
            Get
                Return ResourceManager.GetString("T1749", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1750() As String
            Get
                Return ResourceManager.GetString("T1750", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1751() As String
            Get
                Return ResourceManager.GetString("T1751", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1752() As String
            Get
                Return ResourceManager.GetString("T1752", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1753() As String
            Get
                Return ResourceManager.GetString("T1753", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1754() As String
            Get
                Return ResourceManager.GetString("T1754", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1755() As String
            Get
                Return ResourceManager.GetString("T1755", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1756() As String
            Get
                Return ResourceManager.GetString("T1756", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1757() As String
            Get
                Return ResourceManager.GetString("T1757", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1758() As String
            Get
                Return ResourceManager.GetString("T1758", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1759() As String
            Get
                Return ResourceManager.GetString("T1759", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1760() As String
            Get
                Return ResourceManager.GetString("T1760", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1761() As String
            Get
                Return ResourceManager.GetString("T1761", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1762() As String
            Get
                Return ResourceManager.GetString("T1762", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1763() As String
            Get
                Return ResourceManager.GetString("T1763", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1764() As String
            Get
                Return ResourceManager.GetString("T1764", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1765() As String
            Get
                Return ResourceManager.GetString("T1765", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1766() As String
            Get
                Return ResourceManager.GetString("T1766", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1767() As String
            Get
                Return ResourceManager.GetString("T1767", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1768() As String
            Get
                Return ResourceManager.GetString("T1768", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1769() As String
            Get
                Return ResourceManager.GetString("T1769", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1770() As String
            Get
                Return ResourceManager.GetString("T1770", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1771() As String
            Get
                Return ResourceManager.GetString("T1771", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1772() As String
            Get
                Return ResourceManager.GetString("T1772", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1773() As String
            Get
                Return ResourceManager.GetString("T1773", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1774() As String
            Get
                Return ResourceManager.GetString("T1774", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1775() As String
            Get
                Return ResourceManager.GetString("T1775", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1776() As String
            Get
                Return ResourceManager.GetString("T1776", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1777() As String
            Get
                Return ResourceManager.GetString("T1777", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1778() As String
            Get
                Return ResourceManager.GetString("T1778", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1779() As String
            Get
                Return ResourceManager.GetString("T1779", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1780() As String
            Get
                Return ResourceManager.GetString("T1780", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1781() As String
            Get
                Return ResourceManager.GetString("T1781", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1782() As String
            Get
                Return ResourceManager.GetString("T1782", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
