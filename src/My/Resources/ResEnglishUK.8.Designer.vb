Namespace My.Resources

    Partial Friend Class ResEnglishUK

        Friend Shared ReadOnly Property T1235() As String
            Get
                Return ResourceManager.GetString("T1235", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1236() As String
            Get
                Return ResourceManager.GetString("T1236", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1237() As String
            Get
                Return ResourceManager.GetString("T1237", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1238() As String
            Get
                Return ResourceManager.GetString("T1238", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1239() As String
            Get
                Return ResourceManager.GetString("T1239", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1240() As String
            Get
                Return ResourceManager.GetString("T1240", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1241() As String
            Get
                Return ResourceManager.GetString("T1241", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1242() As String
            Get
                Return ResourceManager.GetString("T1242", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1243() As String
            Get
                Return ResourceManager.GetString("T1243", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1244() As String
            Get
                Return ResourceManager.GetString("T1244", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1245() As String
            Get
                Return ResourceManager.GetString("T1245", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1246() As String
            Get
                Return ResourceManager.GetString("T1246", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1247() As String
            Get
                Return ResourceManager.GetString("T1247", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1248() As String
            Get
                Return ResourceManager.GetString("T1248", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1249() As String
            Get
                Return ResourceManager.GetString("T1249", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1250() As String
            Get
                Return ResourceManager.GetString("T1250", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1251() As String
            Get
                Return ResourceManager.GetString("T1251", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1252() As String
            Get
                Return ResourceManager.GetString("T1252", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1253() As String
            Get
                Return ResourceManager.GetString("T1253", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1254() As String
            Get
                Return ResourceManager.GetString("T1254", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1255() As String
            Get
                Return ResourceManager.GetString("T1255", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1256() As String
            Get
                Return ResourceManager.GetString("T1256", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1257() As String
            Get
                Return ResourceManager.GetString("T1257", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1258() As String
            Get
                Return ResourceManager.GetString("T1258", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1259() As String
            Get
                Return ResourceManager.GetString("T1259", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1260() As String
            Get
                Return ResourceManager.GetString("T1260", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1261() As String
            Get
                Return ResourceManager.GetString("T1261", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1262() As String
            Get
                Return ResourceManager.GetString("T1262", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1263() As String
            Get
                Return ResourceManager.GetString("T1263", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1264() As String
            Get
                Return ResourceManager.GetString("T1264", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1265() As String
            Get
                Return ResourceManager.GetString("T1265", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1266() As String
            Get
                Return ResourceManager.GetString("T1266", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1267() As String
            Get
                Return ResourceManager.GetString("T1267", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1268() As String
            Get
                Return ResourceManager.GetString("T1268", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1269() As String
            Get
                Return ResourceManager.GetString("T1269", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1270() As String
            Get
                Return ResourceManager.GetString("T1270", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1271() As String
            Get
                Return ResourceManager.GetString("T1271", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1272() As String
            Get
                Return ResourceManager.GetString("T1272", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1273() As String
            Get
                Return ResourceManager.GetString("T1273", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1274() As String
            Get
                Return ResourceManager.GetString("T1274", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1275() As String
            Get
                Return ResourceManager.GetString("T1275", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1276() As String
            Get
                Return ResourceManager.GetString("T1276", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1277() As String
            Get
                Return ResourceManager.GetString("T1277", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1278() As String
            Get
                Return ResourceManager.GetString("T1278", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1279() As String
            Get
                Return ResourceManager.GetString("T1279", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1280() As String
            Get
                Return ResourceManager.GetString("T1280", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1281() As String
            Get
                Return ResourceManager.GetString("T1281", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1282() As String
            Get
                Return ResourceManager.GetString("T1282", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1283() As String
            Get
                Return ResourceManager.GetString("T1283", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1284() As String
            Get
                Return ResourceManager.GetString("T1284", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1285() As String
            Get
                Return ResourceManager.GetString("T1285", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1286() As String
            Get
                Return ResourceManager.GetString("T1286", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1287() As String
            Get
                Return ResourceManager.GetString("T1287", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1288() As String
            Get
                Return ResourceManager.GetString("T1288", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1289() As String
            Get
                Return ResourceManager.GetString("T1289", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1290() As String
            Get
                Return ResourceManager.GetString("T1290", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1291() As String
            Get
                Return ResourceManager.GetString("T1291", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1292() As String
            Get
                Return ResourceManager.GetString("T1292", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1293() As String
            Get
                Return ResourceManager.GetString("T1293", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1294() As String
            Get
                Return ResourceManager.GetString("T1294", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1295() As String
            Get
                Return ResourceManager.GetString("T1295", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1296() As String
            Get
                Return ResourceManager.GetString("T1296", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1297() As String
            Get
                Return ResourceManager.GetString("T1297", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1298() As String
            Get
                Return ResourceManager.GetString("T1298", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1299() As String
            Get
                Return ResourceManager.GetString("T1299", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1300() As String
            Get
                Return ResourceManager.GetString("T1300", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1301() As String
            Get
                Return ResourceManager.GetString("T1301", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1302() As String
            Get
                Return ResourceManager.GetString("T1302", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1303() As String
            Get
                Return ResourceManager.GetString("T1303", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1304() As String
            Get
                Return ResourceManager.GetString("T1304", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1305() As String
            Get
                Return ResourceManager.GetString("T1305", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1306() As String
            Get
                Return ResourceManager.GetString("T1306", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1307() As String
            Get
                Return ResourceManager.GetString("T1307", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1308() As String
            Get
                Return ResourceManager.GetString("T1308", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1309() As String
            Get
                Return ResourceManager.GetString("T1309", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1310() As String
            Get
                Return ResourceManager.GetString("T1310", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1311() As String
            Get
                Return ResourceManager.GetString("T1311", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1312() As String
            Get
                Return ResourceManager.GetString("T1312", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1313() As String
            Get
                Return ResourceManager.GetString("T1313", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1314() As String
            Get
                Return ResourceManager.GetString("T1314", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1315() As String
            Get
                Return ResourceManager.GetString("T1315", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1316() As String
            Get
                Return ResourceManager.GetString("T1316", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1317() As String
            Get
                Return ResourceManager.GetString("T1317", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1318() As String
            Get
                Return ResourceManager.GetString("T1318", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1319() As String
            Get
                Return ResourceManager.GetString("T1319", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1320() As String
            Get
                Return ResourceManager.GetString("T1320", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1321() As String
            Get
                Return ResourceManager.GetString("T1321", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1322() As String
            Get
                Return ResourceManager.GetString("T1322", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1323() As String
            Get
                Return ResourceManager.GetString("T1323", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1324() As String
            Get
                Return ResourceManager.GetString("T1324", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1325() As String
            Get
                Return ResourceManager.GetString("T1325", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1326() As String
            Get
                Return ResourceManager.GetString("T1326", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1327() As String
            Get
                Return ResourceManager.GetString("T1327", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1328() As String
            Get
                Return ResourceManager.GetString("T1328", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1329() As String
            Get
                Return ResourceManager.GetString("T1329", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1330() As String
            Get
                Return ResourceManager.GetString("T1330", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1331() As String
            Get
                Return ResourceManager.GetString("T1331", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1332() As String
            Get
                Return ResourceManager.GetString("T1332", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1333() As String
            Get
                Return ResourceManager.GetString("T1333", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1334() As String
            Get
                Return ResourceManager.GetString("T1334", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1335() As String
            Get
                Return ResourceManager.GetString("T1335", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1336() As String
            Get
                Return ResourceManager.GetString("T1336", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1337() As String
            Get
                Return ResourceManager.GetString("T1337", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1338() As String
            Get
                Return ResourceManager.GetString("T1338", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1339() As String
            Get
                Return ResourceManager.GetString("T1339", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1340() As String
            Get
                Return ResourceManager.GetString("T1340", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1341() As String
            Get
                Return ResourceManager.GetString("T1341", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1342() As String
            Get
                Return ResourceManager.GetString("T1342", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1343() As String
            Get
                Return ResourceManager.GetString("T1343", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1344() As String
            Get
                Return ResourceManager.GetString("T1344", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1345() As String
            Get
                Return ResourceManager.GetString("T1345", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1346() As String
            Get
                Return ResourceManager.GetString("T1346", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1347() As String
            Get
                Return ResourceManager.GetString("T1347", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1348() As String
            Get
                Return ResourceManager.GetString("T1348", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1349() As String
            Get
                Return ResourceManager.GetString("T1349", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1350() As String
            Get
                Return ResourceManager.GetString("T1350", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1351() As String
            Get
                Return ResourceManager.GetString("T1351", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1352() As String
            Get
                Return ResourceManager.GetString("T1352", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1353() As String
            Get
                Return ResourceManager.GetString("T1353", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1354() As String
            Get
                Return ResourceManager.GetString("T1354", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1355() As String
            Get
                Return ResourceManager.GetString("T1355", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1356() As String
            Get
                Return ResourceManager.GetString("T1356", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1357() As String
            Get
                Return ResourceManager.GetString("T1357", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1358() As String
            Get
                Return ResourceManager.GetString("T1358", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1359() As String
            Get
                Return ResourceManager.GetString("T1359", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1360() As String
            Get
                Return ResourceManager.GetString("T1360", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1361() As String
            Get
                Return ResourceManager.GetString("T1361", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1362() As String
            Get
                Return ResourceManager.GetString("T1362", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1363() As String
            Get
                Return ResourceManager.GetString("T1363", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1364() As String
            Get
                Return ResourceManager.GetString("T1364", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1365() As String
            Get
                Return ResourceManager.GetString("T1365", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1366() As String
            Get
                Return ResourceManager.GetString("T1366", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1367() As String
            Get
                Return ResourceManager.GetString("T1367", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1368() As String
            Get
                Return ResourceManager.GetString("T1368", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1369() As String
            Get
                Return ResourceManager.GetString("T1369", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1370() As String
            Get
                Return ResourceManager.GetString("T1370", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1371() As String
            Get
                Return ResourceManager.GetString("T1371", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1372() As String
            Get
                Return ResourceManager.GetString("T1372", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1373() As String
            Get
                Return ResourceManager.GetString("T1373", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1374() As String
            Get
                Return ResourceManager.GetString("T1374", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1375() As String
            Get
                Return ResourceManager.GetString("T1375", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1376() As String
            Get
                Return ResourceManager.GetString("T1376", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1377() As String
            Get
                Return ResourceManager.GetString("T1377", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1378() As String
            Get
                Return ResourceManager.GetString("T1378", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1379() As String
            Get
                Return ResourceManager.GetString("T1379", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1380() As String
            Get
                Return ResourceManager.GetString("T1380", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1381() As String
            Get
                Return ResourceManager.GetString("T1381", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1382() As String
            Get
                Return ResourceManager.GetString("T1382", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1383() As String
            Get
                Return ResourceManager.GetString("T1383", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1384() As String
            Get
                Return ResourceManager.GetString("T1384", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1385() As String
            Get
                Return ResourceManager.GetString("T1385", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1386() As String
            Get
                Return ResourceManager.GetString("T1386", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1387() As String
            Get
                Return ResourceManager.GetString("T1387", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1388() As String
            Get
                Return ResourceManager.GetString("T1388", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1389() As String
            Get
                Return ResourceManager.GetString("T1389", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1390() As String
            Get
                Return ResourceManager.GetString("T1390", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1391() As String
            Get
                Return ResourceManager.GetString("T1391", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1392() As String
            Get
                Return ResourceManager.GetString("T1392", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1393() As String
            Get
                Return ResourceManager.GetString("T1393", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1394() As String
            Get
                Return ResourceManager.GetString("T1394", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1395() As String
            Get
                Return ResourceManager.GetString("T1395", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1396() As String
            Get
                Return ResourceManager.GetString("T1396", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1397() As String
            Get
                Return ResourceManager.GetString("T1397", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1398() As String
            Get
                Return ResourceManager.GetString("T1398", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1399() As String
            Get
                Return ResourceManager.GetString("T1399", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1400() As String
            Get
                Return ResourceManager.GetString("T1400", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1401() As String
            Get
                Return ResourceManager.GetString("T1401", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1402() As String
            Get
                Return ResourceManager.GetString("T1402", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1403() As String
            Get
                Return ResourceManager.GetString("T1403", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1404() As String
            Get
                Return ResourceManager.GetString("T1404", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1405() As String
            Get
                Return ResourceManager.GetString("T1405", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1406() As String
            Get
                Return ResourceManager.GetString("T1406", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1407() As String
            Get
                Return ResourceManager.GetString("T1407", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1408() As String
            Get
                Return ResourceManager.GetString("T1408", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1409() As String
            Get
                Return ResourceManager.GetString("T1409", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1410() As String
            Get
                Return ResourceManager.GetString("T1410", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1411() As String
            Get
                Return ResourceManager.GetString("T1411", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1412() As String
            Get
                Return ResourceManager.GetString("T1412", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1413() As String
            Get
                Return ResourceManager.GetString("T1413", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1414() As String
            Get
                Return ResourceManager.GetString("T1414", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1415() As String
            Get
                Return ResourceManager.GetString("T1415", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1416() As String
            Get
                Return ResourceManager.GetString("T1416", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1417() As String
            Get
                Return ResourceManager.GetString("T1417", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1418() As String
            Get
                Return ResourceManager.GetString("T1418", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1419() As String
            Get
                Return ResourceManager.GetString("T1419", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1420() As String
            Get
                Return ResourceManager.GetString("T1420", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1421() As String
            Get
                Return ResourceManager.GetString("T1421", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1422() As String
            Get
                Return ResourceManager.GetString("T1422", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1423() As String
            Get
                Return ResourceManager.GetString("T1423", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1424() As String
            Get
                Return ResourceManager.GetString("T1424", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1425() As String
            Get
                Return ResourceManager.GetString("T1425", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1426() As String
            Get
                Return ResourceManager.GetString("T1426", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1427() As String
            Get
                Return ResourceManager.GetString("T1427", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1428() As String
            Get
                Return ResourceManager.GetString("T1428", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1429() As String
            Get
                Return ResourceManager.GetString("T1429", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1430() As String
            Get
                Return ResourceManager.GetString("T1430", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1431() As String
            Get
                Return ResourceManager.GetString("T1431", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1432() As String
            Get
                Return ResourceManager.GetString("T1432", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1433() As String
            Get
                Return ResourceManager.GetString("T1433", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1434() As String
            Get
                Return ResourceManager.GetString("T1434", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1435() As String
            Get
                Return ResourceManager.GetString("T1435", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1436() As String
            Get
                Return ResourceManager.GetString("T1436", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1437() As String
            Get
                Return ResourceManager.GetString("T1437", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1438() As String
            Get
                Return ResourceManager.GetString("T1438", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1439() As String
            Get
                Return ResourceManager.GetString("T1439", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1440() As String
            Get
                Return ResourceManager.GetString("T1440", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1441() As String
            Get
                Return ResourceManager.GetString("T1441", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1442() As String
            Get
                Return ResourceManager.GetString("T1442", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1443() As String
            Get
                Return ResourceManager.GetString("T1443", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1444() As String
            Get
                Return ResourceManager.GetString("T1444", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1445() As String
            Get
                Return ResourceManager.GetString("T1445", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1446() As String
            Get
                Return ResourceManager.GetString("T1446", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1447() As String
            Get
                Return ResourceManager.GetString("T1447", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1448() As String
            Get
                Return ResourceManager.GetString("T1448", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1449() As String
            Get
                Return ResourceManager.GetString("T1449", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1450() As String
            Get
                Return ResourceManager.GetString("T1450", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1451() As String
            Get
                Return ResourceManager.GetString("T1451", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1452() As String
            Get
                Return ResourceManager.GetString("T1452", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1453() As String
            Get
                Return ResourceManager.GetString("T1453", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1454() As String
            Get
                Return ResourceManager.GetString("T1454", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1455() As String
            Get
                Return ResourceManager.GetString("T1455", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1456() As String
            Get
                Return ResourceManager.GetString("T1456", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1457() As String
            Get
                Return ResourceManager.GetString("T1457", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1458() As String
            Get
                Return ResourceManager.GetString("T1458", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1459() As String
            Get
                Return ResourceManager.GetString("T1459", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1460() As String
            Get
                Return ResourceManager.GetString("T1460", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1461() As String
            Get
                Return ResourceManager.GetString("T1461", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1462() As String
            Get
                Return ResourceManager.GetString("T1462", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1463() As String
            Get
                Return ResourceManager.GetString("T1463", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1464() As String
            Get
                Return ResourceManager.GetString("T1464", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1465() As String
            Get
                Return ResourceManager.GetString("T1465", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1466() As String
            Get
                Return ResourceManager.GetString("T1466", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1467() As String
            Get
                Return ResourceManager.GetString("T1467", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1468() As String
            Get
                Return ResourceManager.GetString("T1468", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1469() As String
            Get
                Return ResourceManager.GetString("T1469", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1470() As String
            Get
                Return ResourceManager.GetString("T1470", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1471() As String
            Get
                Return ResourceManager.GetString("T1471", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1472() As String
            Get
                Return ResourceManager.GetString("T1472", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1473() As String
            Get
                Return ResourceManager.GetString("T1473", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1474() As String
            Get
                Return ResourceManager.GetString("T1474", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1475() As String
            Get
                Return ResourceManager.GetString("T1475", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1476() As String
            Get
                Return ResourceManager.GetString("T1476", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1477() As String
            Get
                Return ResourceManager.GetString("T1477", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1478() As String
            Get
                Return ResourceManager.GetString("T1478", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1479() As String
            Get
                Return ResourceManager.GetString("T1479", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1480() As String
            Get
                Return ResourceManager.GetString("T1480", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1481() As String
            Get
                Return ResourceManager.GetString("T1481", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1482() As String
            Get
                Return ResourceManager.GetString("T1482", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1483() As String
            Get
                Return ResourceManager.GetString("T1483", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1484() As String
            Get
                Return ResourceManager.GetString("T1484", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1485() As String
            Get
                Return ResourceManager.GetString("T1485", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1486() As String
            Get
                Return ResourceManager.GetString("T1486", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1487() As String
            Get
                Return ResourceManager.GetString("T1487", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1488() As String
            Get
                Return ResourceManager.GetString("T1488", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1489() As String
            Get
                Return ResourceManager.GetString("T1489", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1490() As String
            Get
                Return ResourceManager.GetString("T1490", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1491() As String
            Get
                Return ResourceManager.GetString("T1491", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1492() As String
            Get
                Return ResourceManager.GetString("T1492", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1493() As String
            Get
                Return ResourceManager.GetString("T1493", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1494() As String
            Get
                Return ResourceManager.GetString("T1494", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1495() As String
            Get
                Return ResourceManager.GetString("T1495", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1496() As String
            Get
                Return ResourceManager.GetString("T1496", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1497() As String
            Get
                Return ResourceManager.GetString("T1497", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1498() As String
            Get
                Return ResourceManager.GetString("T1498", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1499() As String
            Get
                Return ResourceManager.GetString("T1499", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1500() As String
            Get
                Return ResourceManager.GetString("T1500", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1501() As String
            Get
                Return ResourceManager.GetString("T1501", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1502() As String
            Get
                Return ResourceManager.GetString("T1502", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1503() As String
            Get
                Return ResourceManager.GetString("T1503", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1504() As String
            Get
                Return ResourceManager.GetString("T1504", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1505() As String
            Get
                Return ResourceManager.GetString("T1505", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1506() As String
            Get
                Return ResourceManager.GetString("T1506", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1507() As String
            Get
                Return ResourceManager.GetString("T1507", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T1508() As String
            Get
                Return ResourceManager.GetString("T1508", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
