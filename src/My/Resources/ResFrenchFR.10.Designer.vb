Namespace My.Resources

    '''<summary>
    '''  Une classe de ressource fortement typée destinée, entre autres, à la consultation des chaînes localisées.
    '''</summary>
    Partial Friend Class ResFrenchFR

        Friend Shared ReadOnly Property T1783() As String
            Get
                Return ResourceManager.GetString("T1783", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1784() As String
            Get
                Return ResourceManager.GetString("T1784", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1785() As String
            Get
                Return ResourceManager.GetString("T1785", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1786() As String
            Get
                Return ResourceManager.GetString("T1786", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1787() As String
            Get
                Return ResourceManager.GetString("T1787", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1788() As String
            Get
                Return ResourceManager.GetString("T1788", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1789() As String
            Get
                Return ResourceManager.GetString("T1789", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1790() As String
            Get
                Return ResourceManager.GetString("T1790", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1791() As String
            Get
                Return ResourceManager.GetString("T1791", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1792() As String
            Get
                Return ResourceManager.GetString("T1792", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1793() As String
            Get
                Return ResourceManager.GetString("T1793", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1794() As String
            Get
                Return ResourceManager.GetString("T1794", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1795() As String
            Get
                Return ResourceManager.GetString("T1795", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1796() As String
            Get
                Return ResourceManager.GetString("T1796", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1797() As String
            Get
                Return ResourceManager.GetString("T1797", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1798() As String
            Get
                Return ResourceManager.GetString("T1798", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1799() As String
            Get
                Return ResourceManager.GetString("T1799", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1800() As String
            Get
                Return ResourceManager.GetString("T1800", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1801() As String
            Get
                Return ResourceManager.GetString("T1801", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1802() As String
            Get
                Return ResourceManager.GetString("T1802", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1803() As String
            Get
                Return ResourceManager.GetString("T1803", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1804() As String
            Get
                Return ResourceManager.GetString("T1804", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1805() As String
            Get
                Return ResourceManager.GetString("T1805", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1806() As String
            Get
                Return ResourceManager.GetString("T1806", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1807() As String
            Get
                Return ResourceManager.GetString("T1807", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1808() As String
            Get
                Return ResourceManager.GetString("T1808", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1809() As String
            Get
                Return ResourceManager.GetString("T1809", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1810() As String
            Get
                Return ResourceManager.GetString("T1810", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1811() As String
            Get
                Return ResourceManager.GetString("T1811", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1812() As String
            Get
                Return ResourceManager.GetString("T1812", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1813() As String
            Get
                Return ResourceManager.GetString("T1813", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1814() As String
            Get
                Return ResourceManager.GetString("T1814", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1815() As String
            Get
                Return ResourceManager.GetString("T1815", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1816() As String
            Get
                Return ResourceManager.GetString("T1816", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1817() As String
            Get
                Return ResourceManager.GetString("T1817", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1818() As String
            Get
                Return ResourceManager.GetString("T1818", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1819() As String
            Get
                Return ResourceManager.GetString("T1819", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1820() As String
            Get
                Return ResourceManager.GetString("T1820", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1821() As String
            Get
                Return ResourceManager.GetString("T1821", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1822() As String
            Get
                Return ResourceManager.GetString("T1822", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1823() As String
            Get
                Return ResourceManager.GetString("T1823", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1824() As String
            Get
                Return ResourceManager.GetString("T1824", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1825() As String
            Get
                Return ResourceManager.GetString("T1825", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1826() As String
            Get
                Return ResourceManager.GetString("T1826", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1827() As String
            Get
                Return ResourceManager.GetString("T1827", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1828() As String
            Get
                Return ResourceManager.GetString("T1828", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1829() As String
            Get
                Return ResourceManager.GetString("T1829", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1830() As String
            Get
                Return ResourceManager.GetString("T1830", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1831() As String
            Get
                Return ResourceManager.GetString("T1831", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1832() As String
            Get
                Return ResourceManager.GetString("T1832", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1833() As String
            Get
                Return ResourceManager.GetString("T1833", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1834() As String
            Get
                Return ResourceManager.GetString("T1834", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1835() As String
            Get
                Return ResourceManager.GetString("T1835", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1836() As String
            Get
                Return ResourceManager.GetString("T1836", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1837() As String
            Get
                Return ResourceManager.GetString("T1837", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1838() As String
            Get
                Return ResourceManager.GetString("T1838", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1839() As String
            Get
                Return ResourceManager.GetString("T1839", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1840() As String
            Get
                Return ResourceManager.GetString("T1840", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1841() As String
            Get
                Return ResourceManager.GetString("T1841", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1842() As String
            Get
                Return ResourceManager.GetString("T1842", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1843() As String
            Get
                Return ResourceManager.GetString("T1843", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1844() As String
            Get
                Return ResourceManager.GetString("T1844", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1845() As String
            Get
                Return ResourceManager.GetString("T1845", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1846() As String
            Get
                Return ResourceManager.GetString("T1846", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1847() As String
            Get
                Return ResourceManager.GetString("T1847", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1848() As String
            Get
                Return ResourceManager.GetString("T1848", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1849() As String
            Get
                Return ResourceManager.GetString("T1849", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1850() As String
            Get
                Return ResourceManager.GetString("T1850", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1851() As String
            Get
                Return ResourceManager.GetString("T1851", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1852() As String
            Get
                Return ResourceManager.GetString("T1852", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1853() As String
            Get
                Return ResourceManager.GetString("T1853", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1854() As String
            Get
                Return ResourceManager.GetString("T1854", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1855() As String
            Get
                Return ResourceManager.GetString("T1855", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1856() As String
            Get
                Return ResourceManager.GetString("T1856", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1857() As String
            Get
                Return ResourceManager.GetString("T1857", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1858() As String
            Get
                Return ResourceManager.GetString("T1858", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1859() As String
            Get
                Return ResourceManager.GetString("T1859", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1860() As String
            Get
                Return ResourceManager.GetString("T1860", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1861() As String
            Get
                Return ResourceManager.GetString("T1861", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1862() As String
            Get
                Return ResourceManager.GetString("T1862", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1863() As String
            Get
                Return ResourceManager.GetString("T1863", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1864() As String
            Get
                Return ResourceManager.GetString("T1864", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1865() As String
            Get
                Return ResourceManager.GetString("T1865", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1866() As String
            Get
                Return ResourceManager.GetString("T1866", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1867() As String
            Get
                Return ResourceManager.GetString("T1867", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1868() As String
            Get
                Return ResourceManager.GetString("T1868", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1869() As String
            Get
                Return ResourceManager.GetString("T1869", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1870() As String
            Get
                Return ResourceManager.GetString("T1870", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1871() As String
            Get
                Return ResourceManager.GetString("T1871", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1872() As String
            Get
                Return ResourceManager.GetString("T1872", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1873() As String
            Get
                Return ResourceManager.GetString("T1873", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1874() As String
            Get
                Return ResourceManager.GetString("T1874", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1875() As String
            Get
                Return ResourceManager.GetString("T1875", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1876() As String
            Get
                Return ResourceManager.GetString("T1876", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1877() As String
            Get
                Return ResourceManager.GetString("T1877", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1878() As String
            Get
                Return ResourceManager.GetString("T1878", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1879() As String
            Get
                Return ResourceManager.GetString("T1879", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1880() As String
            Get
                Return ResourceManager.GetString("T1880", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1881() As String
            Get
                Return ResourceManager.GetString("T1881", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1882() As String
            Get
                Return ResourceManager.GetString("T1882", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1883() As String
            Get
                Return ResourceManager.GetString("T1883", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1884() As String
            Get
                Return ResourceManager.GetString("T1884", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1885() As String
            Get
                Return ResourceManager.GetString("T1885", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1886() As String
            Get
                Return ResourceManager.GetString("T1886", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1887() As String
            Get
                Return ResourceManager.GetString("T1887", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1888() As String
            Get
                Return ResourceManager.GetString("T1888", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1889() As String
            Get
                Return ResourceManager.GetString("T1889", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1890() As String
            Get
                Return ResourceManager.GetString("T1890", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1891() As String
            Get
                Return ResourceManager.GetString("T1891", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1892() As String
            Get
                Return ResourceManager.GetString("T1892", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1893() As String
            Get
                Return ResourceManager.GetString("T1893", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1894() As String
            Get
                Return ResourceManager.GetString("T1894", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1895() As String
            Get
                Return ResourceManager.GetString("T1895", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1896() As String
            Get
                Return ResourceManager.GetString("T1896", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1897() As String
            Get
                Return ResourceManager.GetString("T1897", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1898() As String
            Get
                Return ResourceManager.GetString("T1898", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1899() As String
            Get
                Return ResourceManager.GetString("T1899", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1900() As String
            Get
                Return ResourceManager.GetString("T1900", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1901() As String
            Get
                Return ResourceManager.GetString("T1901", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1902() As String
            Get
                Return ResourceManager.GetString("T1902", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1903() As String
            Get
                Return ResourceManager.GetString("T1903", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1904() As String
            Get
                Return ResourceManager.GetString("T1904", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1905() As String
            Get
                Return ResourceManager.GetString("T1905", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1906() As String
            Get
                Return ResourceManager.GetString("T1906", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1907() As String
            Get
                Return ResourceManager.GetString("T1907", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1908() As String
            Get
                Return ResourceManager.GetString("T1908", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1909() As String
            Get
                Return ResourceManager.GetString("T1909", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1910() As String
            Get
                Return ResourceManager.GetString("T1910", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1911() As String
            Get
                Return ResourceManager.GetString("T1911", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1912() As String
            Get
                Return ResourceManager.GetString("T1912", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1913() As String
            Get
                Return ResourceManager.GetString("T1913", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1914() As String
            Get
                Return ResourceManager.GetString("T1914", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1915() As String
            Get
                Return ResourceManager.GetString("T1915", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1916() As String
            Get
                Return ResourceManager.GetString("T1916", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1917() As String
            Get
                Return ResourceManager.GetString("T1917", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1918() As String
            Get
                Return ResourceManager.GetString("T1918", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1919() As String
            Get
                Return ResourceManager.GetString("T1919", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1920() As String
            Get
                Return ResourceManager.GetString("T1920", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1921() As String
            Get
                Return ResourceManager.GetString("T1921", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1922() As String
            Get
                Return ResourceManager.GetString("T1922", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1923() As String
            Get
                Return ResourceManager.GetString("T1923", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1924() As String
            Get
                Return ResourceManager.GetString("T1924", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1925() As String
            Get
                Return ResourceManager.GetString("T1925", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1926() As String
            Get
                Return ResourceManager.GetString("T1926", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1927() As String
            Get
                Return ResourceManager.GetString("T1927", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1928() As String
            Get
                Return ResourceManager.GetString("T1928", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1929() As String
            Get
                Return ResourceManager.GetString("T1929", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1930() As String
            Get
                Return ResourceManager.GetString("T1930", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1931() As String
            Get
                Return ResourceManager.GetString("T1931", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1932() As String
            Get
                Return ResourceManager.GetString("T1932", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1933() As String
            Get
                Return ResourceManager.GetString("T1933", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1934() As String
            Get
                Return ResourceManager.GetString("T1934", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1935() As String
            Get
                Return ResourceManager.GetString("T1935", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1936() As String
            Get
                Return ResourceManager.GetString("T1936", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1937() As String
            Get
                Return ResourceManager.GetString("T1937", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1938() As String
            Get
                Return ResourceManager.GetString("T1938", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1939() As String
            Get
                Return ResourceManager.GetString("T1939", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1940() As String
            Get
                Return ResourceManager.GetString("T1940", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1941() As String
            Get
                Return ResourceManager.GetString("T1941", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1942() As String
            Get
                Return ResourceManager.GetString("T1942", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1943() As String
            Get
                Return ResourceManager.GetString("T1943", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1944() As String
            Get
                Return ResourceManager.GetString("T1944", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1945() As String
            Get
                Return ResourceManager.GetString("T1945", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1946() As String
            Get
                Return ResourceManager.GetString("T1946", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1947() As String
            Get
                Return ResourceManager.GetString("T1947", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1948() As String
            Get
                Return ResourceManager.GetString("T1948", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1949() As String
            Get
                Return ResourceManager.GetString("T1949", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1950() As String
            Get
                Return ResourceManager.GetString("T1950", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1951() As String
            Get
                Return ResourceManager.GetString("T1951", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1952() As String
            Get
                Return ResourceManager.GetString("T1952", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1953() As String
            Get
                Return ResourceManager.GetString("T1953", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1954() As String
            Get
                Return ResourceManager.GetString("T1954", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1955() As String
            Get
                Return ResourceManager.GetString("T1955", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1956() As String
            Get
                Return ResourceManager.GetString("T1956", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1957() As String
            Get
                Return ResourceManager.GetString("T1957", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1958() As String
            Get
                Return ResourceManager.GetString("T1958", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1959() As String
            Get
                Return ResourceManager.GetString("T1959", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1960() As String
            Get
                Return ResourceManager.GetString("T1960", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1961() As String
            Get
                Return ResourceManager.GetString("T1961", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1962() As String
            Get
                Return ResourceManager.GetString("T1962", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1963() As String
            Get
                Return ResourceManager.GetString("T1963", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1964() As String
            Get
                Return ResourceManager.GetString("T1964", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1965() As String
            Get
                Return ResourceManager.GetString("T1965", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1966() As String
            Get
                Return ResourceManager.GetString("T1966", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1967() As String
            Get
                Return ResourceManager.GetString("T1967", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1968() As String
            Get
                Return ResourceManager.GetString("T1968", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1969() As String
            Get
                Return ResourceManager.GetString("T1969", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1970() As String
            Get
                Return ResourceManager.GetString("T1970", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1971() As String
            Get
                Return ResourceManager.GetString("T1971", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1972() As String
            Get
                Return ResourceManager.GetString("T1972", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1973() As String
            Get
                Return ResourceManager.GetString("T1973", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1974() As String
            Get
                Return ResourceManager.GetString("T1974", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1975() As String
            Get
                Return ResourceManager.GetString("T1975", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1976() As String
            Get
                Return ResourceManager.GetString("T1976", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1977() As String
            Get
                Return ResourceManager.GetString("T1977", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1978() As String
            Get
                Return ResourceManager.GetString("T1978", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1979() As String
            Get
                Return ResourceManager.GetString("T1979", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1980() As String
            Get
                Return ResourceManager.GetString("T1980", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1981() As String
            Get
                Return ResourceManager.GetString("T1981", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1982() As String
            Get
                Return ResourceManager.GetString("T1982", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1983() As String
            Get
                Return ResourceManager.GetString("T1983", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1984() As String
            Get
                Return ResourceManager.GetString("T1984", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1985() As String
            Get
                Return ResourceManager.GetString("T1985", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1986() As String
            Get
                Return ResourceManager.GetString("T1986", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1987() As String
            Get
                Return ResourceManager.GetString("T1987", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1988() As String
            Get
                Return ResourceManager.GetString("T1988", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1989() As String
            Get
                Return ResourceManager.GetString("T1989", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1990() As String
            Get
                Return ResourceManager.GetString("T1990", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1991() As String
            Get
                Return ResourceManager.GetString("T1991", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1992() As String
            Get
                Return ResourceManager.GetString("T1992", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1993() As String
            Get
                Return ResourceManager.GetString("T1993", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1994() As String
            Get
                Return ResourceManager.GetString("T1994", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1995() As String
            Get
                Return ResourceManager.GetString("T1995", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1996() As String
            Get
                Return ResourceManager.GetString("T1996", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1997() As String
            Get
                Return ResourceManager.GetString("T1997", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1998() As String
            Get
                Return ResourceManager.GetString("T1998", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1999() As String
            Get
                Return ResourceManager.GetString("T1999", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X000() As String
            Get
                Return ResourceManager.GetString("X000", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X001() As String
            Get
                Return ResourceManager.GetString("X001", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X002() As String
            Get
                Return ResourceManager.GetString("X002", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X003() As String
            Get
                Return ResourceManager.GetString("X003", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X004() As String
            Get
                Return ResourceManager.GetString("X004", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X005() As String
            Get
                Return ResourceManager.GetString("X005", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X006() As String
            Get
                Return ResourceManager.GetString("X006", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X007() As String
            Get
                Return ResourceManager.GetString("X007", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X008() As String
            Get
                Return ResourceManager.GetString("X008", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X009() As String
            Get
                Return ResourceManager.GetString("X009", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X010() As String
            Get
                Return ResourceManager.GetString("X010", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X011() As String
            Get
                Return ResourceManager.GetString("X011", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X012() As String
            Get
                Return ResourceManager.GetString("X012", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X013() As String
            Get
                Return ResourceManager.GetString("X013", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X014() As String
            Get
                Return ResourceManager.GetString("X014", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X015() As String
            Get
                Return ResourceManager.GetString("X015", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X016() As String
            Get
                Return ResourceManager.GetString("X016", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X017() As String
            Get
                Return ResourceManager.GetString("X017", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X018() As String
            Get
                Return ResourceManager.GetString("X018", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X019() As String
            Get
                Return ResourceManager.GetString("X019", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X020() As String
            Get
                Return ResourceManager.GetString("X020", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X021() As String
            Get
                Return ResourceManager.GetString("X021", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X022() As String
            Get
                Return ResourceManager.GetString("X022", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X023() As String
            Get
                Return ResourceManager.GetString("X023", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X024() As String
            Get
                Return ResourceManager.GetString("X024", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X025() As String
            Get
                Return ResourceManager.GetString("X025", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X026() As String
            Get
                Return ResourceManager.GetString("X026", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X027() As String
            Get
                Return ResourceManager.GetString("X027", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X028() As String
            Get
                Return ResourceManager.GetString("X028", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X029() As String
            Get
                Return ResourceManager.GetString("X029", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X030() As String
            Get
                Return ResourceManager.GetString("X030", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X031() As String
            Get
                Return ResourceManager.GetString("X031", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X032() As String
            Get
                Return ResourceManager.GetString("X032", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X033() As String
            Get
                Return ResourceManager.GetString("X033", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X034() As String
            Get
                Return ResourceManager.GetString("X034", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X035() As String
            Get
                Return ResourceManager.GetString("X035", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X036() As String
            Get
                Return ResourceManager.GetString("X036", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X037() As String
            Get
                Return ResourceManager.GetString("X037", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X038() As String
            Get
                Return ResourceManager.GetString("X038", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X039() As String
            Get
                Return ResourceManager.GetString("X039", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X040() As String
            Get
                Return ResourceManager.GetString("X040", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X041() As String
            Get
                Return ResourceManager.GetString("X041", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X042() As String
            Get
                Return ResourceManager.GetString("X042", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X043() As String
            Get
                Return ResourceManager.GetString("X043", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X044() As String
            Get
                Return ResourceManager.GetString("X044", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X045() As String
            Get
                Return ResourceManager.GetString("X045", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X046() As String
            Get
                Return ResourceManager.GetString("X046", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X047() As String
            Get
                Return ResourceManager.GetString("X047", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X048() As String
            Get
                Return ResourceManager.GetString("X048", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X049() As String
            Get
                Return ResourceManager.GetString("X049", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X050() As String
            Get
                Return ResourceManager.GetString("X050", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X051() As String
            Get
                Return ResourceManager.GetString("X051", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X052() As String
            Get
                Return ResourceManager.GetString("X052", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X053() As String
            Get
                Return ResourceManager.GetString("X053", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X054() As String
            Get
                Return ResourceManager.GetString("X054", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X055() As String
            Get
                Return ResourceManager.GetString("X055", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X056() As String
            Get
                Return ResourceManager.GetString("X056", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X057() As String
            Get
                Return ResourceManager.GetString("X057", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X058() As String
            Get
                Return ResourceManager.GetString("X058", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
