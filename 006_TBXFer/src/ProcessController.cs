/*
 * Serves two HTTP GET endpoints in a Web API host that reports its activity on the application's
 * main form. The parameterless Get runs a connection test with fixed OpInfo values and returns the
 * outcome as an HTML page. The parameterised Get decodes a Base64 JSON OpInfo, then either tests
 * the connection or hands a read or write job to a BackgroundWorker running ProcessScript. Both
 * methods create a TBORuntimeService only for connection tests and close or abort it in finally.
 * Status and progress are sent to Program.frmMain throughout.
 */
using Newtonsoft.Json;
using System;
using System.ComponentModel;
using System.Net;
using System.Net.Http;
using System.Net.Http.Headers;
using System.Text;
using System.Web.Http;

namespace TBXFer
{

    /// <summary>
    /// Web API picks between the two Get overloads by whether a processInfo query value is present.
    /// </summary>
    public class ProcessController : ApiController
    {
        // GET api/<controller>
        public HttpResponseMessage Get()
        {
            // Declared before the try so the finally block can fill it and the method can return
            // it after cleanup, whether or not the test threw.
            HttpResponseMessage swagger_response = null;

            StringBuilder html = new StringBuilder();

            TBORuntimeService tBoRunner = null;
            OpInfo conInfo = null;
            // minimal system read test
            
            try
            {
                // The HTML is built in order: a leading fragment, then a pass or fail fragment,
                // then a closing fragment appended in finally. If an exception occurs, the
                // ba.be.aE() fragment takes the place of the middle part.
                html.Append(ba.be.aC());
                Program.frmMain.ShowMainMessage(ba.be.ac() + DateTime.Now.ToString(), true, frmMessage.AppStates.OK);
                conInfo = new OpInfo
                {
                    opType = OpTypes.Test,
                    userId = Guid.Parse(ba.be.C()),
                    Key = ba.be.c()
                };

                tBoRunner = new TBORuntimeService(conInfo);
                Program.frmMain.ShowDetailMessage(ba.be.D() + tBoRunner.Endpoint.Address.ToString(), frmMessage.AppStates.OK);
                // TestConnect receives the same Key stored in conInfo. Any exception from building
                // the service or from the test goes to the catch, so the page is still produced.
                bool connectTest = tBoRunner.TestConnect(conInfo.Key);
                //  HTML result
                if (connectTest)
                {
                    // Pass and fail use different format strings, and each is filled with the
                    // success or failure text chosen from connectTest.
                    html.AppendFormat(ba.be.aD(),
                                      connectTest ? ba.be.e() : ba.be.E());
                }
                else
                {
                    html.AppendFormat(ba.be.ad(),
                                      connectTest ? ba.be.e() : ba.be.E());
                }
                Program.frmMain.ShowDetailMessage(ba.be.d() + (connectTest ? ba.be.e() : ba.be.E()), frmMessage.AppStates.OK);
            }
            catch (Exception ex)
            {
                html.Append(ba.be.aE());
                Program.frmMain.ShowDetailMessage(ba.be.F() + ex.Message, frmMessage.AppStates.ConnectionError);
            }
            finally
            {
                // Runs after both success and failure, so the closing fragment and the response
                // are always produced. The assembled HTML is passed as the single argument of the
                // ba.be.aF() format.
                html.Append(ba.be.ae());
                // return
                swagger_response = new HttpResponseMessage();
                swagger_response.Content = new StringContent(string.Format(ba.be.aF(), html.ToString()));
                swagger_response.Content.Headers.ContentType = new MediaTypeHeaderValue(ba.be.af());
                html.Clear();
                //tidy up
                if (tBoRunner != null)
                {
                    // Calling Close on a faulted WCF communication object throws, so a faulted
                    // service is aborted instead. The null check covers failures that happen
                    // before the service is constructed.
                    if (tBoRunner.State == System.ServiceModel.CommunicationState.Faulted)
                    {
                        tBoRunner.Abort();
                    }
                    else
                    {
                        tBoRunner.Close();
                    }
                }
                tBoRunner = null;
                html = null;
                conInfo = null;
                GC.Collect();
            }
            return swagger_response;
            // end general system read test
        }
        // GET api/<controller>?processInfo=<base64 encoded JSON>
        public HttpResponseMessage Get([FromUri]string processInfo)
        {
            TBORuntimeService tBoRunner = null;

            // A missing query value gets a 400 before anything is shown on the form.
            if (processInfo == null)
            {
                throw new HttpResponseException(HttpStatusCode.BadRequest);
            }

            // A value equal to ba.be.aG() gets an empty 200 response and skips all decoding.
            if (processInfo == ba.be.aG())
            {

                Program.frmMain.ShowMainMessage(ba.be.ag(), true, frmMessage.AppStates.OK);

                return new HttpResponseMessage(HttpStatusCode.OK);
            }
            // decode json into conInfo


            byte[] conBytes;
            OpInfo conInfo;
            
            // run script request
            try
            {
                // Decoding has two stages: Base64 to bytes, then UTF-8 JSON to OpInfo. Invalid
                // Base64 raises FormatException and malformed JSON raises JsonException, and the
                // catch below turns both into a 400. JSON text of null yields a null object, which
                // is handled next.
                conBytes = Convert.FromBase64String(processInfo);
                conInfo = JsonConvert.DeserializeObject<OpInfo>(Encoding.UTF8.GetString(conBytes));

                if (conInfo == null)
                {
                    Program.frmMain.ShowMainMessage(ba.be.aH() + Request.RequestUri.ToString(), true, frmMessage.AppStates.OK);
                    throw new HttpResponseException(HttpStatusCode.BadRequest);
                }

                switch (conInfo.opType)
                {
                    case OpTypes.Test:
                        Program.frmMain.ShowMainMessage(ba.be.ah() + DateTime.Now.ToString(), true, frmMessage.AppStates.OK);
                        try
                        {
                            tBoRunner = new TBORuntimeService(conInfo);
                            // The service created here is closed or aborted in finally. Failures
                            // in this branch are only shown on the form, and the request still
                            // gets the normal reply.
                            Program.frmMain.ShowDetailMessage(ba.be.aI() + tBoRunner.TestConnect(conInfo.Key).ToString(), frmMessage.AppStates.OK);
                        }
                        catch (Exception ex)
                        {
                            Program.frmMain.ShowDetailMessage(ba.be.F() + ex.Message, frmMessage.AppStates.ConnectionError);
                        }
                        break;

                    case OpTypes.Read:
                    case OpTypes.Write:
                        Program.frmMain.ShowMainMessage((conInfo.opType == OpTypes.Read ? ba.be.aJ() : ba.be.ai()) + ba.be.aj(),
                                                         true, 
                                                         frmMessage.AppStates.OK);
                        // Read and Write run asynchronously. The request returns as soon as the
                        // worker starts, and the outcome is reported only on the form, through the
                        // completion handler.
                        BackgroundWorker UIWorker = new BackgroundWorker
                        {
                            WorkerReportsProgress = true
                        };
                        // BGW events
                        UIWorker.DoWork += delegate (object sender, DoWorkEventArgs e)
                        {
                            BackgroundWorker worker = (BackgroundWorker)sender;
                            ProcessScript process = new ProcessScript((OpInfo)e.Argument, worker);
                            // BackgroundWorker captures any exception from ProcessRequest and
                            // passes it to the completion handler as e.Error, so it never reaches
                            // the HTTP request.
                            e.Result = process.ProcessRequest();
                            process = null;
                            GC.Collect();
                        };

                        // WorkerReportsProgress is set, so ReportProgress calls on this worker
                        // raise this event, which forwards the percentage to the form.
                        UIWorker.ProgressChanged += delegate (object sender, ProgressChangedEventArgs e)
                        {
                            Program.frmMain.ReportProgress(e.ProgressPercentage);
                        };

                        UIWorker.RunWorkerCompleted += delegate (object sender, RunWorkerCompletedEventArgs e)
                        {
                            BackgroundWorker worker = (BackgroundWorker)sender;

                            if (e.Error != null)
                            {
                                Program.frmMain.ShowDetailMessage(ba.be.BD() + e.Error.Message, frmMessage.AppStates.ConnectionError);
                            }
                            else if (e.Cancelled)
                            {
                                Program.frmMain.ShowDetailMessage(ba.be.Bd(), frmMessage.AppStates.OK);
                            }
                            else
                            {
                                // The result is unboxed as an int. A value of 0 is reported with
                                // OK; 99 and any other value are reported with RuntimeError, each
                                // with its own message.
                                switch ((int)e.Result)
                                {
                                    case 0:
                                        Program.frmMain.ShowDetailMessage(ba.be.BE(), frmMessage.AppStates.OK);
                                        break;
                                    case 99:
                                        Program.frmMain.ShowDetailMessage(ba.be.Be(), frmMessage.AppStates.RuntimeError);
                                        break;
                                    default:
                                        Program.frmMain.ShowDetailMessage(ba.be.BF(), frmMessage.AppStates.RuntimeError);
                                        break;
                                }
                            }
                            // Each worker disposes itself when it finishes, since the request that
                            // started it has already returned.
                            worker.Dispose();
                            GC.Collect(); 
                        };

                        UIWorker.RunWorkerAsync(conInfo);

                        break;
                    default:
                        // An opType other than Test, Read or Write is rejected with a 400 through
                        // the rethrow below.
                        throw new HttpResponseException(HttpStatusCode.BadRequest);
                }
            }
            catch (HttpResponseException)
            {
                // Rethrown unchanged so that 400 responses raised inside the try are not swallowed
                // by the general catch.
                throw;
            }
            catch (Exception ex)
            {
                Program.frmMain.ShowDetailMessage(ba.be.F() + ex.Message, frmMessage.AppStates.ConnectionError);
                // Only decoding errors become a 400. Any other exception is shown on the form, and
                // execution continues to the normal reply.
                if (ex is FormatException || ex is JsonException)
                {
                    throw new HttpResponseException(HttpStatusCode.BadRequest);
                }
            }
            finally
            {
                //tidy up
                if (tBoRunner != null)
                {
                    // Only the Test branch assigns tBoRunner, so this block does nothing for Read
                    // and Write.
                    if (tBoRunner.State == System.ServiceModel.CommunicationState.Faulted)
                    {
                        tBoRunner.Abort();
                    }
                    else
                    {
                        tBoRunner.Close();
                    }
                }
                tBoRunner = null;
                conBytes = null;
                conInfo = null;
                GC.Collect();
            }

            // Reached after a Test, after a Read or Write job has started, and after a swallowed
            // error. It uses the same content type value as the parameterless Get.
            HttpResponseMessage response = new HttpResponseMessage();
            response.Content = new StringContent(ba.be.aK());
            response.Content.Headers.ContentType = new MediaTypeHeaderValue(ba.be.af());
            return response;
        }
    }
}
