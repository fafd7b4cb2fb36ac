Option Strict On
Option Explicit On

Namespace My.Resources

    Partial Friend Class ResEnglishUK

        Friend Shared ReadOnly Property T0687() As String
            Get
                Return ResourceManager.GetString("T0687", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0688() As String
            Get
                Return ResourceManager.GetString("T0688", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0689() As String
            Get
                Return ResourceManager.GetString("T0689", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0690() As String
            Get
                Return ResourceManager.GetString("T0690", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0691() As String
            Get
                Return ResourceManager.GetString("T0691", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0692() As String
            Get
                Return ResourceManager.GetString("T0692", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0693() As String
            Get
                Return ResourceManager.GetString("T0693", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0694() As String
            Get
                Return ResourceManager.GetString("T0694", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0695() As String
            Get
                Return ResourceManager.GetString("T0695", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0696() As String
            Get
                Return ResourceManager.GetString("T0696", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0697() As String
            Get
                Return ResourceManager.GetString("T0697", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0698() As String
            Get
                Return ResourceManager.GetString("T0698", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0699() As String
            Get
                Return ResourceManager.GetString("T0699", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0700() As String
            Get
                Return ResourceManager.GetString("T0700", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0701() As String
            Get
                Return ResourceManager.GetString("T0701", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0702() As String
            Get
                Return ResourceManager.GetString("T0702", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0703() As String
            Get
                Return ResourceManager.GetString("T0703", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0704() As String
            Get
                Return ResourceManager.GetString("T0704", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0705() As String
            Get
                Return ResourceManager.GetString("T0705", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0706() As String
            Get
                Return ResourceManager.GetString("T0706", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0707() As String
            Get
                Return ResourceManager.GetString("T0707", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0708() As String
            Get
                Return ResourceManager.GetString("T0708", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0709() As String
            Get
                Return ResourceManager.GetString("T0709", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0710() As String
            Get
                Return ResourceManager.GetString("T0710", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0711() As String
            Get
                Return ResourceManager.GetString("T0711", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0712() As String
            Get
                Return ResourceManager.GetString("T0712", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0713() As String
            Get
                Return ResourceManager.GetString("T0713", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0714() As String
            Get
                Return ResourceManager.GetString("T0714", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0715() As String
            Get
                Return ResourceManager.GetString("T0715", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0716() As String
            Get
                Return ResourceManager.GetString("T0716", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0717() As String
            Get
                Return ResourceManager.GetString("T0717", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0718() As String
            Get
                Return ResourceManager.GetString("T0718", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0719() As String
            Get
                Return ResourceManager.GetString("T0719", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0720() As String
            Get
                Return ResourceManager.GetString("T0720", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0721() As String
            Get
                Return ResourceManager.GetString("T0721", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0722() As String
            Get
                Return ResourceManager.GetString("T0722", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0723() As String
            Get
                Return ResourceManager.GetString("T0723", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0724() As String
            Get
                Return ResourceManager.GetString("T0724", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0725() As String
            Get
                Return ResourceManager.GetString("T0725", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0726() As String
            Get
                Return ResourceManager.GetString("T0726", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0727() As String
            Get
                Return ResourceManager.GetString("T0727", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0728() As String
            Get
                Return ResourceManager.GetString("T0728", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0729() As String
            Get
                Return ResourceManager.GetString("T0729", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0730() As String
            Get
                Return ResourceManager.GetString("T0730", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0731() As String
            Get
                Return ResourceManager.GetString("T0731", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0732() As String
            Get
                Return ResourceManager.GetString("T0732", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0733() As String
            Get
                Return ResourceManager.GetString("T0733", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0734() As String
            Get
                Return ResourceManager.GetString("T0734", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0735() As String
            Get
                Return ResourceManager.GetString("T0735", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0736() As String
            Get
                Return ResourceManager.GetString("T0736", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0737() As String
            Get
                Return ResourceManager.GetString("T0737", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0738() As String
            Get
                Return ResourceManager.GetString("T0738", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0739() As String
            Get
                Return ResourceManager.GetString("T0739", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0740() As String
            Get
                Return ResourceManager.GetString("T0740", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0741() As String
            Get
                Return ResourceManager.GetString("T0741", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0742() As String
            Get
                Return ResourceManager.GetString("T0742", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0743() As String
            Get
                Return ResourceManager.GetString("T0743", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0744() As String
            Get
                Return ResourceManager.GetString("T0744", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0745() As String
            Get
                Return ResourceManager.GetString("T0745", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0746() As String
            Get
                Return ResourceManager.GetString("T0746", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0747() As String
            Get
                Return ResourceManager.GetString("T0747", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0748() As String
            Get
                Return ResourceManager.GetString("T0748", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0749() As String
            Get
                Return ResourceManager.GetString("T0749", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0750() As String
            Get
                Return ResourceManager.GetString("T0750", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0751() As String
            Get
                Return ResourceManager.GetString("T0751", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0752() As String
            Get
                Return ResourceManager.GetString("T0752", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0753() As String
            Get
                Return ResourceManager.GetString("T0753", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0754() As String
            Get
                Return ResourceManager.GetString("T0754", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0755() As String
            Get
                Return ResourceManager.GetString("T0755", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0756() As String
            Get
                Return ResourceManager.GetString("T0756", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0757() As String
            Get
                Return ResourceManager.GetString("T0757", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0758() As String
            Get
                Return ResourceManager.GetString("T0758", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0759() As String
            Get
                Return ResourceManager.GetString("T0759", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0760() As String
            Get
                Return ResourceManager.GetString("T0760", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0761() As String
            Get
                Return ResourceManager.GetString("T0761", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0762() As String
            Get
                Return ResourceManager.GetString("T0762", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0763() As String
            Get
                Return ResourceManager.GetString("T0763", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0764() As String
            Get
                Return ResourceManager.GetString("T0764", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0765() As String
            Get
                Return ResourceManager.GetString("T0765", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0766() As String
            Get
                Return ResourceManager.GetString("T0766", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0767() As String
            Get
                Return ResourceManager.GetString("T0767", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0768() As String
            Get
                Return ResourceManager.GetString("T0768", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0769() As String
            Get
                Return ResourceManager.GetString("T0769", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0770() As String
            Get
                Return ResourceManager.GetString("T0770", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0771() As String
            Get
                Return ResourceManager.GetString("T0771", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0772() As String
            Get
                Return ResourceManager.GetString("T0772", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0773() As String
            Get
                Return ResourceManager.GetString("T0773", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0774() As String
            Get
                Return ResourceManager.GetString("T0774", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0775() As String
            Get
                Return ResourceManager.GetString("T0775", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0776() As String
            Get
                Return ResourceManager.GetString("T0776", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0777() As String
            Get
                Return ResourceManager.GetString("T0777", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0778() As String
            Get
                Return ResourceManager.GetString("T0778", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0779() As String
            Get
                Return ResourceManager.GetString("T0779", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0780() As String
            Get
                Return ResourceManager.GetString("T0780", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0781() As String
            Get
                Return ResourceManager.GetString("T0781", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0782() As String
            Get
                Return ResourceManager.GetString("T0782", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0783() As String
            Get
                Return ResourceManager.GetString("T0783", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0784() As String
            Get
                Return ResourceManager.GetString("T0784", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0785() As String
            Get
                Return ResourceManager.GetString("T0785", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0786() As String
            Get
                Return ResourceManager.GetString("T0786", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0787() As String
            Get
                Return ResourceManager.GetString("T0787", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0788() As String
            Get
                Return ResourceManager.GetString("T0788", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0789() As String
            Get
                Return ResourceManager.GetString("T0789", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0790() As String
            Get
                Return ResourceManager.GetString("T0790", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0791() As String
            Get
                Return ResourceManager.GetString("T0791", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0792() As String
            Get
                Return ResourceManager.GetString("T0792", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0793() As String
            Get
                Return ResourceManager.GetString("T0793", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0794() As String
            Get
                Return ResourceManager.GetString("T0794", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0795() As String
            Get
                Return ResourceManager.GetString("T0795", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0796() As String
            Get
                Return ResourceManager.GetString("T0796", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0797() As String
            Get
                Return ResourceManager.GetString("T0797", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0798() As String
            Get
                Return ResourceManager.GetString("T0798", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0799() As String
            Get
                Return ResourceManager.GetString("T0799", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0800() As String
            Get
                Return ResourceManager.GetString("T0800", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0801() As String
            Get
                Return ResourceManager.GetString("T0801", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0802() As String
            Get
                Return ResourceManager.GetString("T0802", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0803() As String
            Get
                Return ResourceManager.GetString("T0803", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0804() As String
            Get
                Return ResourceManager.GetString("T0804", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0805() As String
            Get
                Return ResourceManager.GetString("T0805", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0806() As String
            Get
                Return ResourceManager.GetString("T0806", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0807() As String
            Get
                Return ResourceManager.GetString("T0807", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0808() As String
            Get
                Return ResourceManager.GetString("T0808", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0809() As String
            Get
                Return ResourceManager.GetString("T0809", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0810() As String
            Get
                Return ResourceManager.GetString("T0810", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0811() As String
            Get
                Return ResourceManager.GetString("T0811", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0812() As String
            Get
                Return ResourceManager.GetString("T0812", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0813() As String
            Get
                Return ResourceManager.GetString("T0813", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0814() As String
            Get
                Return ResourceManager.GetString("T0814", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0815() As String
            Get
                Return ResourceManager.GetString("T0815", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0816() As String
            Get
                Return ResourceManager.GetString("T0816", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0817() As String
            Get
                Return ResourceManager.GetString("T0817", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0818() As String
            Get
                Return ResourceManager.GetString("T0818", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0819() As String
            Get
                Return ResourceManager.GetString("T0819", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0820() As String
            Get
                Return ResourceManager.GetString("T0820", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0821() As String
            Get
                Return ResourceManager.GetString("T0821", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0822() As String
            Get
                Return ResourceManager.GetString("T0822", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0823() As String
            Get
                Return ResourceManager.GetString("T0823", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0824() As String
            Get
                Return ResourceManager.GetString("T0824", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0825() As String
            Get
                Return ResourceManager.GetString("T0825", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0826() As String
            Get
                Return ResourceManager.GetString("T0826", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0827() As String
            Get
                Return ResourceManager.GetString("T0827", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0828() As String
            Get
                Return ResourceManager.GetString("T0828", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0829() As String
            Get
                Return ResourceManager.GetString("T0829", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0830() As String
            Get
                Return ResourceManager.GetString("T0830", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0831() As String
            Get
                Return ResourceManager.GetString("T0831", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0832() As String
            Get
                Return ResourceManager.GetString("T0832", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0833() As String
            Get
                Return ResourceManager.GetString("T0833", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0834() As String
            Get
                Return ResourceManager.GetString("T0834", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0835() As String
            Get
                Return ResourceManager.GetString("T0835", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0836() As String
            Get
                Return ResourceManager.GetString("T0836", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0837() As String
            Get
                Return ResourceManager.GetString("T0837", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0838() As String
            Get
                Return ResourceManager.GetString("T0838", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0839() As String
            Get
                Return ResourceManager.GetString("T0839", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0840() As String
            Get
                Return ResourceManager.GetString("T0840", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0841() As String
            Get
                Return ResourceManager.GetString("T0841", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0842() As String
            Get
                Return ResourceManager.GetString("T0842", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0843() As String
            Get
                Return ResourceManager.GetString("T0843", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0844() As String
            Get
                Return ResourceManager.GetString("T0844", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0845() As String
            Get
                Return ResourceManager.GetString("T0845", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0846() As String
            Get
                Return ResourceManager.GetString("T0846", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0847() As String
            Get
                Return ResourceManager.GetString("T0847", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0848() As String
            Get
                Return ResourceManager.GetString("T0848", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0849() As String
            Get
                Return ResourceManager.GetString("T0849", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0850() As String
            Get
                Return ResourceManager.GetString("T0850", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0851() As String
            Get
                Return ResourceManager.GetString("T0851", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0852() As String
            Get
                Return ResourceManager.GetString("T0852", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0853() As String
            Get
                Return ResourceManager.GetString("T0853", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0854() As String
            Get
                Return ResourceManager.GetString("T0854", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0855() As String
            Get
                Return ResourceManager.GetString("T0855", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0856() As String
            Get
                Return ResourceManager.GetString("T0856", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0857() As String
            Get
                Return ResourceManager.GetString("T0857", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0858() As String
            Get
                Return ResourceManager.GetString("T0858", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0859() As String
            Get
                Return ResourceManager.GetString("T0859", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0860() As String
            Get
                Return ResourceManager.GetString("T0860", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0861() As String
            Get
                Return ResourceManager.GetString("T0861", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0862() As String
            Get
                Return ResourceManager.GetString("T0862", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0863() As String
            Get
                Return ResourceManager.GetString("T0863", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0864() As String
            Get
                Return ResourceManager.GetString("T0864", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0865() As String
            Get
                Return ResourceManager.GetString("T0865", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0866() As String
            Get
                Return ResourceManager.GetString("T0866", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0867() As String
            Get
                Return ResourceManager.GetString("T0867", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0868() As String
            Get
                Return ResourceManager.GetString("T0868", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0869() As String
            Get
                Return ResourceManager.GetString("T0869", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0870() As String
            Get
                Return ResourceManager.GetString("T0870", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0871() As String
            Get
                Return ResourceManager.GetString("T0871", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0872() As String
            Get
                Return ResourceManager.GetString("T0872", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0873() As String
            Get
                Return ResourceManager.GetString("T0873", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0874() As String
            Get
                Return ResourceManager.GetString("T0874", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0875() As String
            Get
                Return ResourceManager.GetString("T0875", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0876() As String
            Get
                Return ResourceManager.GetString("T0876", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0877() As String
            Get
                Return ResourceManager.GetString("T0877", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0878() As String
            Get
                Return ResourceManager.GetString("T0878", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0879() As String
            Get
                Return ResourceManager.GetString("T0879", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0880() As String
            Get
                Return ResourceManager.GetString("T0880", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0881() As String
            Get
                Return ResourceManager.GetString("T0881", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0882() As String
            Get
                Return ResourceManager.GetString("T0882", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0883() As String
            Get
                Return ResourceManager.GetString("T0883", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0884() As String
            Get
                Return ResourceManager.GetString("T0884", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0885() As String
            Get
                Return ResourceManager.GetString("T0885", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0886() As String
            Get
                Return ResourceManager.GetString("T0886", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0887() As String
            Get
                Return ResourceManager.GetString("T0887", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0888() As String
            Get
                Return ResourceManager.GetString("T0888", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0889() As String
            Get
                Return ResourceManager.GetString("T0889", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0890() As String
            Get
                Return ResourceManager.GetString("T0890", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0891() As String
            Get
                Return ResourceManager.GetString("T0891", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0892() As String
            Get
                Return ResourceManager.GetString("T0892", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0893() As String
            Get
                Return ResourceManager.GetString("T0893", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0894() As String
            Get
                Return ResourceManager.GetString("T0894", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0895() As String
            Get
                Return ResourceManager.GetString("T0895", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0896() As String
            Get
                Return ResourceManager.GetString("T0896", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0897() As String
            Get
                Return ResourceManager.GetString("T0897", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0898() As String
            Get
                Return ResourceManager.GetString("T0898", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0899() As String
            Get
                Return ResourceManager.GetString("T0899", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0900() As String
            Get
                Return ResourceManager.GetString("T0900", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0901() As String
            Get
                Return ResourceManager.GetString("T0901", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0902() As String
            Get
                Return ResourceManager.GetString("T0902", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0903() As String
            Get
                Return ResourceManager.GetString("T0903", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0904() As String
            Get
                Return ResourceManager.GetString("T0904", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0905() As String
            Get
                Return ResourceManager.GetString("T0905", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0906() As String
            Get
                Return ResourceManager.GetString("T0906", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0907() As String
            Get
                Return ResourceManager.GetString("T0907", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0908() As String
            Get
                Return ResourceManager.GetString("T0908", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0909() As String
            Get
                Return ResourceManager.GetString("T0909", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0910() As String
            Get
                Return ResourceManager.GetString("T0910", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0911() As String
            Get
                Return ResourceManager.GetString("T0911", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0912() As String
            Get
                Return ResourceManager.GetString("T0912", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0913() As String
            Get
                Return ResourceManager.GetString("T0913", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0914() As String
            Get
                Return ResourceManager.GetString("T0914", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0915() As String
            Get
                Return ResourceManager.GetString("T0915", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0916() As String
            Get
                Return ResourceManager.GetString("T0916", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0917() As String
            Get
                Return ResourceManager.GetString("T0917", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0918() As String
            Get
                Return ResourceManager.GetString("T0918", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0919() As String
            Get
                Return ResourceManager.GetString("T0919", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0920() As String
            Get
                Return ResourceManager.GetString("T0920", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0921() As String
            Get
                Return ResourceManager.GetString("T0921", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0922() As String
            Get
                Return ResourceManager.GetString("T0922", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0923() As String
            Get
                Return ResourceManager.GetString("T0923", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0924() As String
            Get
                Return ResourceManager.GetString("T0924", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0925() As String
            Get
                Return ResourceManager.GetString("T0925", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0926() As String
            Get
                Return ResourceManager.GetString("T0926", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0927() As String
            Get
                Return ResourceManager.GetString("T0927", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0928() As String
            Get
                Return ResourceManager.GetString("T0928", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0929() As String
            Get
                Return ResourceManager.GetString("T0929", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0930() As String
            Get
                Return ResourceManager.GetString("T0930", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0931() As String
            Get
                Return ResourceManager.GetString("T0931", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0932() As String
            Get
                Return ResourceManager.GetString("T0932", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0933() As String
            Get
                Return ResourceManager.GetString("T0933", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0934() As String
            Get
                Return ResourceManager.GetString("T0934", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0935() As String
            Get
                Return ResourceManager.GetString("T0935", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0936() As String
            Get
                Return ResourceManager.GetString("T0936", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0937() As String
            Get
                Return ResourceManager.GetString("T0937", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0938() As String
            Get
                Return ResourceManager.GetString("T0938", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0939() As String
            Get
                Return ResourceManager.GetString("T0939", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0940() As String
            Get
                Return ResourceManager.GetString("T0940", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0941() As String
            Get
                Return ResourceManager.GetString("T0941", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0942() As String
            Get
                Return ResourceManager.GetString("T0942", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0943() As String
            Get
                Return ResourceManager.GetString("T0943", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0944() As String
            Get
                Return ResourceManager.GetString("T0944", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0945() As String
            Get
                Return ResourceManager.GetString("T0945", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0946() As String
            Get
                Return ResourceManager.GetString("T0946", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0947() As String
            Get
                Return ResourceManager.GetString("T0947", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0948() As String
            Get
                Return ResourceManager.GetString("T0948", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0949() As String
            Get
                Return ResourceManager.GetString("T0949", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0950() As String
            Get
                Return ResourceManager.GetString("T0950", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0951() As String
            Get
                Return ResourceManager.GetString("T0951", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0952() As String
            Get
                Return ResourceManager.GetString("T0952", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0953() As String
            Get
                Return ResourceManager.GetString("T0953", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0954() As String
            Get
                Return ResourceManager.GetString("T0954", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0955() As String
            Get
                Return ResourceManager.GetString("T0955", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0956() As String
            Get
                Return ResourceManager.GetString("T0956", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0957() As String
            Get
                Return ResourceManager.GetString("T0957", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0958() As String
            Get
                Return ResourceManager.GetString("T0958", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0959() As String
            Get
                Return ResourceManager.GetString("T0959", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T0960() As String
            Get
                Return ResourceManager.GetString("T0960", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
