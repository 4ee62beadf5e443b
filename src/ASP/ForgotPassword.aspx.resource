
    <script type="text/javascript">
        // Lets only digits (and control keys such as backspace and tab) into a field.
        function onlyNumbers(event) {
            var key = event.which ? event.which : event.keyCode;
            return key < 32 || (key >= 48 && key <= 57);
        }
    </script>
                                                                                                                                                                                                                                                                                                                                                                          
                                    <table style="border: 0px;">
                                        <tr>
                                            <td style="border: 0px;padding: 0px;">
                                                                                  
                </a>
            </div>
        </div>
    </nav>
    <!-- BODY -->
    <div class="container">
        <div class="row">
            <div class="col-md-6 col-md-offset-3">
                <div class="panel panel-default">
                    <div class="panel-heading">
                        <h3 class="panel-title">Forgot Password</h3>
                    </div>
                    <div class="panel-body">
                                        
                    </div>
                </div>
            </div>
        </div>
    </div>
    <!-- FOOTER -->
            <div class="footer">
                <div class="container">
                    <p class="text-muted">
                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                                  