/*
 * Calls the backup endpoints of the remote API for one account. The constructor keeps the
 * basic-auth credentials and two authentication header values. Each call then builds its own
 * RestClient with those values plus the shared Token header, and posts under api/backup/. Backup
 * and Restore are independent, and both turn any failure, exceptions included, into null or false.
 */
using Core;
using Core.Models;
using Newtonsoft.Json;
using RestSharp;
using RestSharp.Authenticators;
using System;
using System.Threading.Tasks;

namespace WebService.Services
{
    public class BackupService
    {
        string Phone;
        string Password;
        string AuthenticationType;
        string AuthenticationCode;
        string middleware = "api/backup/";

        public BackupService(string Phone, string Password, string AuthenticationType, string AuthenticationCode)
        {
            this.Phone = Phone;
            this.Password = Password;
            this.AuthenticationType = AuthenticationType;
            this.AuthenticationCode = AuthenticationCode;
        }

        public async Task<string> Backup()
        {
            try
            {
                RestClient client = new RestClient(Constants.ApiEndpoint) { Authenticator = new HttpBasicAuthenticator(Phone, Password) };
                client.AddDefaultHeader("Token", Constants.Token);
                client.AddDefaultHeader("AuthenticationType", AuthenticationType);
                client.AddDefaultHeader("AuthenticationCode", AuthenticationCode);
                RestRequest request = new RestRequest(middleware + "Backup", Method.POST);
                var response = await client.ExecuteAsync(request);

                if (response.IsSuccessful)
                {
                    // An empty or non-JSON body can yield a null result, and reading Success then
                    // throws. The catch turns that into null, as it does when Content is null and
                    // ToString throws.
                    var result = JsonConvert.DeserializeObject<ReturnModel>(response.Content);
                    if (result.Success)
                    {
                        return result.Content.ToString();
                    }
                }
                return null;
            }
            catch (Exception)
            {
                return null;
            }
        }
        public async Task<bool> Restore(string data)
        {
            try
            {
                RestClient client = new RestClient(Constants.ApiEndpoint) { Authenticator = new HttpBasicAuthenticator(Phone, Password) };
                client.AddDefaultHeader("Token", Constants.Token);
                client.AddDefaultHeader("AuthenticationType", AuthenticationType);
                client.AddDefaultHeader("AuthenticationCode", AuthenticationCode);
                RestRequest request = new RestRequest(middleware + "Restore", Method.POST);
                // With no body set, RestSharp sends this POST parameter as form data named "data".
                request.AddParameter("data", data);
                var response = await client.ExecuteAsync(request);
                // Only the HTTP status decides the result, and the reply body is not read.
                return response.IsSuccessful;
            }
            catch (Exception)
            {
                return false;
            }
        }
    }
}
