-- Tabelas e colunas que o app le e grava (PostgreSQL).

create table usuarios (
    usuario integer primary key,
    nome varchar(100)
);

create table mesas_abertas_fechada (
    nr_mesa integer primary key,
    venda varchar(20) default '0',
    status varchar(1) default 'A',
    valor numeric(15,2) default 0,
    garcon integer default 0
);

create table vendas (
    venda varchar(20) primary key,
    cod_empresa integer default 0,
    cod_destinatario integer default 0,
    cod_vendedor integer default 0,
    garcon integer default 0,
    data date,
    data_hora time,
    status_venda varchar(1),
    vr_bruto numeric(15,2) default 0,
    vr_outras_dispesas numeric(15,2) default 0,
    vr_liquido numeric(15,2) default 0
);

create table produtos (
    codigo varchar(20) primary key,
    descricao varchar(120),
    descricao_fiscal varchar(120),
    obs_prod varchar(500),
    grupo integer default 0,
    departamento integer default 0,
    embalagem varchar(20),
    estoq_inicial numeric(15,3) default 0,
    aplicacao varchar(200),
    localizacao varchar(50),
    perc_comissao_vista numeric(15,2) default 0,
    perc_comissao_prazo numeric(15,2) default 0,
    codigo_anp varchar(20),
    ncm varchar(10),
    cest varchar(10),
    cst_saida integer default 0,
    icms_icmssn varchar(5),
    codigo_fornec varchar(20),
    cfop_d varchar(5),
    margem numeric(15,2) default 0,
    pesob numeric(15,3) default 0,
    pesol numeric(15,3) default 0,
    paranopreco integer default 0,
    vender_sem_estoque integer default 0,
    flag_medica integer default 0,
    flag_tipo integer default 0
);

create table grade_produtos (
    codigo serial primary key,
    cod_produto varchar(20),
    codigo_grade varchar(20),
    cod_und integer default 0,
    unidade varchar(5),
    ean varchar(14),
    vr_custo numeric(15,2) default 0,
    vr_real numeric(15,2) default 0,
    vr_prazo numeric(15,2) default 0,
    vr_vista numeric(15,2) default 0,
    vr_promocao numeric(15,2) default 0,
    dt_promocao date,
    estoque numeric(15,3) default 0,
    est_maximo numeric(15,3) default 0,
    est_minimo numeric(15,3) default 0,
    identificador varchar(20),
    referencia varchar(20),
    balanca integer default 0,
    dias integer default 0,
    informacao varchar(200),
    ativo integer default 1
);

create table ibpt (
    ncm varchar(10) primary key,
    aliq_nac_federal numeric(7,2) default 0,
    aliq_estadual numeric(7,2) default 0
);

-- comanda le as colunas pela posicao: codigo, depois as do INSERT de Vendas_ na mesma ordem.
create table vendas_itens (
    codigo serial primary key,
    itens integer,
    venda integer,
    cod_produto integer,
    cod_grade integer,
    grade varchar(20),
    ean varchar(14),
    descricao_produto varchar(200),
    descricao_fiscal varchar(120),
    ncm varchar(10),
    cfop varchar(5),
    unidade varchar(5),
    quantidade numeric(15,3) default 0,
    valor numeric(15,2) default 0,
    total numeric(15,2) default 0,
    desconto numeric(15,2) default 0,
    frete numeric(15,2) default 0,
    outros numeric(15,2) default 0,
    vr_total_trib numeric(15,2) default 0,
    icms_origem integer default 0,
    icms_cst integer default 0,
    icms_vr_base_calculo numeric(15,2) default 0,
    icms_percentual numeric(7,2) default 0,
    icms_valor numeric(15,2) default 0,
    ipi_cst integer default 0,
    ipi_vr_base_calculo numeric(15,2) default 0,
    ipi_percentual numeric(7,2) default 0,
    ipi_valor numeric(15,2) default 0,
    pis_cst integer default 0,
    pis_vr_base_calculo numeric(15,2) default 0,
    pis_percentual numeric(7,2) default 0,
    pis_valor numeric(15,2) default 0,
    cofins_cst integer default 0,
    cofins_vr_base_calculo numeric(15,2) default 0,
    cofins_percentual numeric(7,2) default 0,
    cofins_valor numeric(15,2) default 0,
    pesol numeric(15,3) default 0,
    pesob numeric(15,3) default 0,
    nr_lote varchar(20),
    quant_lote numeric(15,3) default 0,
    dt_fab date,
    dt_val date,
    cod_lote integer default 0,
    obs varchar(500),
    tipo integer default 0,
    vr_total_vnd numeric(15,2) default 0,
    preco_custo numeric(15,2) default 0,
    cod_grupo integer default 0,
    tecnico integer default 0,
    icms_icmssn varchar(5),
    cod_departamento integer default 0,
    impresso_pedido integer default 0
);
