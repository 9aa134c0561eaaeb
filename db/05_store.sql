-- 05_store.sql: the store area's objects (customers, CEP lookup, store content and settings):
-- the CEP table the postcode lookup reads (no Dal class maps it) and the procedure nsp_Busca_Cep
-- (CepConsulta.GetItem).

-- Postcodes (CEP) with their address parts, one row a CEP of eight digits.
CREATE TABLE dbo.tb_cep (
    cep         char(8) NOT NULL,
    tipo        varchar(36),
    logradouro  varchar(100),
    complemento varchar(100),
    bairro      varchar(72),
    cidade      varchar(72) NOT NULL,
    uf          varchar(2) NOT NULL,
    CONSTRAINT tb_cep_pkey PRIMARY KEY (cep)
);

-- Looks up a CEP (digits only; '-' and '.' are dropped): returns 0 with the address parts in the OUTPUT
-- parameters, or 1 when the CEP is unknown (the OUTPUT parameters then keep the values passed in).
CREATE OR REPLACE FUNCTION dbo.nsp_busca_cep(dszipcode char(8),
    INOUT cep varchar(8), INOUT tipo varchar(36), INOUT logradouro varchar(100), INOUT complemento varchar(100),
    INOUT bairro varchar(72), INOUT cidade varchar(72), INOUT uf varchar(2), OUT return_value integer)
LANGUAGE plpgsql AS $$
DECLARE
    r dbo.tb_cep%ROWTYPE;
BEGIN
    SELECT * INTO r FROM dbo.tb_cep AS c WHERE c.cep = regexp_replace(dszipcode, '[^0-9]', '', 'g');
    IF NOT FOUND THEN
        return_value := 1;
        RETURN;
    END IF;
    cep := r.cep; tipo := r.tipo; logradouro := r.logradouro; complemento := r.complemento;
    bairro := r.bairro; cidade := r.cidade; uf := r.uf;
    return_value := 0;
END $$;
