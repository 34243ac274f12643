Placeholder for enbeffect.fx from the stub update server.
