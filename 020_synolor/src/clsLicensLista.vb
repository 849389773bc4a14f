''' <summary>
''' Keeps a fixed, in-memory table of customer license records, and moves license data between a
''' license server, a caller-supplied clsLicensInfo and the per-user program settings. The
''' constructor fills the table. SetLicensInfo is the only method here that reads the table: it
''' looks a record up by customer number and asks that record to adjust its end date. GetLicensInfo
''' reads the server's reply one line at a time into the fields of the LicensInfo it is given.
''' SetLicensSetData then writes that LicensInfo's data into one settings key per listed
''' application. SetLicensSetData reads Applications and LicenseEndDateSeconds, so those fields must
''' already hold values (a successful GetLicensInfo call leaves them filled) before it runs.
''' </summary>
Public Class clsLicensLista

    ''' <summary>
    ''' Table of license records keyed by customer-number string. It is public, so other code can
    ''' read or replace entries directly. Keys use the default ordinal, case-sensitive string
    ''' comparer, so a lookup must match the stored key text character for character.
    ''' </summary>
    Public lista As Dictionary(Of String, clsLicensInfo)

    ''' <summary>
    ''' Builds the whole table at construction time, so each instance carries its own full set of
    ''' records.
    ''' </summary>
    Public Sub New()
        ' The dictionary is created before any Add call. Add throws ArgumentException on a
        ' repeated key, so every key below must be unique, or the constructor fails and no
        ' instance is produced.
        lista = New Dictionary(Of String, clsLicensInfo)
        ' Every record passes ten strings by position. The last string is a semicolon-separated
        ' list of application codes that ends with a semicolon, the same form that
        ' SetLicensSetData splits. Unused text fields are passed as empty strings rather than
        ' Nothing.
        lista.Add("202104120", New clsLicensInfo("Företag 01", "Exempelvägen 1", "900 01", "Ort 01", "0", "20210412", "20250412", "kontakt01@kund.example", "Person 01", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("202207060", New clsLicensInfo("Företag 02", "Exempelvägen 2", "900 02", "Ort 02", "0", "20220706", "20250706", "kontakt02@kund.example", "Person 02", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("201903270", New clsLicensInfo("Företag 03", "Exempelvägen 3", "900 03", "ORT 03", "0", "20190327", "20250327", "kontakt03@kund.example", "Person 03", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("200306260", New clsLicensInfo("Företag 04", "Exempelvägen 4", "900 04", "ORT 04", "0", "20030801", "20250731", "kontakt04@kund.example", "Person 04", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("201904100", New clsLicensInfo("Företag 05", "Exempelvägen 5", "900 05", "Ort 05", "0", "20190410", "20250410", "kontakt05@kund.example", "Person 05", "Ec701;Ec702;"))
        lista.Add("201309300", New clsLicensInfo("Person 06", "Exempelvägen 6", "900 06", "Ort 06", "0", "20130930", "20251228", "kontakt06@kund.example", "Person 06", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("201607140", New clsLicensInfo("Företag 07", "Exempelvägen 7", "900 07", "ORT 07", "0", "20160714", "20250714", "kontakt07@kund.example", "Person 07", "Ec102;Ec110;Ec201;Ec202;Ec203;Ec205;Ec206;Ec207;Ec210;Ec212;Ec213;Ec220;Ec225;Ec230;Ec301;Ec701;Ec702;Ec710;Ec711;Ec712;ConcreteDesignBridge;ConcreteDesignerBridge;"))
        lista.Add("202012040", New clsLicensInfo("Företag 08", "Exempelvägen 8", "900 08", "Ort 08", "0", "20201204", "20251204", "kontakt08@kund.example", "Person 08", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("201804160", New clsLicensInfo("Företag 09", "Exempelvägen 9", "900 09", "Ort 09", "0", "20180416", "20250416", "kontakt09@kund.example", "Person 09", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("202006170", New clsLicensInfo("Företag 10", "Exempelvägen 10", "900 10", "Ort 10", "0", "20200617", "20250617", "kontakt10@kund.example", "Person 10", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("201702060", New clsLicensInfo("Företag 11", "Exempelvägen 11", "900 11", "ORT 11", "0", "20170206", "20260206", "kontakt11@kund.example", "Person 11", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec712;"))
        lista.Add("201301170", New clsLicensInfo("Företag 12", "Exempelvägen 12", "900 12", "ORT 12", "0", "20070619", "20251231", "", "", "ConcreteDesignBridge;ConcreteDesignerBridge;"))
        lista.Add("201610040", New clsLicensInfo("Företag 07", "", "", "", "0", "20161004", "20251004", "kontakt07@kund.example", "Person 07", "ConcreteDesignBridge;ConcreteDesignerBridge;"))
        lista.Add("201212010", New clsLicensInfo("Företag 13", "", "", "", "0", "20070619", "20251231", "", "", "ConcreteDesignBridge;ConcreteDesignerBridge;"))
        lista.Add("200706190", New clsLicensInfo("Företag 14", "Exempelvägen 13", "900 13", "ORT 13", "0", "20070619", "20251231", "kontakt12@kund.example", "Person 12", "ConcreteDesignBridge;ConcreteDesignerBridge;"))
        lista.Add("201101010", New clsLicensInfo("Företag 15", "Exempelvägen 14", "900 14", "Ort 14", "0", "20070619", "20251231", "kontakt12@kund.example", "", "ConcreteDesignBridge;ConcreteDesignerBridge;"))
        lista.Add("202203310", New clsLicensInfo("Företag 16", "Exempelvägen 15", "900 15", "Ort 15", "0", "20220331", "20250331", "kontakt13@kund.example", "Person 13", "Ec210;ConcreteDesignBridge;ConcreteDesignerBridge;"))
        lista.Add("201204010", New clsLicensInfo("Företag 17", "Exempelvägen 16", "900 16", "ORT 14", "0", "20070619", "20251231", "", "", "ConcreteDesignBridge;ConcreteDesignerBridge;"))
        lista.Add("200305271", New clsLicensInfo("Företag 17", "Exempelvägen 17", "900 17", "ORT 13", "0", "20030527", "20251231", "", "", "ConcreteDesignBridge;ConcreteDesignerBridge;"))
        lista.Add("201002081", New clsLicensInfo("Concrete Designer Bridge", "", "", "Ort 14", "0", "20100208", "20251231", "kontakt14@kund.example", "Person 14", "Ec210;ConcreteDesignBridge;ConcreteDesignerBridge;"))
        lista.Add("202006100", New clsLicensInfo("Företag 18", "Exempelvägen 18", "900 18", "Ort 13", "0", "20200610", "20250610", "kontakt14@kund.example", "Person 14", "Ec210;ConcreteDesignBridge;ConcreteDesignerBridge;"))
        lista.Add("200504280", New clsLicensInfo("Företag 19", "Exempelvägen 19", "900 19", "Ort 14", "0", "20050428", "20251231", "kontakt15@kund.example", "Person 15", "ConcreteDesignBridge;ConcreteDesignerBridge;"))
        lista.Add("201303030", New clsLicensInfo("Företag 20", "", "", "", "0", "20070619", "20251231", "", "", "ConcreteDesignBridge;ConcreteDesignerBridge;"))
        lista.Add("200512191", New clsLicensInfo("Företag 21", "Exempelvägen 20", "900 20", "Ort 16", "0", "20051219", "20251231", "kontakt14@kund.example", "Person 16", "Ec210;ConcreteDesignBridge;ConcreteDesignerBridge;"))
        lista.Add("202002260", New clsLicensInfo("Företag 22", "Exempelvägen 21", "900 21", "Ort 17", "0", "20200226", "20250226", "kontakt14@kund.example", "Person 14", "Ec210;ConcreteDesignBridge;ConcreteDesignerBridge;"))
        lista.Add("201103030", New clsLicensInfo("Företag 23", "", "", "", "0", "20070619", "20251231", "", "Person 17", "ConcreteDesignerBeam;ConcreteDesignBridge;ConcreteDesignerBridge;"))
        lista.Add("202006040", New clsLicensInfo("Företag 24", "Exempelvägen 22", "900 22", "Ort 05", "0", "20200604", "20250604", "kontakt14@kund.example", "Person 14", "Ec210;ConcreteDesignBridge;ConcreteDesignerBridge;"))
        lista.Add("201301010", New clsLicensInfo("Företag 25", "Exempelvägen 23", "900 23", "Ort 18", "0", "20070619", "20251231", "kontakt16@kund.example", "Person 18", "ConcreteDesignBridge;ConcreteDesignerBridge;"))
        lista.Add("201410080", New clsLicensInfo("Företag 26", "Exempelvägen 24", "900 24", "Ort 19", "0", "20141008", "20251008", "kontakt17@kund.example", "Person 19", "ConcreteDesignBridge;ConcreteDesignerBridge;"))
        lista.Add("202205120", New clsLicensInfo("Företag 27", "Exempelvägen 25", "900 25", "Ort 20", "0", "20220512", "20250512", "kontakt18@kund.example", "Person 20", "Ec102;Ec230;Ec240;Ec241;Ec701;Ec702;Ec710;Ec711;Ec712;"))
        lista.Add("202411080", New clsLicensInfo("Företag 28", "Exempelvägen 26", "900 26", "Ort 21", "0", "20241108", "20251108", "kontakt19@kund.example", "Person 21", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("201311210", New clsLicensInfo("Företag 29", "Exempelvägen 27", "900 27", "Ort 14", "0", "20131121", "20251121", "kontakt20@kund.example", "Person 22", "Ec102;Ec110;Ec120;Ec201;Ec202;Ec203;Ec204;Ec205;Ec206;Ec207;Ec210;Ec213;Ec220;Ec225;Ec230;Ec301;Ec701;Ec702;Ec710;Ec711;Ec712;ConcreteDesignBridge;ConcreteDesignerBridge;"))
        lista.Add("201311211", New clsLicensInfo("Företag 29", "Exempelvägen 28", "900 28", "Ort 19", "0", "20131121", "20251121", "kontakt20@kund.example", "Person 22", "Ec102;Ec110;Ec201;Ec202;Ec203;Ec204;Ec205;Ec206;Ec207;Ec210;Ec213;Ec220;Ec225;Ec230;Ec301;Ec701;Ec702;Ec710;Ec711;Ec712;ConcreteDesignBridge;ConcreteDesignerBridge;"))
        lista.Add("201309120", New clsLicensInfo("Företag 30", "Exempelvägen 29", "900 29", "Ort 37", "0", "20130912", "20250912", "kontakt21@kund.example", "Person 23", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("202207040", New clsLicensInfo("Företag 31", "Exempelvägen 30", "900 30", "Ort 22", "0", "20220704", "20250704", "kontakt22@kund.example", "Person 24", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("201908120", New clsLicensInfo("Företag 32", "Exempelvägen 31", "900 31", "Ort 23", "0", "20190812", "20250812", "kontakt23@kund.example", "Person 25", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        ' This is the only record whose fifth argument is "1" rather than "0"; every other record
        ' passes "0" in that position.
        lista.Add("200305200", New clsLicensInfo("Företag 33", "Exempelvägen 32", "900 32", "ORT 24", "1", "20030701", "20250731", "kontakt14@kund.example", "Person 26", "Ec101;Ec102;Ec110;Ec120;Ec201;Ec204;Ec205;Ec206;Ec207;Ec209;Ec210;Ec211;Ec212;Ec213;Ec220;Ec225;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec311;Ec501;Ec502;Ec510;Ec701;Ec702;Ec710;Ec711;Ec712;RanaFackverk;RanaTruss;RanaSagData;trussexplorer;SWLTruss;ConcreteDesignerBeam;ConcreteDesignBridge;ConcreteDesignerBridge;"))
        lista.Add("201711200", New clsLicensInfo("Företag 34", "Exempelvägen 33", "900 33", "Ort 25", "0", "20171120", "20251120", "kontakt24@kund.example", "Person 27", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("202303080", New clsLicensInfo("Företag 35", "Exempelvägen 34", "900 34", "Ort 21", "0", "20230308", "20250308", "kontakt25@kund.example", "Person 28", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("201309180", New clsLicensInfo("Företag 36", "Exempelvägen 35", "900 35", "Ort 14", "0", "20130918", "20250918", "kontakt26@kund.example", "Person 29", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("200410010", New clsLicensInfo("Företag 15", "Exempelvägen 14", "900 14", "Ort 14", "0", "20041001", "20250930", "kontakt27@kund.example", "Person 30", "Ec102;Ec110;Ec201;Ec202;Ec203;Ec204;Ec205;Ec206;Ec207;Ec210;Ec212;Ec213;Ec220;Ec225;Ec230;Ec301;Ec701;Ec702;Ec710;Ec711;Ec712;ConcreteDesignerBeam;ConcreteDesignBridge;ConcreteDesignerBridge;"))
        lista.Add("202408210", New clsLicensInfo("Företag 37", "Exempelvägen 36", "900 36", "Ort 26", "0", "20240821", "20250821", "kontakt28@kund.example", "Person 31", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("202305050", New clsLicensInfo("Företag 38", "Exempelvägen 37", "900 37", "Ort 27", "0", "20230505", "20250505", "kontakt29@kund.example", "Person 32", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("201212060", New clsLicensInfo("Företag 39", "Exempelvägen 38", "900 38", "Ort 21", "0", "20121205", "20251206", "kontakt30@kund.example", "Person 33", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec701;Ec710;Ec712;"))
        lista.Add("201507290", New clsLicensInfo("Företag 10", "Exempelvägen 39", "900 39", "Ort 23", "0", "20150729", "20250729", "kontakt31@kund.example", "Person 34", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("202404160", New clsLicensInfo("Företag 40", "Exempelvägen 40", "900 40", "Ort 23", "0", "20240416", "20250416", "kontakt32@kund.example", "Person 35", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("202208300", New clsLicensInfo("Företag 41", "Exempelvägen 41", "900 41", "Ort 28", "0", "20220830", "20250830", "kontakt33@kund.example", "Person 36", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("201202270", New clsLicensInfo("Företag 42", "Exempelvägen 42", "900 42", "ORT 29", "0", "20120227", "20250227", "kontakt34@kund.example", "Person 37", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec206;Ec211;Ec212;Ec213;Ec220;Ec225;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec701;Ec710;Ec712;"))
        lista.Add("201705240", New clsLicensInfo("Företag 43", "Exempelvägen 43", "900 43", "Ort 13", "0", "20170524", "20250524", "kontakt35@kund.example", "Person 38", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec210;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec701;Ec710;Ec712;"))
        lista.Add("202409090", New clsLicensInfo("Företag 44", "Exempelvägen 40", "900 40", "Ort 23", "0", "20240909", "20250909", "kontakt36@kund.example", "Person 39", "Ec102;Ec110;Ec201;Ec202;Ec203;Ec204;Ec205;Ec206;Ec207;Ec210;Ec212;Ec213;Ec220;Ec225;Ec230;Ec301;Ec701;Ec702;Ec710;Ec711;Ec712;"))
        lista.Add("202203250", New clsLicensInfo("Företag 45", "Exempelvägen 44", "900 44", "Ort 30", "0", "20220325", "20250325", "kontakt37@kund.example", "Person 40", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec205;Ec206;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("202002120", New clsLicensInfo("Företag 46", "Exempelvägen 45", "900 45", "ORT 19", "0", "20200212", "20250212", "kontakt38@kund.example", "Person 41", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("200612210", New clsLicensInfo("Företag 47", "Exempelvägen 46", "900 46", "ORT 31", "0", "20070101", "20251231", "kontakt39@kund.example", "Person 42", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("201812030", New clsLicensInfo("Företag 48", "Exempelvägen 47", "900 47", "Ort 32", "0", "20181203", "20251203", "kontakt40@kund.example", "Person 43", "Ec701;Ec702;"))
        lista.Add("202004060", New clsLicensInfo("Företag 49", "Exempelvägen 48", "900 48", "Ort 33", "0", "20200406", "20250406", "kontakt41@kund.example", "Person 44", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec701;Ec702;Ec710;Ec712;"))
        lista.Add("201701011", New clsLicensInfo("Företag 50", "Exempelvägen 49", "900 49", "Ort 14", "0", "20170101", "20260101", "kontakt42@kund.example", "Person 45", "Ec102;Ec110;Ec201;Ec202;Ec203;Ec204;Ec205;Ec206;Ec207;Ec210;Ec211;Ec213;Ec220;Ec225;Ec230;Ec301;Ec701;Ec702;Ec710;Ec711;Ec712;"))
        lista.Add("201411051", New clsLicensInfo("Företag 50", "Exempelvägen 50", "900 50", "Ort 34", "0", "20141105", "20250405", "kontakt43@kund.example", "Person 46", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("202306080", New clsLicensInfo("Företag 51", "Exempelvägen 51", "900 51", "Ort 21", "0", "20230608", "20250608", "kontakt44@kund.example", "Person 47", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("201910230", New clsLicensInfo("Företag 52", "Exempelvägen 52", "900 52", "Ort 35", "0", "20191023", "20251023", "kontakt45@kund.example", "Person 48", "Ec101;Ec240;Ec241;Ec301;Ec302;Ec310;"))
        lista.Add("202102210", New clsLicensInfo("Företag 53", "Exempelvägen 53", "900 53", "Ort 10", "0", "20210221", "20250221", "kontakt46@kund.example", "Person 49", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("200901200", New clsLicensInfo("Företag 54", "Exempelvägen 54", "900 14", "Ort 14", "0", "20090120", "20260120", "kontakt47@kund.example", "Person 50", "Ec201;Ec204;Ec205;Ec207;Ec225;Ec230;Ec701;Ec710;Ec712;"))
        lista.Add("201906180", New clsLicensInfo("Företag 55", "Exempelvägen 55", "900 54", "Ort 23", "0", "20190618", "20250618", "kontakt48@kund.example", "Person 51", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("202005260", New clsLicensInfo("Företag 56", "Exempelvägen 56", "900 55", "Ort 36", "0", "20200526", "20250526", "kontakt49@kund.example", "Person 52", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("200305222", New clsLicensInfo("Företag 17", "Exempelvägen 16", "900 16", "ORT 14", "0", "20040801", "20251130", "kontakt50@kund.example", "Person 53", "Ec101;Ec102;Ec110;Ec201;Ec202;Ec203;Ec204;Ec205;Ec206;Ec207;Ec210;Ec211;Ec212;Ec213;Ec220;Ec225;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec701;Ec702;Ec710;Ec711;Ec712;ConcreteDesignerBeam;ConcreteDesignBridge;ConcreteDesignerBridge;"))
        lista.Add("201101240", New clsLicensInfo("Företag 17", "Exempelvägen 57", "900 56", "Ort 37", "0", "20110124", "20250124", "kontakt51@kund.example", "Person 54", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("200305270", New clsLicensInfo("Företag 17", "Exempelvägen 17", "900 17", "ORT 13", "0", "20030701", "20250630", "kontakt52@kund.example", "Person 55", "Ec102;Ec110;Ec201;Ec202;Ec203;Ec204;Ec205;Ec206;Ec207;Ec210;Ec213;Ec220;Ec225;Ec230;Ec301;Ec701;Ec702;Ec710;Ec711;Ec712;ConcreteDesignerBeam;ConcreteDesignBridge;ConcreteDesignerBridge;"))
        lista.Add("200610200", New clsLicensInfo("Företag 57", "", "900 57", "Ort 38", "0", "20061020", "20251020", "kontakt53@kund.example", "Person 56", "Ec101;Ec110;Ec120;Ec301;Ec302;Ec310;RanaFackverk;RanaTruss;RanaSagData;trussexplorer;SWLTruss;"))
        lista.Add("201606080", New clsLicensInfo("Företag 58", "Exempelvägen 58", "900 58", "ORT 14", "0", "20160608", "20250608", "kontakt54@kund.example", "Person 57", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("202303140", New clsLicensInfo("Företag 59", "Exempelvägen 59", "900 59", "Ort 39", "0", "20230314", "20250314", "kontakt55@kund.example", "Person 58", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("201002082", New clsLicensInfo("Företag 60", "Exempelvägen 60", "900 20", "Ort 16", "0", "20131001", "20251001", "kontakt56@kund.example", "Person 59", "Ec101;Ec102;Ec110;Ec120;Ec201;Ec204;Ec205;Ec206;Ec207;Ec210;Ec211;Ec212;Ec220;Ec225;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec502;Ec510;Ec701;Ec702;Ec710;Ec711;Ec712;ConcreteDesignBridge;ConcreteDesignerBridge;"))
        lista.Add("202203290", New clsLicensInfo("Företag 61", "Exempelvägen 61", "900 60", "Ort 40", "0", "20220329", "20250329", "kontakt57@kund.example", "Person 60", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("201710110", New clsLicensInfo("Företag 62", "Exempelvägen 62", "900 61", "Ort 10", "0", "20171011", "20251011", "kontakt58@kund.example", "Person 61", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("200508240", New clsLicensInfo("Företag 63", "Exempelvägen 63", "900 62", "ORT 31", "0", "20050824", "20250830", "kontakt59@kund.example", "Person 62", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("201903010", New clsLicensInfo("Företag 64", "Exempelvägen 64", "900 63", "Ort 21", "0", "20190301", "20250301", "kontakt60@kund.example", "Person 63", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec206;Ec207;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec701;Ec702;Ec710;Ec712;"))
        lista.Add("201212130", New clsLicensInfo("Företag 65", "Exempelvägen 65", "900 64", "ORT 19", "0", "20121213", "20251213", "kontakt61@kund.example", "Person 64", "Ec701;"))
        lista.Add("201203130", New clsLicensInfo("Företag 66", "Exempelvägen 66", "900 65", "ORT 49", "0", "20120313", "20250313", "kontakt62@kund.example", "Person 65", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("200512190", New clsLicensInfo("Företag 67", "Exempelvägen 67", "900 66", "Ort 13", "0", "20051219", "20251230", "kontakt63@kund.example", "Person 16", "Ec102;Ec110;Ec201;Ec202;Ec203;Ec204;Ec205;Ec206;Ec207;Ec210;Ec213;Ec220;Ec225;Ec230;Ec301;Ec701;Ec702;Ec711;Ec712;ConcreteDesignerBeam;ConcreteDesignBridge;ConcreteDesignerBridge;"))
        lista.Add("20170821", New clsLicensInfo("Företag 68", "Exempelvägen 68", "900 67", "Ort 41", "0", "20170821", "20250821", "kontakt64@kund.example", "Person 66", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("201405050", New clsLicensInfo("Företag 69", "Exempelvägen 69", "900 68", "Ort 42", "0", "20140505", "20250505", "kontakt65@kund.example", "Person 67", "Ec101;Ec110;Ec120;Ec301;Ec302;Ec310;trussexplorer;SWLTruss;"))
        lista.Add("202101200", New clsLicensInfo("Företag 70", "Exempelvägen 70", "900 69", "Ort 43", "0", "20210120", "20260120", "kontakt66@kund.example", "Person 68", "Ec102;Ec110;Ec201;Ec202;Ec203;Ec204;Ec205;Ec206;Ec207;Ec210;Ec212;Ec213;Ec220;Ec225;Ec230;Ec301;Ec701;Ec702;Ec710;Ec711;Ec712;"))
        ' This record and the next share every field except the key, the application list and one
        ' of the eight-digit values. Add only rejects repeated keys, so both are stored, and a
        ' lookup returns whichever key is asked for.
        lista.Add("202302021", New clsLicensInfo("Företag 71", "Exempelvägen 71", "900 70", "Ort 44", "0", "20230202", "20240130", "kontakt67@kund.example", "Person 69", "Ec210;"))
        lista.Add("202302020", New clsLicensInfo("Företag 71", "Exempelvägen 71", "900 70", "Ort 44", "0", "20230202", "20251201", "kontakt67@kund.example", "Person 69", "Ec210;Ec701;Ec702;"))
        lista.Add("201609160", New clsLicensInfo("Företag 72", "Exempelvägen 72", "900 71", "Ort 45", "0", "20160916", "20250916", "kontakt68@kund.example", "Person 70", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("200808310", New clsLicensInfo("Företag 23", "", "900 72", "ORT 13", "0", "20080831", "20251230", "kontakt69@kund.example", "Person 17", "Ec101;Ec102;Ec110;Ec201;Ec202;Ec203;Ec204;Ec205;Ec206;Ec207;Ec210;Ec213;Ec220;Ec225;Ec230;Ec241;Ec301;Ec701;Ec702;Ec710;Ec711;Ec712;ConcreteDesignerBeam;ConcreteDesignBridge;ConcreteDesignerBridge;"))
        lista.Add("201402140", New clsLicensInfo("Företag 23", "", "900 72", "ORT 13", "0", "20140214", "20250214", "kontakt69@kund.example", "Person 17", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;ConcreteDesignerBeam;ConcreteDesignBridge;ConcreteDesignerBridge;"))
        lista.Add("201301240", New clsLicensInfo("Företag 73", "Exempelvägen 73", "900 73", "Ort 01", "0", "20130124", "20250124", "kontakt70@kund.example", "Person 71", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec207;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("202210170", New clsLicensInfo("Person 72", "Exempelvägen 74", "900 74", "Ort 46", "0", "20221017", "20251017", "kontakt71@kund.example", "Person 72", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("200305210", New clsLicensInfo("Företag 75", "www.kund75.example  ", "", "Telefon: 000-0000000", "0", "20030901", "20250831", "kontakt72@kund.example", "Person 73", "Ec101;Ec102;Ec110;Ec120;Ec201;Ec202;Ec203;Ec204;Ec205;Ec206;Ec207;Ec208;Ec209;Ec210;Ec211;Ec212;Ec213;Ec220;Ec225;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec701;Ec702;Ec710;Ec711;Ec712;ConcreteDesignerBeam;ConcreteDesignBridge;ConcreteDesignerBridge;"))
        lista.Add("202410240", New clsLicensInfo("Företag 76", "Exempelvägen 75", "900 75", "Ort 14", "0", "20241024", "20251024", "kontakt73@kund.example", "Person 74", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
        lista.Add("200806050", New clsLicensInfo("Företag 77", "Exempelvägen 76", "900 76", "ORT 47", "0", "20080605", "20250830", "kontakt74@kund.example", "Person 75", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec206;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec712;"))
        lista.Add("200509130", New clsLicensInfo("Företag 78", "", "900 77", "ORT 14", "0", "20050913", "20250913", "kontakt75@kund.example", "Person 76", "Ec102;Ec110;Ec201;Ec202;Ec203;Ec204;Ec205;Ec206;Ec207;Ec210;Ec213;Ec220;Ec225;Ec230;Ec301;Ec701;Ec702;Ec710;Ec711;Ec712;ConcreteDesignBridge;ConcreteDesignerBridge;"))
        lista.Add("201901290", New clsLicensInfo("Företag 79", "Exempelvägen 77", "900 78", "Ort 48", "0", "20190129", "20250129", "kontakt76@kund.example", "Person 77", "Ec101;Ec110;Ec120;Ec201;Ec204;Ec211;Ec212;Ec213;Ec220;Ec230;Ec231;Ec240;Ec241;Ec301;Ec302;Ec310;Ec501;Ec502;Ec510;Ec710;Ec712;"))
    End Sub

    ''' <summary>
    ''' Looks up the record for KundNr in the table and calls its AdjustLicenseEndDate. The method
    ''' returns nothing and adds no check before or after that call.
    ''' </summary>
    Public Sub SetLicensInfo(ByVal KundNr As String)

        Dim LicensInfo As clsLicensInfo
        ' The indexer throws KeyNotFoundException when KundNr is not a key, and
        ' ArgumentNullException when it is Nothing. Neither is caught in this method, so callers
        ' must pass a number present in lista (lista.ContainsKey can test this first).
        LicensInfo = lista(KundNr)

        LicensInfo.AdjustLicenseEndDate()

    End Sub

    ''' <summary>
    ''' Fetches license data for KundNr from the license server and writes it into the fields of the
    ''' LicensInfo passed in. It returns True only when the first reply line was "OK" and all ten
    ''' lines were read without an exception. Failures inside the Try show a message box and return
    ''' False. The version, hash and URL are built before the Try, so an exception there reaches the
    ''' caller instead.
    ''' </summary>
    Public Function GetLicensInfo(ByVal KundNr As String,
                                  ByVal LicensInfo As clsLicensInfo) As Boolean

        ' The order of this list is the reply protocol: the reply is consumed one line per entry
        ' in exactly this sequence. The first reply line is the status, the second the end-date
        ' seconds, and so on through the tenth. Contact comes before Email here, although the
        ' Select Case below lists them the other way round; only this list decides which line
        ' fills which field.
        Dim requests As List(Of enumLicensInfo) = New enumLicensInfo() {enumLicensInfo.Status,
                                                                        enumLicensInfo.LicenseEndDateSeconds,
                                                                        enumLicensInfo.Applications,
                                                                        enumLicensInfo.Company,
                                                                        enumLicensInfo.Address,
                                                                        enumLicensInfo.Zipcode,
                                                                        enumLicensInfo.City,
                                                                        enumLicensInfo.Contact,
                                                                        enumLicensInfo.Email,
                                                                        enumLicensInfo.ChangeAddress}.ToList()

        ' The running program's version string goes into the query, so the server sees which
        ' version is asking.
        Dim version As String = basCyraDex.cyraDex.Info.Version
        ' The customer number itself is not placed in the query; the value GetHash returns for it
        ' is sent as the user parameter. This sits before the Try, so an exception here, such as a
        ' Nothing LicensInfo, is not caught by the handler below.
        Dim hash_string As String = LicensInfo.GetHash(KundNr)
        ' The base address comes from the saved program settings (application "GarraLor", section
        ' "Info", key "LicensServer"), with the built-in default used when nothing is stored. The
        ' script name and query are appended directly, so a stored base must end with a slash. The
        ' hash and version are concatenated without URL encoding, so they must not contain
        ' characters that have meaning in a query string.
        Dim URI As String = GetSetting("GarraLor", "Info", "LicensServer", "https://www.licensserver.example/php/") + "licens.php?fetch=&user=" +
                            hash_string +
                            "&app=cyraDex&version=" +
                            version

        ' Everything from the request to the last read is inside this Try. Network errors, HTTP
        ' error statuses (GetResponse raises these as WebException) and read failures therefore
        ' all end in the Catch below.
        Try

            ' Create a request for the URL.
            Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(URI)

            ' Get the response.
            Using response As System.Net.WebResponse = request.GetResponse()

            ' Get the stream containing content returned by the server.
            Dim dataStream As IO.Stream = response.GetResponseStream()

            ' Open the stream using a StreamReader for easy access.
            Dim reader As IO.StreamReader = New IO.StreamReader(dataStream)

            ' Reads exactly one line per requested field and stops after the last one, so any
            ' extra lines the server sends are never read. If the reply has fewer lines, ReadLine
            ' returns Nothing at end of stream, and that Nothing is passed on as the value for
            ' each remaining field instead of raising an error.
            For Each item As enumLicensInfo In requests

                ' Read the content.
                Dim input As String = reader.ReadLine()

                ' Each Case copies the line into the matching field unchanged, with no trimming or
                ' validation. Only Status and LicenseEndDateSeconds do anything beyond assigning.
                Select Case item

                    Case enumLicensInfo.Status
                        ' An empty reply makes ReadLine return Nothing, which VB string comparison
                        ' treats as "", so it also fails this test. Status is the first entry, so
                        ' a rejected status leaves every field of LicensInfo untouched.
                        If input <> "OK" Then
                            ' Shown with the information icon and worded as an unknown customer
                            ' number. Returning from inside the Using block still disposes the
                            ' response.
                            MsgBox("Angivet kundnummer saknas på licensservern", vbInformation)
                            Return False
                        End If

                    Case enumLicensInfo.LicenseEndDateSeconds
                        ' The end date arrives as a string of seconds and is stored exactly as
                        ' received. It must be assigned before the next call, so that
                        ' SetLicenseEndDate works from the new value rather than the previous one.
                        LicensInfo.LicenseEndDateSeconds = input
                        ' Runs for every reply that reaches the second line. If this call throws
                        ' on a malformed seconds value, control lands in the Catch after the
                        ' status has already been accepted.
                        LicensInfo.SetLicenseEndDate()

                    Case enumLicensInfo.Applications
                        ' The application list is stored exactly as sent. SetLicensSetData later
                        ' splits it on semicolons, so the server must send it in the same
                        ' semicolon-terminated form the constructor uses.
                        LicensInfo.Applications = input

                    Case enumLicensInfo.Company
                        LicensInfo.Company = input

                    Case enumLicensInfo.Address
                        LicensInfo.Address = input

                    Case enumLicensInfo.Zipcode
                        LicensInfo.Zipcode = input

                    Case enumLicensInfo.City
                        LicensInfo.City = input

                    Case enumLicensInfo.Email
                        LicensInfo.Email = input

                    Case enumLicensInfo.Contact
                        LicensInfo.Contact = input

                    Case enumLicensInfo.ChangeAddress
                        ' ChangeAddress is the tenth and last requested line; after it the loop
                        ' ends and any remaining reply text is left unread.
                        LicensInfo.ChangeAddress = input

                End Select

            Next
            End Using

            ' Reached only when the status was "OK" and all ten lines were read. By this point the
            ' Using block has already closed the response.
            Return True

        Catch ex As Exception

            ' Any exception from the request or the reads lands here. Fields assigned before the
            ' failing step keep their new values, so after a False return from this path
            ' LicensInfo may be partly updated.
            Dim ErrorText As String
            ErrorText = ex.Source & vbCrLf & ex.Message
            ' The caption names the product and this method. The text is the exception's source
            ' and message on two lines.
            MsgBox(ErrorText, vbCritical, Application.ProductName & " : GetLicensInfo")
            ' An unknown customer and a request failure both return False, and both have already
            ' been reported to the user, so callers need not show a message of their own.
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Persists LicensInfo's license for KundNr: first one settings entry per application named in
    ''' Applications, then the customer details through SaveCustomerInfo. It expects Applications
    ''' and LicenseEndDateSeconds to be filled, as a successful GetLicensInfo leaves them. A Nothing
    ''' Applications makes the Split throw NullReferenceException, which is not caught here.
    ''' </summary>
    Public Sub SetLicensSetData(ByVal KundNr As String,
                                ByVal LicensInfo As clsLicensInfo)

        ' StringSplitOptions.None keeps empty pieces, so a trailing semicolon yields an empty last
        ' element. For example, "Ec210;Ec701;" splits into three elements: "Ec210", "Ec701" and
        ' "".
        Dim Applications() As String = LicensInfo.Applications.Split({";"},
                                                                     StringSplitOptions.None)

        For Each item As String In Applications
            ' In VB an empty string compares equal to Nothing, so this test drops the empty
            ' pieces. For the example above, settings are written for two applications only;
            ' doubled semicolons are skipped the same way.
            If item <> Nothing Then
                ' The hashed data is requested again for every application, always with the same
                ' KundNr; the application name is not passed in.
                Dim data As String = LicensInfo.GetHashedCustomerDataWithExpiration(KundNr)
                ' Each application name becomes its own settings application, so every listed
                ' program gets its entry under its own key, in section "Licens", value "Licens".
                ' SaveSetting stores these in the current user's Visual Basic program settings in
                ' the registry.
                SaveSetting(item, "Licens", "Licens", data)
                ' Expiration is stored as the raw seconds string, next to the hashed data. Both
                ' values are overwritten on every call, and entries for applications no longer in
                ' the list are left as they were.
                SaveSetting(item, "Licens", "Expiration", LicensInfo.LicenseEndDateSeconds)
            End If
        Next

        ' Runs once after the loop, even when no application names were found. With Applications
        ' equal to "", the loop writes nothing and only the customer information is saved.
        LicensInfo.SaveCustomerInfo(KundNr)

    End Sub

End Class
